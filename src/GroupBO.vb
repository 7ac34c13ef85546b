' GroupBO maps the dbo.Group table of the SalaryCS data source onto a StrataFrame business object
' with three typed columns: GroupId, GroupName and GroupStatus. The shared constructor runs once
' per type and fills the field metadata dictionaries and property descriptors. Every instance
' returns those shared objects through its overridden properties, keyed by column name and sized
' from the GroupBOFieldNames enum. The typed properties read and write CurrentRow, and the nested
' descriptor classes send data binding through those same properties. Each instance constructor
' wires the rule-check and default-value events to local handlers.
Imports System
Imports MicroFour.StrataFrame.Business
Imports System.ComponentModel
Imports MicroFour.StrataFrame.UI.Windows.Forms

''' <summary>
''' Serializable works with the protected constructor taking SerializationInfo. That constructor
''' also calls AddHandlers, so a deserialized object gets the same event wiring as one created with
''' New.
''' </summary>
<Serializable()> _
Public Class GroupBO
   Inherits BusinessLayer

#Region " Component Designer generated code "

   'Required by the Component Designer
   Private components As System.ComponentModel.IContainer

   <System.Diagnostics.DebuggerNonUserCode()> _
   Protected Overrides Sub Dispose(ByVal disposing As Boolean)
      ' The container's components are disposed only on an explicit Dispose (disposing True),
      ' while the base Dispose is called in both cases.
      If disposing AndAlso components IsNot Nothing Then
         components.Dispose()
      End If
      MyBase.Dispose(disposing)
   End Sub

   <System.Diagnostics.DebuggerNonUserCode()> _
   Private Sub InitializeComponent()
   End Sub

#End Region

   ''' <summary>
   ''' The attributes hide the property from the property grid and from designer code generation;
   ''' the getter and setter pass straight through to the base.
   ''' </summary>
   <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Overrides Property RequiredFields() As RequiredFieldsCollection
      Get
         Return MyBase.RequiredFields
      End Get
      Set(ByVal Value As RequiredFieldsCollection)
         MyBase.RequiredFields = Value
      End Set
   End Property

   <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
   Public Overrides Property ParentRelationship() As IBusinessParentRelationship
      Get
         Return MyBase.ParentRelationship
      End Get
      Set(ByVal Value As IBusinessParentRelationship)
         MyBase.ParentRelationship = Value
      End Set
   End Property

   ''' <summary>
   ''' The bracketed, comma-separated column list follows the same order as GroupBOFieldNames and
   ''' CreateTableSchema.
   ''' </summary>
   Protected Overrides ReadOnly Property AllFieldNames() As String
      Get
         Return "[GroupId],[GroupName],[GroupStatus]"
      End Get
   End Property

   ''' <summary>
   ''' This must match the data source key "SalaryCS" that AppMain registers through
   ''' AddRequiredDataSourceItem.
   ''' </summary>
   Public Overrides ReadOnly Property Database() As String
      Get
         Return "SalaryCS"
      End Get
   End Property

   ''' <summary>
   ''' GroupId is the only key column, held in one shared array that every instance returns.
   ''' </summary>
   Private Shared _PrimaryKeyFields() As String = {"GroupId"}
   Public Overrides ReadOnly Property PrimaryKeyFields() As String()
      Get
         Return _PrimaryKeyFields
      End Get
   End Property

   Public Overrides ReadOnly Property TableName() As String
      Get
         Return "Group"
      End Get
   End Property

   Public Overrides ReadOnly Property TableSchema() As String
      Get
         Return "dbo"
      End Get
   End Property

   ''' <summary>
   ''' Creates the table schema for the GroupBO business layer 
   ''' based upon the field data stored in this particular class
   ''' </summary>
   Protected Overrides Function CreateTableSchema() As DataColumn()

      ' In VB, columns(2) declares the upper bound, so the array has three slots (0..2). Each slot
      ' is filled at its enum value: GroupId 0, GroupName 1, GroupStatus 2. CUSTOM_FIELD (3) gets
      ' no column.
      Dim columns(2) As DataColumn
      ' Byte matches the TinyInt native type set in the shared constructor, giving a range of 0 to
      ' 255.
      columns(GroupBOFieldNames.GroupId) = New DataColumn("GroupId", GetType(Byte))
      columns(GroupBOFieldNames.GroupName) = New DataColumn("GroupName", GetType(String))
      columns(GroupBOFieldNames.GroupStatus) = New DataColumn("GroupStatus", GetType(Boolean))
      Return columns

   End Function

#Region " Shared Fields Properties and Methods "
#Region "   Shared Methods for Adding Rules "
   ''' <summary>
   ''' These overloads let rule code pass either a GroupBOFieldNames value or a raw field name to
   ''' the base.
   ''' </summary>
   Protected Sub AddBrokenRule(ByVal Field As GroupBOFieldNames, ByVal ErrorMessage As String)
      MyBase.AddBrokenRule(Field, ErrorMessage)
   End Sub
   Protected Sub AddBrokenRule(ByVal FieldName As String, ByVal ErrorMessage As String)
      MyBase.AddBrokenRule(FieldName, ErrorMessage)
   End Sub
   ''' <summary>
   ''' The ByKey variants pass a message key to the base instead of literal error text.
   ''' </summary>
   Protected Sub AddBrokenRuleByKey(ByVal Field As GroupBOFieldNames, ByVal ErrorMessageKey As String)
      MyBase.AddBrokenRuleByKey(Field, ErrorMessageKey)
   End Sub
   Protected Sub AddBrokenRuleByKey(ByVal FieldName As String, ByVal ErrorMessageKey As String)
      MyBase.AddBrokenRuleByKey(FieldName, ErrorMessageKey)
   End Sub
#End Region
   '------------------------------------------------------------------------------------------------
   'Properties for Fields
   '------------------------------------------------------------------------------------------------

#Region " Fields Properties "

   ''' <summary>
   ''' These shared fields are filled once by the shared constructor, and every instance returns the
   ''' same objects, so a change made through any returned collection affects all GroupBO instances.
   ''' </summary>
   Private Shared _AllFieldsList As List(Of String)
   Public Overrides ReadOnly Property AllFieldsList() As List(Of String)
      Get
         Return _AllFieldsList
      End Get
   End Property

   Private Shared _FieldDbTypes As Dictionary(Of String, DbType)
   Public Overrides ReadOnly Property FieldDbTypes() As Dictionary(Of String, DbType)
      Get
         Return _FieldDbTypes
      End Get
   End Property

   Private Shared _FieldEnums As BusinessLayerFieldEnumDictionary
   Public Overrides ReadOnly Property FieldEnums() As BusinessLayerFieldEnumDictionary
      Get
         Return _FieldEnums
      End Get
   End Property

   Private Shared _FieldLengths As Dictionary(Of String, Integer)
   Public Overrides ReadOnly Property FieldLengths() As Dictionary(Of String, Integer)
      Get
         Return _FieldLengths
      End Get
   End Property

   Private Shared _FieldNativeDbTypes As Dictionary(Of String, Integer)
   Public Overrides ReadOnly Property FieldNativeDbTypes() As Dictionary(Of String, Integer)
      Get
         Return _FieldNativeDbTypes
      End Get
   End Property

   Private Shared _FieldPermissionKeys As Dictionary(Of String, String)
   Public Overrides ReadOnly Property FieldPermissionKeys() As Dictionary(Of String, String)
      Get
         Return _FieldPermissionKeys
      End Get
   End Property

#End Region
#End Region


#Region " Simple Properties "
   <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
   <Description(""), BusinessFieldDisplayInEditor()> _
   Public Property GroupId() As Byte
      Get
         ' On DBNull the getter returns Nothing, which for Byte is 0, so a null GroupId and a
         ' stored 0 read the same.
         Dim value As Object = CurrentRow("GroupId")
         If value Is System.DBNull.Value Then
            Return Nothing
         End If

         Return CType(value, Global.System.Byte)
      End Get
      Set(ByVal Value As Byte)
         CurrentRow("GroupId") = Value
      End Set
   End Property

   <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
      <Description(""), BusinessFieldDisplayInEditor()> _
      Public Property GroupName() As String
      Get
         Return CType(CurrentRow("GroupName"), String)
      End Get
      Set(ByVal Value As String)
         CurrentRow("GroupName") = Value
      End Set
   End Property

   ''' <summary>
   ''' GroupStatus is stored as a SQL bit (see _FieldNativeDbTypes), where True corresponds to 1
   ''' (active).
   ''' </summary>
   <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(False), _
      Description("Is This Group Active (1) Or Inactive (0)?"), BusinessFieldDisplayInEditor()> _
     Public Property GroupStatus() As Boolean
      Get
         Return CType(CurrentRow("GroupStatus"), Boolean)
      End Get
      Set(ByVal Value As Boolean)
         CurrentRow("GroupStatus") = Value
      End Set
   End Property


#End Region

#Region " For Field Level Security Evaluation "

   ''' <summary>
   ''' The base uses this enum type to map field names to enum values when it evaluates field-level
   ''' security.
   ''' </summary>
   Public Overrides Function GetFieldEnumType() As System.Type
      Return GetType(GroupBOFieldNames)
   End Function

   Protected Overrides Function CreateNewFieldSecurityEventArgs( _
   ByVal Field As System.Enum, ByVal CustomField As String, ByVal PermissionKey As String, _
   ByVal Perm As MicroFour.StrataFrame.Security.PermissionInfo) As MicroFour.StrataFrame.Business.CheckFieldSecurityEventArgsBase
      ' The args are built as the generic type closed over GroupBOFieldNames, so
      ' CheckFieldSecurity handlers receive a typed field value.
      Return New CheckFieldSecurityEventArgs(Of GroupBOFieldNames)(Field, CustomField, PermissionKey, Perm)
   End Function


   Public Event CheckFieldSecurity(ByVal sender As Object, ByVal e As CheckFieldSecurityEventArgs(Of GroupBOFieldNames))
   Protected Overrides Sub OnCheckFieldSecurity(ByVal e As MicroFour.StrataFrame.Business.CheckFieldSecurityEventArgsBase)
      ' The CType relies on the args coming from CreateNewFieldSecurityEventArgs above, which
      ' builds exactly this generic type.
      RaiseEvent CheckFieldSecurity(Me, CType(e, CheckFieldSecurityEventArgs(Of GroupBOFieldNames)))
   End Sub


   Private Shared _AreCustomDescriptorsEvaluated As Boolean = False
   Private Shared _PropertyDescriptors As PropertyDescriptorDictionary
   Private Shared _ComponentType As Type = GetType(GroupBO)

   ''' <summary>
   ''' Reading this property has a side effect: the first read returns False and sets the shared
   ''' flag, so every later read from any GroupBO instance returns True.
   ''' </summary>
   Protected Overrides ReadOnly Property AreCustomDescriptorsEvaluated() As Boolean
      Get
         Dim result As Boolean = _AreCustomDescriptorsEvaluated
         _AreCustomDescriptorsEvaluated = True
         Return result
      End Get
   End Property
   Protected Overrides ReadOnly Property PropertyDescriptors() As PropertyDescriptorDictionary
      Get
         Return _PropertyDescriptors
      End Get
   End Property

#End Region

#Region " Shared Constructor "
   ''' <summary>
   ''' The shared constructor runs once before GroupBO is first used, so all metadata exists before
   ''' any instance or shared member reads it.
   ''' </summary>
   Shared Sub New()

#Region "_PropertyDescriptors"
      'create the fast dictionary for storing all of the property descriptors
        _PropertyDescriptors = New PropertyDescriptorDictionary(8)

        ' The descriptor keys match the column names that the typed properties use with
        ' CurrentRow.
        _PropertyDescriptors.Add("GroupId", New Field_GroupId_Descriptor)
        _PropertyDescriptors.Add("GroupName", New Field_GroupName_Descriptor)
        _PropertyDescriptors.Add("GroupStatus", New Field_GroupStatus_Descriptor)

#End Region

#Region " _AllFieldsList, _FieldDbTypes, _FieldEnums, _FieldLengths, _FieldNativeDbTypes, _FieldPermissionKeys "

      ' The capacity CUSTOM_FIELD equals 3, the number of real columns. _FieldEnums uses
      ' CUSTOM_FIELD + 1 because it also stores CUSTOM_FIELD itself.
      _AllFieldsList = New List(Of String)(CInt(GroupBOFieldNames.CUSTOM_FIELD))
      _AllFieldsList.Add("GroupId")
      _AllFieldsList.Add("GroupName")
      _AllFieldsList.Add("GroupStatus")

      _FieldDbTypes = New Dictionary(Of String, DbType)(CInt(GroupBOFieldNames.CUSTOM_FIELD))
      _FieldDbTypes.Add("GroupId", DbType.Byte)
      ' AnsiString goes with the VarChar native type and the length of 50 set below, which
      ' describes a non-Unicode string column.
      _FieldDbTypes.Add("GroupName", DbType.AnsiString)
      _FieldDbTypes.Add("GroupStatus", DbType.Boolean)

      _FieldEnums = New BusinessLayerFieldEnumDictionary(CInt(GroupBOFieldNames.CUSTOM_FIELD) + 1)
      _FieldEnums.Add("GroupId", GroupBOFieldNames.GroupId)
      _FieldEnums.Add("GroupName", GroupBOFieldNames.GroupName)
      _FieldEnums.Add("GroupStatus", GroupBOFieldNames.GroupStatus)
      _FieldEnums.Add("CUSTOM_FIELD", GroupBO.GroupBOFieldNames.CUSTOM_FIELD)

      _FieldLengths = New Dictionary(Of String, Integer)(CInt(GroupBOFieldNames.CUSTOM_FIELD))
      ' Lengths are given per column: 1 for the TinyInt and Bit columns, and 50 characters for
      ' GroupName.
      _FieldLengths.Add("GroupId", 1)
      _FieldLengths.Add("GroupName", 50)
      _FieldLengths.Add("GroupStatus", 1)

      _FieldNativeDbTypes = New Dictionary(Of String, Integer)(CInt(GroupBOFieldNames.CUSTOM_FIELD))
      ' SqlDbType values are stored as Integer through CInt, so the dictionary holds native type
      ' codes as plain numbers.
      _FieldNativeDbTypes.Add("GroupId", CInt(SqlDbType.TinyInt))
      _FieldNativeDbTypes.Add("GroupName", CInt(SqlDbType.VarChar))
      _FieldNativeDbTypes.Add("GroupStatus", CInt(SqlDbType.Bit))

      ' This dictionary is left empty, so no field has a permission key.
      _FieldPermissionKeys = New Dictionary(Of String, String)(CInt(GroupBOFieldNames.CUSTOM_FIELD))

#End Region

   End Sub
#End Region

#Region " Constructor "
   <System.Diagnostics.DebuggerNonUserCode()> _
   Public Sub New()
      MyBase.New()
      'Initialize Component is not a designer function because 
      'it is NOT Visual
      InitializeComponent()
      AddHandlers()
   End Sub
   ''' <summary>
   ''' Container.Add registers the object with the designer container, which disposes it along with
   ''' its other components.
   ''' </summary>
   <System.Diagnostics.DebuggerNonUserCode()> _
   Public Sub New(ByVal Container As System.ComponentModel.IContainer)
      MyBase.New()
      Container.Add(Me)
      ' Required for Windows.Forms Class Composition Designer Support
      InitializeComponent()
      AddHandlers()
   End Sub

   Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
     MyBase.New(info, context)
     InitializeComponent()
     AddHandlers()
   End Sub

   ''' <summary>
   ''' Each of the three constructors calls AddHandlers exactly once; a second call would register
   ''' each handler twice.
   ''' </summary>
   Private Sub AddHandlers()
      AddHandler CheckRulesOnCurrentRow, AddressOf GroupBO_CheckRulesOnCurrentRow
      AddHandler SetDefaultValues, AddressOf GroupBO_SetDefaultValues
   End Sub
#End Region

#Region " CheckRulesOnCurrentRow "
   ''' <summary>
   ''' The base raises CheckRulesOnCurrentRow for the current row; broken rules are reported through
   ''' the AddBrokenRule overloads.
   ''' </summary>
   Private Sub GroupBO_CheckRulesOnCurrentRow(ByVal e As CheckRulesEventArgs)
   End Sub
#End Region

#Region " SetDefaultValues "
   Private Sub GroupBO_SetDefaultValues()
   End Sub
#End Region

#Region " Field Property Descriptors "
   ''' <summary>
   ''' Each descriptor gives data binding a typed accessor. GetValue and SetValue cast the component
   ''' to GroupBO and go through the matching property, so binding shares its DBNull handling and
   ''' CurrentRow access.
   ''' </summary>
   Private Class Field_GroupId_Descriptor
      Inherits FieldPropertyDescriptor

      Private _PropertyType As System.Type

      Public Sub New()
         MyBase.New("GroupId")
         _PropertyType = GetType(Byte)
      End Sub

      Public Overrides Function GetValue(ByVal component As Object) As Object
         Return CType(component, GroupBO).GroupId
      End Function

      Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
         ' CByte throws an OverflowException for values outside 0..255, such as 300, and turns
         ' Nothing into 0.
         CType(component, GroupBO).GroupId = CByte(Value)
      End Sub

      Public Overrides ReadOnly Property PropertyType() As System.Type
         Get
            Return _PropertyType
         End Get
      End Property

      Public Overrides ReadOnly Property ComponentType() As System.Type
         Get
            ' All three descriptors report GroupBO as their component type through the shared
            ' _ComponentType.
            Return GroupBO._ComponentType
         End Get
      End Property
   End Class

   Private Class Field_GroupName_Descriptor
      Inherits FieldPropertyDescriptor

      Private _PropertyType As System.Type

      Public Sub New()
         MyBase.New("GroupName")
         _PropertyType = GetType(String)
      End Sub

      Public Overrides Function GetValue(ByVal component As Object) As Object
         Return CType(component, GroupBO).GroupName
      End Function

      Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
         ' CStr passes Nothing through unchanged and converts other values to their string form
         ' before the GroupName setter runs.
         CType(component, GroupBO).GroupName = CStr(Value)
      End Sub

      Public Overrides ReadOnly Property PropertyType() As System.Type
         Get
            Return _PropertyType
         End Get
      End Property

      Public Overrides ReadOnly Property ComponentType() As System.Type
         Get
            Return GroupBO._ComponentType
         End Get
      End Property
   End Class

   Private Class Field_GroupStatus_Descriptor
      Inherits FieldPropertyDescriptor

      Private _PropertyType As System.Type

      Public Sub New()
         MyBase.New("GroupStatus")
         _PropertyType = GetType(Boolean)
      End Sub

      Public Overrides Function GetValue(ByVal component As Object) As Object
         Return CType(component, GroupBO).GroupStatus
      End Function

      Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
         ' CBool turns any nonzero number into True and accepts the strings "True" and "False".
         CType(component, GroupBO).GroupStatus = CBool(Value)
      End Sub

      Public Overrides ReadOnly Property PropertyType() As System.Type
         Get
            Return _PropertyType
         End Get
      End Property

      Public Overrides ReadOnly Property ComponentType() As System.Type
         Get
            Return GroupBO._ComponentType
         End Get
      End Property
   End Class
#End Region

   ''' <summary>
   ''' The enum values double as array indexes in CreateTableSchema, and CUSTOM_FIELD doubles as the
   ''' column count for the capacities in the shared constructor. Real fields therefore run 0 to
   ''' n-1, with CUSTOM_FIELD last.
   ''' </summary>
   Public Enum GroupBOFieldNames As Integer
      GroupId = 0
      GroupName = 1
      GroupStatus = 2
      CUSTOM_FIELD = 3
   End Enum

End Class
