Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' xUnit builds a new instance for each test and calls Dispose after it, so each test gets a fresh
''' database and a freshly shown Form1.
''' </summary>
Public Class Form1Tests
   Implements IDisposable

   Private ReadOnly _Database As New TestDatabase()
   Private ReadOnly _Form As New Form1()

   Public Sub New()
      _Form.Show()
      ' Lets the messages queued by Show be handled before a test clicks or edits.
      Application.DoEvents()
   End Sub

   Public Sub Dispose() Implements IDisposable.Dispose
      _Form.Close()
      _Form.Dispose()
   End Sub

   ''' <summary>
   ''' Skips the grid's placeholder row for new entries and gives each other row's cell values in
   ''' column order.
   ''' </summary>
   Private Shared Function Cells(ByVal grid As DataGridView) As List(Of Object())
      Return grid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow) _
         .Select(Function(r) r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) c.Value).ToArray()).ToList()
   End Function

   <Fact>
   Public Sub FillAllGroups_ShowsEveryGroup_AndAnEmptyTableAsAnEmptyGrid()
      _Form.Button1.PerformClick()
      Assert.Empty(Cells(_Form.DataGridView1))

      _Database.AddGroup(1, "Alpha", True)
      _Database.AddGroup(2, "Beta", False)
      _Database.AddGroup(3, "Gamma", True)
      ' The first click ran on an empty Group table. This one must replace the empty result with
      ' all three groups.
      _Form.Button1.PerformClick()

      Dim rows As List(Of Object()) = Cells(_Form.DataGridView1)
      Assert.Equal(3, rows.Count)
      ' The Id is compared as a Byte, the type the bound cell gives back.
      Assert.Equal(New Object() {CByte(1), "Alpha", True}, rows(0))
      Assert.Equal(New Object() {CByte(2), "Beta", False}, rows(1))
      Assert.Equal(New Object() {CByte(3), "Gamma", True}, rows(2))
   End Sub

   <Fact>
   Public Sub FillTopOrganization_ShowsExactlyOneOrganizationWithItsSixteenColumns()
      _Database.AddOrganization(1)
      _Database.AddOrganization(2)
      _Form.Button2.PerformClick()

      Dim rows As List(Of Object()) = Cells(_Form.DataGridView2)
      Assert.Equal(1, rows.Count)
      Assert.Equal(_Database.OrganizationValues(1), rows(0))
   End Sub

   <Fact>
   Public Sub TypingInAGroupNameCell_ChangesThatRowOfTheBusinessObjectAndNoOther()
      _Database.AddGroup(1, "Alpha", True)
      _Database.AddGroup(2, "Beta", False)
      _Database.AddGroup(3, "Gamma", True)
      _Form.Button1.PerformClick()

      Dim grid As DataGridView = _Form.DataGridView1
      ' This is the GroupName cell of row 1. After a fill the business object's current row is row
      ' 0.
      grid.CurrentCell = grid.Rows(1).Cells(1)
      grid.BeginEdit(True)
      grid.EditingControl.Text = "Delta"
      grid.EndEdit()

      Dim rows As DataRowCollection = _Form.GroupBO1.CurrentDataTable.Rows
      Assert.Equal(New Object() {"Alpha", "Delta", "Gamma"}, rows.Cast(Of DataRow)().Select(Function(r) r("GroupName")).ToArray())
      ' Rows 0 and 2 staying Unchanged shows the edit reached row 1 alone.
      Assert.Equal(New DataRowState() {DataRowState.Unchanged, DataRowState.Modified, DataRowState.Unchanged}, _
                   rows.Cast(Of DataRow)().Select(Function(r) r.RowState).ToArray())
   End Sub

   <Fact>
   Public Sub TheDeleteKeyOnAGroupRow_LeavesTheGridShowingEveryRowOfTheBusinessObject()
      _Database.AddGroup(1, "Alpha", True)
      _Database.AddGroup(2, "Beta", False)
      _Form.Button1.PerformClick()

      Dim grid As DataGridView = _Form.DataGridView1
      grid.Rows(1).Selected = True
      ' ProcessDeleteKey is DataGridView's protected Delete-key handler. Calling it through
      ' reflection acts on the selected row without keyboard focus.
      GetType(DataGridView).GetMethod("ProcessDeleteKey", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) _
         .Invoke(grid, New Object() {Keys.Delete})

      ' Comparing with the business object's own count fails if the grid drops a row the business
      ' object still holds.
      Assert.Equal(_Form.GroupBO1.CurrentDataTable.Rows.Count, Cells(grid).Count)
   End Sub

End Class
