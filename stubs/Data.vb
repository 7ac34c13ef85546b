' Stand-in for the framework's connection manager. Each required data source's connection string is
' kept in a plain settings file, <ApplicationKey>.ini in the working folder, one "key=connection"
' line each. A required key that the file lacks gets a default there (in place of the real
' configuration dialog): a SQLite file named after the key in the working folder.
Imports System.IO

Namespace Data

   Public Enum DataSourceTypeOptions
      SqlServer
   End Enum

   Public NotInheritable Class ConnectionManager

      Private Shared ReadOnly _RequiredDataSources As New Dictionary(Of String, DataSourceTypeOptions)
      Private Shared ReadOnly _DataSources As New Dictionary(Of String, SqlDataSourceItem)

      Public Shared Property ApplicationKey As String
      Public Shared Property ApplicationDefaultTitle As String
      Public Shared Property ApplicationDefaultDescription As String

      Public Shared Sub AddRequiredDataSourceItem(ByVal Key As String, ByVal Title As String, _
            ByVal SourceType As DataSourceTypeOptions, ByVal DataSourceKey As String, ByVal Description As String)
         _RequiredDataSources(DataSourceKey) = SourceType
      End Sub

      Public Shared Sub SetConnections()
         Dim settingsFile As String = Path.Combine(Environment.CurrentDirectory, ApplicationKey & ".ini")
         Dim connections As New Dictionary(Of String, String)
         If File.Exists(settingsFile) Then
            For Each line As String In File.ReadAllLines(settingsFile)
               Dim split As Integer = line.IndexOf("="c)
               If split > 0 Then connections(line.Substring(0, split)) = line.Substring(split + 1)
            Next
         End If

         _DataSources.Clear()
         For Each dataSourceKey As String In _RequiredDataSources.Keys
            If Not connections.ContainsKey(dataSourceKey) Then
               connections(dataSourceKey) = "Data Source=" & Path.Combine(Environment.CurrentDirectory, dataSourceKey & ".db")
               File.AppendAllText(settingsFile, dataSourceKey & "=" & connections(dataSourceKey) & Environment.NewLine)
            End If
            _DataSources(dataSourceKey) = New SqlDataSourceItem(connections(dataSourceKey))
         Next
      End Sub

      Friend Shared Function GetDataSource(ByVal DataSourceKey As String) As SqlDataSourceItem
         Return _DataSources(DataSourceKey)
      End Function

   End Class

End Namespace
