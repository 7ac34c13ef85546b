Imports System.IO
Imports Mono.Data.Sqlite

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A temporary SalaryCS database made from src/SalaryCS.sql, joined to the program as AppMain joins
''' it: its settings file names the database, then AppMain.SetDataSources runs.
''' </summary>
Public Class TestDatabase

   ''' <summary>
   ''' Each instance gets its own random folder under the temp path, so its database file is never
   ''' shared with another instance.
   ''' </summary>
   Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
   Private ReadOnly _ConnectionString As String = "Data Source=" & Path.Combine(Folder, "salary.db")

   Public Sub New()
      Directory.CreateDirectory(Folder)
      ' The folder must exist before Execute opens the connection, which creates salary.db there;
      ' the schema script is read from the test output directory and runs with no parameters.
      Execute(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SalaryCS.sql")))
      File.WriteAllText(Path.Combine(Folder, "SampleLinkManager.ini"), "SalaryCS=" & _ConnectionString & Environment.NewLine)
      ' The settings file is written and the current directory set before SetDataSources runs; the
      ' current directory is process-wide, which matches the assembly's disabled test
      ' parallelization.
      Environment.CurrentDirectory = Folder
      ' SetDataSources is non-public and Shared, so it is reached through reflection and invoked
      ' with no instance and no arguments.
      GetType(AppMain).GetMethod("SetDataSources", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, Nothing)
   End Sub

   ''' <summary>
   ''' Runs the SQL with the values bound to @p0, @p1, ... in turn.
   ''' </summary>
   Public Sub Execute(ByVal sql As String, ByVal ParamArray values() As Object)
      Using connection As New SqliteConnection(_ConnectionString), command As SqliteCommand = connection.CreateCommand()
         connection.Open()
         command.CommandText = sql
         ' Parameters bind by position, so values(0) becomes @p0; with no values, the SQL runs
         ' unparameterized.
         For i As Integer = 0 To values.Length - 1
            command.Parameters.AddWithValue("@p" & i, values(i))
         Next
         command.ExecuteNonQuery()
      End Using
   End Sub

   Public Sub AddGroup(ByVal id As Integer, ByVal name As String, ByVal status As Boolean)
      ' The INSERT names no columns, so the three values must match the table's column order and
      ' count.
      Execute("INSERT INTO [Group] VALUES (@p0, @p1, @p2)", id, name, status)
   End Sub

   ''' <summary>
   ''' For id 3 this yields CByte 3, "Org 3", "62703", "555-0003" and True, since 3 is odd; CByte
   ''' throws for ids outside 0 to 255.
   ''' </summary>
   Public Function OrganizationValues(ByVal id As Integer) As Object()
      Return New Object() {CByte(id), "Org " & id, "O" & id, id & " Main St", "Suite " & id, "Springfield", "IL", "USA", _
                           "6270" & id, "www.org" & id & ".test", "info@org" & id & ".test", "Contact " & id, _
                           "555-000" & id, "555-100" & id, "555-200" & id, id Mod 2 = 1}
   End Function

   Public Sub AddOrganization(ByVal id As Integer)
      ' The sixteen values bind to @p0 through @p15 in order.
      Execute("INSERT INTO Organization VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14, @p15)", _
              OrganizationValues(id))
   End Sub

End Class
