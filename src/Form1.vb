Public Class Form1

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Results show in DataGridView1 through bbsGroups.
        GroupBO1.FillDataTable("SELECT * FROM [group]")

    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GroupBO1.Save()

    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' TOP 1 keeps at most one organization in the lower grid.
        OrganizationBO1.FillDataTable("SELECT TOP 1 * FROM Organization")

    End Sub
End Class
