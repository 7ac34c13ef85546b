' Stand-in for SQL Server: the data source hands its statements to SQLite through Mono.Data.Sqlite,
' opened with the connection string from the settings file. SQLite reads [bracketed] names as
' written; the one T-SQL form that the callers use and SQLite lacks, SELECT TOP n, is turned into
' LIMIT n here.
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Data

   Friend Class SqlDataSourceItem

      Private Shared ReadOnly _SelectTop As New Regex("^\s*SELECT\s+TOP\s+(\d+)\s+(.*?)\s*$", _
         RegexOptions.IgnoreCase Or RegexOptions.Singleline)

      Private ReadOnly _ConnectionString As String

      Public Sub New(ByVal ConnectionString As String)
         _ConnectionString = ConnectionString
      End Sub

      Public Function OpenConnection() As DbConnection
         Dim connection As New SqliteConnection(_ConnectionString)
         connection.Open()
         Return connection
      End Function

      Public Function CreateCommand(ByVal Connection As DbConnection, ByVal CommandText As String) As DbCommand
         Dim command As DbCommand = Connection.CreateCommand()
         command.CommandText = _SelectTop.Replace(CommandText, "SELECT $2 LIMIT $1")
         Return command
      End Function

   End Class

End Namespace
