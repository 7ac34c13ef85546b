' Maps rows of the dbo.GroupOrganization table in the SalaryCS database onto a StrataFrame
' business object whose two Byte columns, GroupId and OrganizationId, together form the primary
' key. A shared constructor fills type-wide lookup tables once: the field list, DbTypes, lengths,
' native SQL types, the enum map and the property descriptors. Every instance then returns those
' same shared objects through its overriding properties. The typed GroupId and OrganizationId
' properties read and write the base class's CurrentRow, and the nested descriptors route
' data-binding access through those properties. The field-name enum doubles as the column index in
' CreateTableSchema, and its last member, CUSTOM_FIELD, sizes the lookup tables.
Imports CommonRules = MicroFour.StrataFrame.Business.CommonRules
Imports MicroFour.StrataFrame.Business
Imports System.ComponentModel
Imports System.Collections.Generic


''' <summary>
''' Serializable so the object can be rebuilt through the protected SerializationInfo constructor
''' below, which attaches the same handlers as the public constructors.
''' </summary>
<Serializable()> _
Public Class GroupOrganizationBO
    Inherits BusinessLayer

#Region " Field Name Enum "
    ''' <summary>
    ''' Member order matters: GroupId is 0 and OrganizationId is 1, which CreateTableSchema uses as
    ''' array indexes, and CUSTOM_FIELD is 2, the count of real fields used to size the shared
    ''' lookup tables.
    ''' </summary>
    Public Enum GroupOrganizationBOFieldNames
        GroupId

        OrganizationId

        ''' <summary>
        ''' Not a table column; it is registered only in the field-enum map, so that map holds three
        ''' entries while the other lookups hold two.
        ''' </summary>
        CUSTOM_FIELD
    End Enum
#End Region

#Region " Code to support Component Designer (don't modify) "

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Disposes the designer container only on an explicit Dispose call and only when one has
        ' been set; the base class is disposed either way.
        If disposing AndAlso Not (components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub InitializeComponent()
        'GroupOrganizationBO
    End Sub

#End Region

    ' Override these properties if this is a sub-object
    <System.ComponentModel.Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Overrides Property RequiredFields() As RequiredFieldsCollection
        Get
            Return MyBase.RequiredFields
        End Get
        Set(ByVal value As RequiredFieldsCollection)
            MyBase.RequiredFields = value
        End Set
    End Property

    ''' <summary>
    ''' Passes straight through to the base; the attributes only hide it from the property grid and
    ''' from designer code serialization, as with RequiredFields above.
    ''' </summary>
    <System.ComponentModel.Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Overrides Property ParentRelationship() As IBusinessParentRelationship
        Get
            Return MyBase.ParentRelationship
        End Get
        Set(ByVal value As IBusinessParentRelationship)
            MyBase.ParentRelationship = value
        End Set
    End Property

    ''' <summary>
    ''' Defines a list of all the fields in the table
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides ReadOnly Property AllFieldNames() As String
        Get
            ' Bracket-quoted column names in the same order as PrimaryKeyFields and the field
            ' enum.
            Return "[GroupId],[OrganizationId]"
        End Get
    End Property

    ''' <summary>
    ''' Defines the name of the database
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides ReadOnly Property Database() As String
        Get
            Return "SalaryCS"
        End Get
    End Property
    ''' <summary>
    ''' Define the primary key fields
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared _PrimaryKeyFields() As String = New String() {"GroupId", "OrganizationId"}
    ''' <summary>
    ''' Returns the shared array itself, so every instance sees the same two-element composite key
    ''' rather than a per-call copy.
    ''' </summary>
    Public Overrides ReadOnly Property PrimaryKeyFields() As String()
        Get
            Return _PrimaryKeyFields
        End Get
    End Property

    ''' <summary>
    ''' Define the base table name
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides ReadOnly Property TableName() As String
        Get
            Return "GroupOrganization"
        End Get
    End Property


    ''' <summary>
    ''' Define the base table schema
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides ReadOnly Property TableSchema() As String
        Get
            Return "dbo"
        End Get
    End Property
    ''' <summary>
    ''' Create the table schema for this BusinessLayer
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function CreateTableSchema() As System.Data.DataColumn()
        ' dcols(1) declares an upper bound of 1, giving two slots, one per enum value GroupId (0)
        ' and OrganizationId (1); adding a field means raising this bound as well as adding the
        ' enum member.
        Dim dcols(1) As DataColumn
        ' Column names come from the enum's ToString, so they match the CurrentRow keys used by
        ' the typed properties; Byte matches the TinyInt native type registered in the shared
        ' constructor.
        dcols(GroupOrganizationBOFieldNames.GroupId) = New DataColumn(GroupOrganizationBOFieldNames.GroupId.ToString, GetType(Byte))
        dcols(GroupOrganizationBOFieldNames.OrganizationId) = New DataColumn(GroupOrganizationBOFieldNames.OrganizationId.ToString, GetType(Byte))
        Return dcols
    End Function

#Region " Create broken rules"

    ''' <summary>
    ''' The enum overload lets rule code name fields by GroupOrganizationBOFieldNames instead of
    ''' strings; both overloads just forward to the base.
    ''' </summary>
    Protected Overloads Sub AddBrokenRule(ByVal Field As GroupOrganizationBOFieldNames, ByVal ErrorMessage As String)
        MyBase.AddBrokenRule(Field, ErrorMessage)
    End Sub


    Protected Overloads Sub AddBrokenRule(ByVal FieldName As String, ByVal ErrorMessage As String)
        MyBase.AddBrokenRule(FieldName, ErrorMessage)
    End Sub
    ''' <summary>
    ''' The ByKey variants pass a message key rather than literal message text to the base.
    ''' </summary>
    Protected Overloads Sub AddBrokenRuleByKey(ByVal Field As GroupOrganizationBOFieldNames, ByVal ErrorMessageKey As String)
        MyBase.AddBrokenRuleByKey(Field, ErrorMessageKey)
    End Sub
    Protected Overloads Sub AddBrokenRuleByKey(ByVal FieldName As String, ByVal ErrorMessageKey As String)
        MyBase.AddBrokenRuleByKey(FieldName, ErrorMessageKey)
    End Sub

#End Region


    ''' <summary>
    ''' These are filled once in the shared constructor and returned by the overriding properties
    ''' below, so all instances share the same collection objects.
    ''' </summary>
    Private Shared _AllFieldsList As List(Of String)
    Private Shared _FieldDbTypes As Dictionary(Of String, System.Data.DbType)
    Private Shared _FieldEnums As BusinessLayerFieldEnumDictionary
    Private Shared _FieldLengths As Dictionary(Of String, Integer)
    Private Shared _FieldNativeDbTypes As Dictionary(Of String, Integer)
    Private Shared _FieldPermissionKeys As Dictionary(Of String, String)


    Public Overrides ReadOnly Property AllFieldsList() As System.Collections.Generic.List(Of String)
        Get
            Return _AllFieldsList
        End Get
    End Property
    Public Overrides ReadOnly Property FieldDbTypes() As Generic.Dictionary(Of String, DbType)
        Get
            Return _FieldDbTypes
        End Get
    End Property
    Public Overrides ReadOnly Property FieldEnums() As BusinessLayerFieldEnumDictionary
        Get
            Return _FieldEnums
        End Get
    End Property
    Public Overrides ReadOnly Property FieldLengths() As Generic.Dictionary(Of String, Integer)
        Get
            Return _FieldLengths
        End Get
    End Property
    Public Overrides ReadOnly Property FieldNativeDbTypes() As Generic.Dictionary(Of String, Integer)
        Get
            Return _FieldNativeDbTypes
        End Get
    End Property
    Public Overrides ReadOnly Property FieldPermissionKeys() As Generic.Dictionary(Of String, String)
        Get
            Return _FieldPermissionKeys
        End Get
    End Property


    <System.ComponentModel.Browsable(False)> _
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    <System.ComponentModel.Description("")> _
    <MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditor()> _
    Public Property GroupId() As Byte
        Get

            ' Reads the column by its enum name from the base class's current row; a database NULL
            ' comes back as DBNull.Value.
            Dim result As Object = CurrentRow(GroupOrganizationBOFieldNames.GroupId.ToString)
            If result Is DBNull.Value Then

                ' NULL is reported as 0, so a missing value cannot be told apart from a stored 0
                ' through this property.
                Return 0

            Else

                ' CByte unboxes the stored column value to Byte.
                Return CByte(result)


            End If
        End Get
        Set(ByVal value As Byte)
            ' Writes into the current row with no validation; the Byte type itself limits the
            ' value to 0 through 255.
            CurrentRow(GroupOrganizationBOFieldNames.GroupId.ToString) = value
        End Set
    End Property

    <System.ComponentModel.Description("")> _
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    <MicroFour.StrataFrame.UI.Windows.Forms.BusinessFieldDisplayInEditor()> _
    <System.ComponentModel.Browsable(False)> _
    Public Property OrganizationId() As Byte
        Get

            ' Same NULL-to-0 handling as GroupId.
            Dim result As Object = CurrentRow(GroupOrganizationBOFieldNames.OrganizationId.ToString)
            If result Is DBNull.Value Then

                Return 0

            Else

                Return CByte(result)


            End If
        End Get
        Set(ByVal value As Byte)
            CurrentRow(GroupOrganizationBOFieldNames.OrganizationId.ToString) = value
        End Set
    End Property

    ''' <summary>
    ''' Tells the base which enum names this object's fields, the same enum used by the FieldEnums
    ''' map and the security event args.
    ''' </summary>
    Public Overrides Function GetFieldEnumType() As System.Type
        Return GetType(GroupOrganizationBOFieldNames)
    End Function

#Region "Security Framework"
    ''' <summary>
    ''' Builds args typed on this object's field enum, which is the only type OnCheckFieldSecurity
    ''' can cast back to.
    ''' </summary>
    Protected Overrides Function CreateNewFieldSecurityEventArgs(ByVal Field As System.Enum, ByVal CustomField As String, ByVal PermissionKey As String, ByVal Perm As MicroFour.StrataFrame.Security.PermissionInfo) As CheckFieldSecurityEventArgsBase
        Return New CheckFieldSecurityEventArgs(Of GroupOrganizationBOFieldNames)(Field, CustomField, PermissionKey, Perm)
    End Function

    Public Event CheckFieldSecurity(ByVal sender As Object, ByVal e As CheckFieldSecurityEventArgs(Of GroupOrganizationBOFieldNames))

    Protected Overrides Sub OnCheckFieldSecurity(ByVal e As CheckFieldSecurityEventArgsBase)
        ' DirectCast throws InvalidCastException unless e is a CheckFieldSecurityEventArgs(Of
        ' GroupOrganizationBOFieldNames), as created by CreateNewFieldSecurityEventArgs; handlers
        ' of the strongly typed event then read the field as an enum value.
        RaiseEvent CheckFieldSecurity(Me, DirectCast(e, CheckFieldSecurityEventArgs(Of GroupOrganizationBOFieldNames)))
    End Sub
#End Region


#Region " Field Property Descriptors "
    ''' <summary>
    ''' Shared flag read and flipped by AreCustomDescriptorsEvaluated.
    ''' </summary>
    Private Shared _AreCustomDescriptorsEvaluated As Boolean = False
    ''' <summary>
    ''' Shared by both nested descriptors as their ComponentType.
    ''' </summary>
    Private Shared _ComponentType As System.Type = GetType(GroupOrganizationBO)
    ''' <summary>
    ''' Keyed by field name; the shared constructor adds the two field descriptors.
    ''' </summary>
    Private Shared _PropertyDescriptors As New PropertyDescriptorDictionary(7)
    ''' <summary>
    ''' Exposes GroupId to data binding by delegating to the typed property, so bound controls get
    ''' the same NULL-to-0 reading as code does.
    ''' </summary>
    Private Class Field_GroupId_Descriptor
        Inherits FieldPropertyDescriptor

        Private _PropertyType As System.Type = GetType(System.Byte)

        Public Sub New()
            MyBase.New(GroupOrganizationBOFieldNames.GroupId.ToString)
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return (DirectCast(component, GroupOrganizationBO)).GroupId
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            ' CByte converts the incoming object; a value outside 0 to 255 or a non-numeric string
            ' raises an exception instead of being stored.
            DirectCast(component, GroupOrganizationBO).GroupId = CByte(Value)
        End Sub


        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same delegation pattern as Field_GroupId_Descriptor, applied to OrganizationId.
    ''' </summary>
    Private Class Field_OrganizationId_Descriptor
        Inherits FieldPropertyDescriptor

        Private _PropertyType As System.Type = GetType(System.Byte)

        Public Sub New()
            MyBase.New(GroupOrganizationBOFieldNames.OrganizationId.ToString)
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return (DirectCast(component, GroupOrganizationBO)).OrganizationId
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            DirectCast(component, GroupOrganizationBO).OrganizationId = CByte(Value)
        End Sub


        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    End Class


    ''' <summary>
    ''' Runs once per type before first use, so the shared tables are populated before any instance
    ''' reads them; keys must equal the enum names because properties and descriptors look fields up
    ''' by ToString.
    ''' </summary>
    Shared Sub New()
        _PropertyDescriptors.Add("GroupId", New GroupOrganizationBO.Field_GroupId_Descriptor)
        _PropertyDescriptors.Add("OrganizationId", New GroupOrganizationBO.Field_OrganizationId_Descriptor)

        ' Capacity CInt(CUSTOM_FIELD) is 2, exactly the number of real fields.
        _AllFieldsList = New List(Of String)(CInt(GroupOrganizationBOFieldNames.CUSTOM_FIELD))
        _AllFieldsList.Add("GroupId")
        _AllFieldsList.Add("OrganizationId")
        _FieldDbTypes = New Dictionary(Of String, System.Data.DbType)(CInt(GroupOrganizationBOFieldNames.CUSTOM_FIELD))
        _FieldDbTypes.Add("GroupId", System.Data.DbType.Byte)
        _FieldDbTypes.Add("OrganizationId", System.Data.DbType.Byte)
        ' Capacity is CUSTOM_FIELD + 1 = 3 because this map also carries the CUSTOM_FIELD entry.
        _FieldEnums = New BusinessLayerFieldEnumDictionary(CInt(GroupOrganizationBOFieldNames.CUSTOM_FIELD) + 1)
        _FieldEnums.Add("GroupId", GroupOrganizationBOFieldNames.GroupId)
        _FieldEnums.Add("OrganizationId", GroupOrganizationBOFieldNames.OrganizationId)
        _FieldEnums.Add("CUSTOM_FIELD", GroupOrganizationBOFieldNames.CUSTOM_FIELD)
        _FieldLengths = New Dictionary(Of String, Integer)(CInt(GroupOrganizationBOFieldNames.CUSTOM_FIELD))
        ' Length 1 is the byte size of a TinyInt column.
        _FieldLengths.Add("GroupId", 1)
        _FieldLengths.Add("OrganizationId", 1)
        _FieldNativeDbTypes = New Dictionary(Of String, Integer)(CInt(GroupOrganizationBOFieldNames.CUSTOM_FIELD))
        _FieldNativeDbTypes.Add("GroupId", CInt(SqlDbType.TinyInt))
        _FieldNativeDbTypes.Add("OrganizationId", CInt(SqlDbType.TinyInt))
        ' Left empty, so no field has a permission key registered here.
        _FieldPermissionKeys = New Dictionary(Of String, String)(CInt(GroupOrganizationBOFieldNames.CUSTOM_FIELD))

    End Sub

    ''' <summary>
    ''' Getter with a side effect: the first read across all instances returns False and every later
    ''' read returns True, because the shared flag is set before its earlier value is returned; any
    ''' read, even from a debugger, consumes the first-time result.
    ''' </summary>
    Protected Overrides ReadOnly Property AreCustomDescriptorsEvaluated() As Boolean
        Get
            Dim result As Boolean = _AreCustomDescriptorsEvaluated
            _AreCustomDescriptorsEvaluated = True
            Return result
        End Get
    End Property

    ''' <summary>
    ''' Returns the shared descriptor dictionary built in the shared constructor.
    ''' </summary>
    Protected Overrides ReadOnly Property PropertyDescriptors() As PropertyDescriptorDictionary
        Get
            Return _PropertyDescriptors
        End Get
    End Property

#End Region


    ''' <summary>
    ''' Every constructor ends with AddHandlers, so rule-checking and default-value events are wired
    ''' however the object is created.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()

        ' This constructor is called when a new instance of the component is dragged onto a designer surface

        ' This call is required by the Component Designer.
        InitializeComponent()
        AddHandlers()
    End Sub

    ''' <summary>
    ''' Container.Add(Me) runs before InitializeComponent; a Nothing container raises
    ''' NullReferenceException before anything else happens.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        ' This constructor is called to add the component into the container
        ' (A new instance is dragged from the toolbox and dropped onto a designer form,
        ' but NOT onto a visual control like a data grid)

        ' Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)
        InitializeComponent()
        AddHandlers()
    End Sub

    ''' <summary>
    ''' The base restores state from the serialization stream first; handlers must then be attached
    ''' again because AddHandlers is the only place they are wired.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        ' This constructor is called on deserialization.
        MyBase.New(info, context)

        'This call is required by the Component Designer.
        InitializeComponent()
        'setup event handlers.
        AddHandlers()

    End Sub

    Private Sub AddHandlers()
        ' Both handlers are attached once per instance; calling AddHandlers twice would attach
        ' them twice and run each one twice per event.
        AddHandler Me.CheckRulesOnCurrentRow, AddressOf Me.GroupOrganizationBO_CheckRulesOnCurrentRow
        AddHandler Me.SetDefaultValues, AddressOf Me.GroupOrganizationBO_SetDefaultValues
    End Sub

    ''' <summary>
    ''' Empty, so no field rules are added for this object.
    ''' </summary>
    Private Sub GroupOrganizationBO_CheckRulesOnCurrentRow(ByVal e As CheckRulesEventArgs)

    End Sub

    ''' <summary>
    ''' Empty, so no default values are assigned to new rows here.
    ''' </summary>
    Private Sub GroupOrganizationBO_SetDefaultValues()

    End Sub


End Class
