' Stand-in for the framework's business object base class. It holds the object's rows in a DataTable
' built from CreateTableSchema, fills it from the data source that Database names, records broken
' rules, saves changed rows back to TableName, and serializes its rows and current row.
Imports System.ComponentModel
Imports System.Data.Common
Imports System.Runtime.Serialization
Imports System.Windows.Forms
Imports MicroFour.StrataFrame.Data
Imports MicroFour.StrataFrame.Security

Namespace Business

   <Serializable()> _
   Public MustInherit Class BusinessLayer
      Inherits Component
      Implements ISerializable

      Private _CurrentDataTable As DataTable
      Private _CurrentRow As DataRow
      Private ReadOnly _BrokenRules As New Dictionary(Of String, String)

      Public Event CheckRulesOnCurrentRow(ByVal e As CheckRulesEventArgs)
      Public Event SetDefaultValues()
      Friend Event CurrentDataTableRefilled()

      Protected Sub New()
         _CurrentDataTable = NewDataTable()
      End Sub

      Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
         _CurrentDataTable = CType(info.GetValue("CurrentDataTable", GetType(DataTable)), DataTable)
         Dim index As Integer = info.GetInt32("CurrentRowIndex")
         If index >= 0 Then _CurrentRow = _CurrentDataTable.Rows(index)
      End Sub

      Public Overridable Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext) _
            Implements ISerializable.GetObjectData
         info.AddValue("CurrentDataTable", _CurrentDataTable)
         info.AddValue("CurrentRowIndex", If(_CurrentRow Is Nothing, -1, _CurrentDataTable.Rows.IndexOf(_CurrentRow)))
      End Sub

      Private Function NewDataTable() As DataTable
         Dim table As New DataTable(TableName)
         table.Columns.AddRange(CreateTableSchema())
         Return table
      End Function

#Region " What each business object declares "
      Protected MustOverride ReadOnly Property AllFieldNames() As String
      Public MustOverride ReadOnly Property Database() As String
      Public MustOverride ReadOnly Property PrimaryKeyFields() As String()
      Public MustOverride ReadOnly Property TableName() As String
      Public MustOverride ReadOnly Property TableSchema() As String
      Protected MustOverride Function CreateTableSchema() As DataColumn()
      Public MustOverride ReadOnly Property AllFieldsList() As List(Of String)
      Public MustOverride ReadOnly Property FieldDbTypes() As Dictionary(Of String, DbType)
      Public MustOverride ReadOnly Property FieldEnums() As BusinessLayerFieldEnumDictionary
      Public MustOverride ReadOnly Property FieldLengths() As Dictionary(Of String, Integer)
      Public MustOverride ReadOnly Property FieldNativeDbTypes() As Dictionary(Of String, Integer)
      Public MustOverride ReadOnly Property FieldPermissionKeys() As Dictionary(Of String, String)
      Public MustOverride Function GetFieldEnumType() As Type
      Protected MustOverride Function CreateNewFieldSecurityEventArgs(ByVal Field As System.Enum, ByVal CustomField As String, _
         ByVal PermissionKey As String, ByVal Perm As PermissionInfo) As CheckFieldSecurityEventArgsBase
      Protected MustOverride Sub OnCheckFieldSecurity(ByVal e As CheckFieldSecurityEventArgsBase)
      Protected MustOverride ReadOnly Property AreCustomDescriptorsEvaluated() As Boolean
      Protected MustOverride ReadOnly Property PropertyDescriptors() As PropertyDescriptorDictionary
#End Region

      Public Overridable Property RequiredFields As RequiredFieldsCollection
      Public Overridable Property ParentRelationship As IBusinessParentRelationship
      Public Property ParentContainer As ContainerControl
      Public Property SynchronizingObject As ISynchronizeInvoke

      Public Property CurrentRow() As DataRow
         Get
            Return _CurrentRow
         End Get
         Friend Set(ByVal value As DataRow)
            _CurrentRow = value
         End Set
      End Property

      Friend ReadOnly Property CurrentDataTable() As DataTable
         Get
            Return _CurrentDataTable
         End Get
      End Property

      Friend ReadOnly Property FieldDescriptors() As PropertyDescriptorDictionary
         Get
            Return PropertyDescriptors
         End Get
      End Property

      ''' <summary>
      ''' Runs the SQL on the data source that Database names and loads the result, typed as the
      ''' schema, in place of the rows held before. The first row becomes the current one.
      ''' </summary>
      Public Sub FillDataTable(ByVal CommandText As String)
         Dim table As DataTable = NewDataTable()
         Dim source As SqlDataSourceItem = ConnectionManager.GetDataSource(Database)
         Using connection As DbConnection = source.OpenConnection(), _
               command As DbCommand = source.CreateCommand(connection, CommandText), _
               reader As DbDataReader = command.ExecuteReader()
            While reader.Read()
               Dim row As DataRow = table.NewRow()
               For i As Integer = 0 To reader.FieldCount - 1
                  row(reader.GetName(i)) = reader.GetValue(i)
               Next
               table.Rows.Add(row)
            End While
         End Using
         table.AcceptChanges()
         _CurrentDataTable = table
         _CurrentRow = If(table.Rows.Count > 0, table.Rows(0), Nothing)
         RaiseEvent CurrentDataTableRefilled()
      End Sub

      ''' <summary>
      ''' Checks the rules on every changed row and, while none is broken, writes those rows back to
      ''' TableName, found by PrimaryKeyFields, with every value as a parameter. A row that is no
      ''' longer there throws, and nothing is written.
      ''' </summary>
      Public Sub Save()
         Dim changed As New List(Of DataRow)
         For Each row As DataRow In _CurrentDataTable.Rows
            If row.RowState = DataRowState.Modified Then changed.Add(row)
         Next

         _BrokenRules.Clear()
         Dim current As DataRow = _CurrentRow
         For Each row As DataRow In changed
            _CurrentRow = row
            RaiseEvent CheckRulesOnCurrentRow(New CheckRulesEventArgs())
         Next
         _CurrentRow = current
         If _BrokenRules.Count > 0 Then Return

         Dim sql As String = "UPDATE [" & TableName & "] SET " & _
            String.Join(", ", AllFieldsList.ConvertAll(Function(field) "[" & field & "] = @" & field)) & " WHERE " & _
            String.Join(" AND ", Array.ConvertAll(PrimaryKeyFields, Function(field) "[" & field & "] = @Key_" & field))
         Dim source As SqlDataSourceItem = ConnectionManager.GetDataSource(Database)
         Using connection As DbConnection = source.OpenConnection(), transaction As DbTransaction = connection.BeginTransaction()
            For Each row As DataRow In changed
               Using command As DbCommand = source.CreateCommand(connection, sql)
                  command.Transaction = transaction
                  For Each field As String In AllFieldsList
                     AddParameter(command, field, field, row(field))
                  Next
                  For Each field As String In PrimaryKeyFields
                     AddParameter(command, "Key_" & field, field, row(field, DataRowVersion.Original))
                  Next
                  If command.ExecuteNonQuery() = 0 Then _
                     Throw New DBConcurrencyException("No row of " & TableName & " has this row's key any more.")
               End Using
            Next
            transaction.Commit()
         End Using
         For Each row As DataRow In changed
            row.AcceptChanges()
         Next
      End Sub

      Private Sub AddParameter(ByVal Command As DbCommand, ByVal Name As String, ByVal Field As String, ByVal Value As Object)
         Dim parameter As DbParameter = Command.CreateParameter()
         parameter.ParameterName = "@" & Name
         parameter.DbType = FieldDbTypes(Field)
         parameter.Value = Value
         Command.Parameters.Add(parameter)
      End Sub

#Region " Broken rules "
      Protected Sub AddBrokenRule(ByVal Field As System.Enum, ByVal ErrorMessage As String)
         AddBrokenRule(Field.ToString(), ErrorMessage)
      End Sub

      Protected Sub AddBrokenRule(ByVal FieldName As String, ByVal ErrorMessage As String)
         _BrokenRules(FieldName) = ErrorMessage
      End Sub

      ''' <summary>
      ''' No message store is at hand, so the key itself is recorded as the message.
      ''' </summary>
      Protected Sub AddBrokenRuleByKey(ByVal Field As System.Enum, ByVal ErrorMessageKey As String)
         AddBrokenRule(Field.ToString(), ErrorMessageKey)
      End Sub

      Protected Sub AddBrokenRuleByKey(ByVal FieldName As String, ByVal ErrorMessageKey As String)
         AddBrokenRule(FieldName, ErrorMessageKey)
      End Sub
#End Region

   End Class

End Namespace
