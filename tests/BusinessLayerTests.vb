Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports Xunit

Public Class BusinessLayerTests

   ''' <summary>
   ''' xUnit builds a new instance of the class for each test, so every test gets its own
   ''' TestDatabase holding the two groups the constructor adds.
   ''' </summary>
   Private ReadOnly _Database As New TestDatabase()

   Public Sub New()
      _Database.AddGroup(1, "Alpha", True)
      _Database.AddGroup(2, "Beta", False)
   End Sub

   ''' <summary>
   ''' Reads the names through a fresh GroupBO, so a test sees what the database holds rather than
   ''' the rows its own object still has in memory.
   ''' </summary>
   Private Shared Function GroupNames() As Object()
      Dim groups As New GroupBO()
      groups.FillDataTable("SELECT * FROM [group]")
      Return groups.CurrentDataTable.Rows.Cast(Of DataRow)().Select(Function(r) r("GroupName")).ToArray()
   End Function

   <Fact>
   Public Sub Save_WritesAChangedGroupNameBackToTheDatabase()
      Dim groups As New GroupBO()
      groups.FillDataTable("SELECT * FROM [group]")
      ' After a fill the first row is current, so moving to row 1 makes the rename land on Beta.
      groups.CurrentRow = groups.CurrentDataTable.Rows(1)
      groups.GroupName = "Renamed"
      groups.Save()

      Assert.Equal(New Object() {"Alpha", "Renamed"}, GroupNames())
   End Sub

   <Fact>
   Public Sub Save_OfARowThatIsNoLongerInTheDatabase_ThrowsAndWritesNothing()
      Dim groups As New GroupBO()
      groups.FillDataTable("SELECT * FROM [group]")
      _Database.Execute("DELETE FROM [Group] WHERE GroupId = 2")
      ' Both rows are now changed, row 0 first. Save writes them in table order in one
      ' transaction: the update of row 0 succeeds, the update of row 1 matches no row and throws
      ' before Commit, and the lone Alpha expected below shows the first write was not kept.
      groups.GroupName = "Renamed"
      groups.CurrentRow = groups.CurrentDataTable.Rows(1)
      groups.GroupName = "Gone"

      Assert.Throws(Of DBConcurrencyException)(Sub() groups.Save())
      Assert.Equal(New Object() {"Alpha"}, GroupNames())
      ' AcceptChanges runs only after Commit, so the failed save leaves the row Modified.
      Assert.Equal(DataRowState.Modified, groups.CurrentRow.RowState)
   End Sub

   ''' <summary>
   ''' Breaks a rule on GroupName while BreakRule is set, and notes the name each check sees.
   ''' </summary>
   Private Class RuledGroupBO
      Inherits GroupBO

      Public BreakRule As Boolean = True
      Public ReadOnly Checked As New List(Of String)

      Public Sub New()
         AddHandler CheckRulesOnCurrentRow, AddressOf CheckRules
      End Sub

      ''' <summary>
      ''' Save makes each changed row current before raising the event, so GroupName here is that
      ''' row's value.
      ''' </summary>
      Private Sub CheckRules(ByVal e As MicroFour.StrataFrame.Business.CheckRulesEventArgs)
         Checked.Add(GroupName)
         If BreakRule Then AddBrokenRule(GroupBOFieldNames.GroupName, "GroupName is not allowed")
      End Sub
   End Class

   <Fact>
   Public Sub Save_WritesNothingWhileARuleIsBroken_AndClearsTheRulesBeforeTheNextCheck()
      Dim groups As New RuledGroupBO()
      groups.FillDataTable("SELECT * FROM [group]")
      groups.GroupName = "Renamed"

      ' The rule breaks on the one changed row, so Save returns before opening a connection.
      groups.Save()
      Assert.Equal(New String() {"Renamed"}, groups.Checked)
      Assert.Equal(New Object() {"Alpha", "Beta"}, GroupNames())

      groups.BreakRule = False
      ' Save clears the recorded rules before checking again, and the row is still Modified, so
      ' this time it is written.
      groups.Save()
      Assert.Equal(New Object() {"Renamed", "Beta"}, GroupNames())
   End Sub

   <Fact>
   Public Sub Serialization_GivesBackAFilledBusinessObjectWithTheSameRowsAndCurrentRow()
      _Database.AddOrganization(1)
      _Database.AddOrganization(2)
      Dim organizations As New OrganizationBO()
      organizations.FillDataTable("SELECT * FROM Organization")
      ' The row index is stored beside the table, so the copy's current row is its own second row,
      ' which the name read below shows.
      organizations.CurrentRow = organizations.CurrentDataTable.Rows(1)

      Dim copy As OrganizationBO
      Using stream As New MemoryStream()
         Dim formatter As New BinaryFormatter()
         formatter.Serialize(stream, organizations)
         stream.Position = 0
         copy = CType(formatter.Deserialize(stream), OrganizationBO)
      End Using

      Assert.Equal(organizations.CurrentDataTable.Rows.Cast(Of DataRow)().Select(Function(r) r.ItemArray), _
                   copy.CurrentDataTable.Rows.Cast(Of DataRow)().Select(Function(r) r.ItemArray))
      Assert.Equal("Org 2", copy.OrganizationName)
   End Sub

End Class
