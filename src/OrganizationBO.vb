' Maps the dbo.Organization table of the SalaryCS database onto a StrataFrame business object.
' Each of its sixteen columns becomes a typed property that reads and writes the current row. A
' shared constructor builds the lookup tables once for the type, and the base class reads them
' through overridden properties: the field list, the DbType and SqlDbType of each field, the
' lengths, the name-to-enum map and one property descriptor per field. The
' OrganizationBOFieldNames enum ties these together, because its values index the columns built by
' CreateTableSchema and its order matches the bracketed list in AllFieldNames. Every constructor
' runs InitializeComponent and then AddHandlers, which subscribes this class's handlers to the
' rule-check and default-value events.
Imports System.ComponentModel
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Security
Imports MicroFour.StrataFrame.UI.Windows.Forms

''' <summary>
''' Marks the type serializable, which pairs with the protected constructor near the end that takes
''' SerializationInfo and StreamingContext and hands both to the base before running the usual setup
''' steps.
''' </summary>
<System.Serializable()> _
 Public Class OrganizationBO
     Inherits BusinessLayer

#Region " Component Designer Generated Code "

     ''' <summary>
     ''' Parameterless constructor for creating the object in code: base construction first, then
     ''' the designer hook, then AddHandlers, so both event handlers are subscribed before the
     ''' caller gets the instance.
     ''' </summary>
     <System.Diagnostics.DebuggerNonUserCode()> _
     Public Sub New()
         MyBase.New()

         'This call is required by the Component Designer.
         InitializeComponent()
         'Add any initialization after the InitializeComponent() call
         AddHandlers()
     End Sub

     ''' <summary>
     ''' Container overload: the object is added to the given container so that disposing the
     ''' container also disposes this component; passing Nothing makes Container.Add fail with a
     ''' NullReferenceException before any handlers are attached.
     ''' </summary>
     <System.Diagnostics.DebuggerNonUserCode()> _
     Public Sub New(ByVal Container As System.ComponentModel.IContainer)
         MyBase.New()
         Container.Add(Me)

         'This call is required by the Component Designer.
         InitializeComponent()
         AddHandlers()
     End Sub

     'Component overrides dispose to clean up the component list.
     <System.Diagnostics.DebuggerNonUserCode()> _
     Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
         ' Owned components are released only when disposing is True, that is, from an explicit
         ' Dispose call rather than from finalization, following the standard .NET dispose
         ' pattern.
         If disposing Then
             ' Nothing in this class assigns components, and InitializeComponent is empty, so this
             ' guard finds it Nothing and the inner call is skipped.
             If Not (components Is Nothing) Then
                 components.Dispose()
             End If
         End If
         ' Base cleanup runs whether or not disposing is True, and always after the local cleanup.
         MyBase.Dispose(disposing)
     End Sub

     'Required by the Component Designer
     Private components As System.ComponentModel.IContainer

     'NOTE: The following procedure is required by the Component Designer
     'It can be modified using the Component Designer.  
     'Do not modify it using the code editor.
     <System.Diagnostics.DebuggerNonUserCode()> _
     Private Sub InitializeComponent()
         'Add any component initialization to the InitializeComponent() procedure. Do not remove or modify any Component Designer generated code.
     End Sub

#End Region

#Region " Properties "

     ''' <summary>
     ''' Hidden from the property grid and from designer serialization, so no RequiredFields value
     ''' is written into form code; get and set forward the value unchanged to the base
     ''' implementation.
     ''' </summary>
     <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
     Public Overrides Property RequiredFields() As RequiredFieldsCollection
         Get
             Return MyBase.RequiredFields
         End Get
         Set(ByVal value As RequiredFieldsCollection)
             MyBase.RequiredFields = value
         End Set
     End Property

     ''' <summary>
     ''' Same pass-through as RequiredFields, with the same attributes keeping ParentRelationship
     ''' out of the property grid and designer-generated code.
     ''' </summary>
     <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
     Public Overrides Property ParentRelationship() As IBusinessParentRelationship
         Get
             Return MyBase.ParentRelationship
         End Get
         Set(ByVal value As IBusinessParentRelationship)
             MyBase.ParentRelationship = value
         End Set
     End Property

#Region " Persistence and Schema Information "

     ''' <summary>
     ''' Bracket-quoted, comma-separated column list in the same order as OrganizationBOFieldNames.
     ''' A new column has to be added here, to the enum, to CreateTableSchema, to its property and
     ''' descriptor, and to each table in the shared constructor, or these lists fall out of step.
     ''' </summary>
     Protected Overrides ReadOnly Property AllFieldNames() As String
         Get
             Return "[OrganizationId],[OrganizationName],[OrganizationShortName],[OrganizationAddressLine1],[OrganizationAddressLine2],[OrganizationAddressCity],[OrganizationAddressState],[OrganizationAddressCountry],[OrganizationAddressZip],[OrganizationWebsite],[OrganizationEmail],[OrganizationContactName],[OrganizationTelephone],[OrganizationCellPhone],[OrganizationFax],[OrganizationStatus]"
         End Get
     End Property

     Public Overrides ReadOnly Property Database() As String
         Get
             Return "SalaryCS"
         End Get
     End Property

     ''' <summary>
     ''' Returns the shared array itself rather than a copy, so every instance and caller sees the
     ''' same single-element array, and writing into it would change the key for all of them.
     ''' </summary>
     Public Overrides ReadOnly Property PrimaryKeyFields() As String()
         Get
             Return _PrimaryKeyFields
         End Get
     End Property
     ''' <summary>
     ''' Single-column primary key; OrganizationId is a TinyInt, so key values range from 0 to 255.
     ''' </summary>
     Private Shared _PrimaryKeyFields As String() = {"OrganizationId"}

     ''' <summary>
     ''' Together with TableSchema this names the table as dbo.Organization.
     ''' </summary>
     Public Overrides ReadOnly Property TableName() As String
         Get
             Return "Organization"
         End Get
     End Property

     Public Overrides ReadOnly Property TableSchema() As String
         Get
             Return "dbo"
         End Get
     End Property

     ''' <summary>
     ''' Builds the column set for the row data. Columns(15) declares indices 0 through 15, which
     ''' gives sixteen slots, one for each enum value from OrganizationId (0) to OrganizationStatus
     ''' (15). CUSTOM_FIELD is 16 and has no slot. Each slot is filled by enum value, so a field's
     ''' position comes from the enum rather than from the order of these lines.
     ''' </summary>
     Protected Overrides Function CreateTableSchema() As System.Data.DataColumn()
         Dim Columns(15) As System.Data.DataColumn
         ' OrganizationId is typed Byte to match the SqlDbType.TinyInt and DbType.Byte entries
         ' built in the shared constructor.
         Columns(OrganizationBOFieldNames.OrganizationId) = New System.Data.DataColumn("OrganizationId", GetType(Byte))
         Columns(OrganizationBOFieldNames.OrganizationName) = New System.Data.DataColumn("OrganizationName", GetType(String))
         Columns(OrganizationBOFieldNames.OrganizationShortName) = New System.Data.DataColumn("OrganizationShortName", GetType(String))
         Columns(OrganizationBOFieldNames.OrganizationAddressLine1) = New System.Data.DataColumn("OrganizationAddressLine1", GetType(String))
         Columns(OrganizationBOFieldNames.OrganizationAddressLine2) = New System.Data.DataColumn("OrganizationAddressLine2", GetType(String))
         Columns(OrganizationBOFieldNames.OrganizationAddressCity) = New System.Data.DataColumn("OrganizationAddressCity", GetType(String))
         Columns(OrganizationBOFieldNames.OrganizationAddressState) = New System.Data.DataColumn("OrganizationAddressState", GetType(String))
         Columns(OrganizationBOFieldNames.OrganizationAddressCountry) = New System.Data.DataColumn("OrganizationAddressCountry", GetType(String))
         Columns(OrganizationBOFieldNames.OrganizationAddressZip) = New System.Data.DataColumn("OrganizationAddressZip", GetType(String))
         Columns(OrganizationBOFieldNames.OrganizationWebsite) = New System.Data.DataColumn("OrganizationWebsite", GetType(String))
         Columns(OrganizationBOFieldNames.OrganizationEmail) = New System.Data.DataColumn("OrganizationEmail", GetType(String))
         Columns(OrganizationBOFieldNames.OrganizationContactName) = New System.Data.DataColumn("OrganizationContactName", GetType(String))
         Columns(OrganizationBOFieldNames.OrganizationTelephone) = New System.Data.DataColumn("OrganizationTelephone", GetType(String))
         Columns(OrganizationBOFieldNames.OrganizationCellPhone) = New System.Data.DataColumn("OrganizationCellPhone", GetType(String))
         Columns(OrganizationBOFieldNames.OrganizationFax) = New System.Data.DataColumn("OrganizationFax", GetType(String))
         ' OrganizationStatus is Boolean and stored as SqlDbType.Bit; the property description
         ' reads True as active and False as inactive.
         Columns(OrganizationBOFieldNames.OrganizationStatus) = New System.Data.DataColumn("OrganizationStatus", GetType(Boolean))
         Return Columns
     End Function

     ''' <summary>
     ''' Overloads of the base rule methods that take the typed enum, so code in this class can name
     ''' a field without a string; the string overloads take a field name directly. All four only
     ''' forward to MyBase.
     ''' </summary>
     Protected Sub AddBrokenRule(ByVal Field As OrganizationBOFieldNames, ByVal ErrorMessage As String)
         MyBase.AddBrokenRule(Field, ErrorMessage)
     End Sub

     Protected Sub AddBrokenRule(ByVal FieldName As String, ByVal ErrorMessage As String)
         MyBase.AddBrokenRule(FieldName, ErrorMessage)
     End Sub

     ''' <summary>
     ''' The ByKey variants pass a message key rather than message text to the base, which decides
     ''' how the key becomes text.
     ''' </summary>
     Protected Sub AddBrokenRuleByKey(ByVal Field As OrganizationBOFieldNames, ByVal ErrorMessageKey As String)
         MyBase.AddBrokenRuleByKey(Field, ErrorMessageKey)
     End Sub

     Protected Sub AddBrokenRuleByKey(ByVal FieldName As String, ByVal ErrorMessageKey As String)
         MyBase.AddBrokenRuleByKey(FieldName, ErrorMessageKey)
     End Sub

     ''' <summary>
     ''' Each lookup property below returns a Shared field that is filled once in the shared
     ''' constructor, so every instance shares one collection, and a change made through any
     ''' instance is visible to all.
     ''' </summary>
     Public Overrides ReadOnly Property AllFieldsList() As System.Collections.Generic.List(Of String)
         Get
             Return _AllFieldsList
         End Get
     End Property
     ''' <summary>
     ''' Built in the shared constructor with capacity CUSTOM_FIELD (16), exactly the number of
     ''' names added.
     ''' </summary>
     Private Shared _AllFieldsList As System.Collections.Generic.List(Of String)

     Public Overrides ReadOnly Property FieldDbTypes() As System.Collections.Generic.Dictionary(Of String, DbType)
         Get
             Return _FieldDbTypes
         End Get
     End Property
     ''' <summary>
     ''' DbType per field: AnsiString for the varchar columns, AnsiStringFixedLength for the char
     ''' zip code, and Byte and Boolean for the id and status.
     ''' </summary>
     Private Shared _FieldDbTypes As System.Collections.Generic.Dictionary(Of String, DbType)

     Public Overrides ReadOnly Property FieldEnums() As BusinessLayerFieldEnumDictionary
         Get
             Return _FieldEnums
         End Get
     End Property
     ''' <summary>
     ''' Maps each field name to its enum member and also includes CUSTOM_FIELD, which is why its
     ''' capacity is one larger than the other tables (17).
     ''' </summary>
     Private Shared _FieldEnums As BusinessLayerFieldEnumDictionary

     Public Overrides ReadOnly Property FieldLengths() As System.Collections.Generic.Dictionary(Of String, Integer)
         Get
             Return _FieldLengths
         End Get
     End Property
     ''' <summary>
     ''' Declared length per column: 1 for the id and status, 5 for the zip code, 100 for the name
     ''' and 50 for every other text column.
     ''' </summary>
     Private Shared _FieldLengths As System.Collections.Generic.Dictionary(Of String, Integer)

     Public Overrides ReadOnly Property FieldNativeDbTypes() As System.Collections.Generic.Dictionary(Of String, Integer)
         Get
             Return _FieldNativeDbTypes
         End Get
     End Property
     ''' <summary>
     ''' Native SQL Server type per field, stored as the Integer value of each SqlDbType member.
     ''' </summary>
     Private Shared _FieldNativeDbTypes As System.Collections.Generic.Dictionary(Of String, Integer)

     Public Overrides ReadOnly Property FieldPermissionKeys() As System.Collections.Generic.Dictionary(Of String, String)
         Get
             Return _FieldPermissionKeys
         End Get
     End Property
     ''' <summary>
     ''' Created empty in the shared constructor, so a lookup finds no permission key for any field.
     ''' </summary>
     Private Shared _FieldPermissionKeys As System.Collections.Generic.Dictionary(Of String, String)
#End Region

#Region " Fields "

     <Browsable(False), BusinessFieldDisplayInEditor(), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Description("")> _
     Public Property OrganizationId() As Byte
         Get
             ' The column is read by name from CurrentRow; a DBNull value returns Nothing, which
             ' for a Byte becomes 0, so a null id and an id of 0 read the same.
             Dim Value As Object = CurrentRow("OrganizationId")
             If Value Is DBNull.Value Then
                 Return Nothing
             Else
                 Return CType(Value, Byte)
             End If
         End Get
         Set(ByVal Value As Byte)
             ' The setter always stores a Byte and never writes DBNull, so assigning 0 stores 0.
             CurrentRow("OrganizationId") = Value
         End Set
     End Property

     <Browsable(False), BusinessFieldDisplayInEditor(), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Description("")> _
     Public Property OrganizationName() As String
         Get
             ' Each text property follows this pattern: the getter reads CurrentRow by column name
             ' and converts with CType, with no DBNull branch like the one in OrganizationId, and
             ' the setter writes the value back as given.
             Return CType(CurrentRow("OrganizationName"), String)
         End Get
         Set(ByVal Value As String)
             ' Length limits from FieldLengths, such as 100 for this column, are not checked in
             ' this class before the value is written to the row.
             CurrentRow("OrganizationName") = Value
         End Set
     End Property

     <Browsable(False), BusinessFieldDisplayInEditor(), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Description("")> _
     Public Property OrganizationShortName() As String
         Get
             Return CType(CurrentRow("OrganizationShortName"), String)
         End Get
         Set(ByVal Value As String)
             CurrentRow("OrganizationShortName") = Value
         End Set
     End Property

     <Browsable(False), BusinessFieldDisplayInEditor(), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Description("")> _
     Public Property OrganizationAddressLine1() As String
         Get
             Return CType(CurrentRow("OrganizationAddressLine1"), String)
         End Get
         Set(ByVal Value As String)
             CurrentRow("OrganizationAddressLine1") = Value
         End Set
     End Property

     <Browsable(False), BusinessFieldDisplayInEditor(), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Description("")> _
     Public Property OrganizationAddressLine2() As String
         Get
             Return CType(CurrentRow("OrganizationAddressLine2"), String)
         End Get
         Set(ByVal Value As String)
             CurrentRow("OrganizationAddressLine2") = Value
         End Set
     End Property

     <Browsable(False), BusinessFieldDisplayInEditor(), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Description("")> _
     Public Property OrganizationAddressCity() As String
         Get
             Return CType(CurrentRow("OrganizationAddressCity"), String)
         End Get
         Set(ByVal Value As String)
             CurrentRow("OrganizationAddressCity") = Value
         End Set
     End Property

     <Browsable(False), BusinessFieldDisplayInEditor(), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Description("")> _
     Public Property OrganizationAddressState() As String
         Get
             Return CType(CurrentRow("OrganizationAddressState"), String)
         End Get
         Set(ByVal Value As String)
             CurrentRow("OrganizationAddressState") = Value
         End Set
     End Property

     <Browsable(False), BusinessFieldDisplayInEditor(), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Description("")> _
     Public Property OrganizationAddressCountry() As String
         Get
             Return CType(CurrentRow("OrganizationAddressCountry"), String)
         End Get
         Set(ByVal Value As String)
             CurrentRow("OrganizationAddressCountry") = Value
         End Set
     End Property

     <Browsable(False), BusinessFieldDisplayInEditor(), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Description("")> _
     Public Property OrganizationAddressZip() As String
         Get
             ' The zip code is a fixed-length Char(5) column, and SQL Server pads char values, so
             ' a shorter value read back from the database may carry trailing spaces.
             Return CType(CurrentRow("OrganizationAddressZip"), String)
         End Get
         Set(ByVal Value As String)
             CurrentRow("OrganizationAddressZip") = Value
         End Set
     End Property

     <Browsable(False), BusinessFieldDisplayInEditor(), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Description("")> _
     Public Property OrganizationWebsite() As String
         Get
             Return CType(CurrentRow("OrganizationWebsite"), String)
         End Get
         Set(ByVal Value As String)
             CurrentRow("OrganizationWebsite") = Value
         End Set
     End Property

     <Browsable(False), BusinessFieldDisplayInEditor(), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Description("")> _
     Public Property OrganizationEmail() As String
         Get
             Return CType(CurrentRow("OrganizationEmail"), String)
         End Get
         Set(ByVal Value As String)
             CurrentRow("OrganizationEmail") = Value
         End Set
     End Property

     <Browsable(False), BusinessFieldDisplayInEditor(), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Description("")> _
     Public Property OrganizationContactName() As String
         Get
             Return CType(CurrentRow("OrganizationContactName"), String)
         End Get
         Set(ByVal Value As String)
             CurrentRow("OrganizationContactName") = Value
         End Set
     End Property

     <Browsable(False), BusinessFieldDisplayInEditor(), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Description("")> _
     Public Property OrganizationTelephone() As String
         Get
             Return CType(CurrentRow("OrganizationTelephone"), String)
         End Get
         Set(ByVal Value As String)
             CurrentRow("OrganizationTelephone") = Value
         End Set
     End Property

     <Browsable(False), BusinessFieldDisplayInEditor(), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Description("")> _
     Public Property OrganizationCellPhone() As String
         Get
             Return CType(CurrentRow("OrganizationCellPhone"), String)
         End Get
         Set(ByVal Value As String)
             CurrentRow("OrganizationCellPhone") = Value
         End Set
     End Property

     <Browsable(False), BusinessFieldDisplayInEditor(), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Description("")> _
     Public Property OrganizationFax() As String
         Get
             Return CType(CurrentRow("OrganizationFax"), String)
         End Get
         Set(ByVal Value As String)
             CurrentRow("OrganizationFax") = Value
         End Set
     End Property

     <Browsable(False), BusinessFieldDisplayInEditor(), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Description("Is This Organization Active (1) Or Inactive (0)?")> _
     Public Property OrganizationStatus() As Boolean
         Get
             ' CType converts the row value to Boolean; the matching column in CreateTableSchema
             ' is typed Boolean, so a normal row value converts directly.
             Return CType(CurrentRow("OrganizationStatus"), Boolean)
         End Get
         Set(ByVal Value As Boolean)
             CurrentRow("OrganizationStatus") = Value
         End Set
     End Property


     ''' <summary>
     ''' Tells the base which enum describes this object's fields; it is the same type used for the
     ''' typed security event arguments.
     ''' </summary>
     Public Overrides Function GetFieldEnumType() As System.Type
         Return GetType(OrganizationBOFieldNames)
     End Function

    ''' <summary>
    ''' Member order is column order: values 0 to 15 match positions in CreateTableSchema,
    ''' AllFieldNames and _AllFieldsList, and CUSTOM_FIELD (16) equals the count of real fields,
    ''' which the shared constructor uses as a capacity.
    ''' </summary>
    Public Enum OrganizationBOFieldNames
         OrganizationId
         OrganizationName
         OrganizationShortName
         OrganizationAddressLine1
         OrganizationAddressLine2
         OrganizationAddressCity
         OrganizationAddressState
         OrganizationAddressCountry
         OrganizationAddressZip
         OrganizationWebsite
         OrganizationEmail
         OrganizationContactName
         OrganizationTelephone
         OrganizationCellPhone
         OrganizationFax
         OrganizationStatus
         ''' <summary>
         ''' Sits one past OrganizationStatus; keeping it last when fields are added keeps its value
         ''' equal to the field count that the capacities and the enum map rely on.
         ''' </summary>
         CUSTOM_FIELD
     End Enum

#End Region
#End Region

#Region " Event Handling "

     ''' <summary>
     ''' Builds security event arguments typed on OrganizationBOFieldNames, so handlers of the
     ''' shadowing CheckFieldSecurity event receive the field as this enum rather than as
     ''' System.Enum.
     ''' </summary>
     Protected Overrides Function CreateNewFieldSecurityEventArgs(ByVal Field As System.Enum, _
                                                                  ByVal CustomField As String, _
                                                                  ByVal PermissionKey As String, _
                                                                  ByVal Perm As MicroFour.StrataFrame.Security.PermissionInfo) _
                                    As MicroFour.StrataFrame.Business.CheckFieldSecurityEventArgsBase
         Return New CheckFieldSecurityEventArgs(Of OrganizationBOFieldNames)(Field, CustomField, PermissionKey, Perm)
     End Function

     ''' <summary>
     ''' Shadows hides the base event by name with a typed signature: code holding an OrganizationBO
     ''' reference subscribes to this event, while code holding only a BusinessLayer reference binds
     ''' to the base event instead.
     ''' </summary>
     Public Shadows Event CheckFieldSecurity(ByVal sender As Object, ByVal e As CheckFieldSecurityEventArgs(Of OrganizationBOFieldNames))
     Protected Overrides Sub OnCheckFieldSecurity(ByVal e As MicroFour.StrataFrame.Business.CheckFieldSecurityEventArgsBase)
         ' The cast expects e to be the typed arguments made by CreateNewFieldSecurityEventArgs
         ' above; arguments of any other type would raise InvalidCastException here before the
         ' event fires.
         RaiseEvent CheckFieldSecurity(Me, CType(e, CheckFieldSecurityEventArgs(Of OrganizationBOFieldNames)))
     End Sub

#End Region

#Region " Property Descriptors "

     ''' <summary>
     ''' Read-once flag: the getter returns the previous value of a Shared field and then sets it
     ''' True. For example, the first read anywhere returns False and leaves the flag True, and
     ''' every later read from any instance returns True.
     ''' </summary>
     Protected Overrides ReadOnly Property AreCustomDescriptorsEvaluated() As Boolean
         Get
             Dim Evaluated As Boolean = _AreCustomDescriptorsEvaluated
             _AreCustomDescriptorsEvaluated = True
             Return Evaluated
         End Get
     End Property
     ''' <summary>
     ''' Shared, so this state belongs to the type rather than to one instance and is never reset by
     ''' the shown code.
     ''' </summary>
     Private Shared _AreCustomDescriptorsEvaluated As Boolean = False

     Protected Overrides ReadOnly Property PropertyDescriptors() As PropertyDescriptorDictionary
         Get
             Return _PropertyDescriptors
         End Get
     End Property
     ''' <summary>
     ''' Filled once by the shared constructor; ReadOnly fixes the reference, not the contents of
     ''' the dictionary.
     ''' </summary>
     Private Shared ReadOnly _PropertyDescriptors As PropertyDescriptorDictionary
     ''' <summary>
     ''' Returned by every nested descriptor's ComponentType, since nested classes can read this
     ''' private Shared field of the enclosing class.
     ''' </summary>
     Private Shared _ComponentType As Type = GetType(OrganizationBO)

     ''' <summary>
     ''' Descriptor for one field: GetValue and SetValue cast the component to OrganizationBO and go
     ''' through the typed property, so data-binding reads and writes take the same CurrentRow path
     ''' as code does. A component of another type raises InvalidCastException. The descriptor
     ''' classes that follow use this same pattern for their own fields.
     ''' </summary>
     Private Class Field_OrganizationId_Descriptor
         Inherits FieldPropertyDescriptor

         Public Sub New()
             MyBase.New("OrganizationId")
         End Sub

         Public Overrides Function GetValue(ByVal component As Object) As Object
             ' The getter's DBNull handling carries through, so a bound control sees 0 for a null
             ' id.
             Return CType(component, OrganizationBO).OrganizationId
         End Function

         Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
             ' CType converts the boxed value to Byte; a value outside 0 to 255 raises
             ' OverflowException before the row is touched, and Nothing converts to 0.
             CType(component, OrganizationBO).OrganizationId = CType(Value, Byte)
         End Sub

         Public Overrides ReadOnly Property PropertyType() As System.Type
             Get
                 Return _PropertyType
             End Get
         End Property
         ''' <summary>
         ''' Instance field, so each descriptor object holds its own reference to the same Type.
         ''' </summary>
         Private _PropertyType As Type = GetType(Byte)

         Public Overrides ReadOnly Property ComponentType() As System.Type
             Get
                 Return _ComponentType
             End Get
         End Property

     End Class

     Private Class Field_OrganizationName_Descriptor
         Inherits FieldPropertyDescriptor

         Public Sub New()
             MyBase.New("OrganizationName")
         End Sub

         Public Overrides Function GetValue(ByVal component As Object) As Object
             Return CType(component, OrganizationBO).OrganizationName
         End Function

         Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
             ' A Nothing value stays Nothing after CType and is handed to the property setter as
             ' is.
             CType(component, OrganizationBO).OrganizationName = CType(Value, String)
         End Sub

         Public Overrides ReadOnly Property PropertyType() As System.Type
             Get
                 Return _PropertyType
             End Get
         End Property
         Private _PropertyType As Type = GetType(String)

         Public Overrides ReadOnly Property ComponentType() As System.Type
             Get
                 Return _ComponentType
             End Get
         End Property

     End Class

     Private Class Field_OrganizationShortName_Descriptor
         Inherits FieldPropertyDescriptor

         Public Sub New()
             MyBase.New("OrganizationShortName")
         End Sub

         Public Overrides Function GetValue(ByVal component As Object) As Object
             Return CType(component, OrganizationBO).OrganizationShortName
         End Function

         Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
             CType(component, OrganizationBO).OrganizationShortName = CType(Value, String)
         End Sub

         Public Overrides ReadOnly Property PropertyType() As System.Type
             Get
                 Return _PropertyType
             End Get
         End Property
         Private _PropertyType As Type = GetType(String)

         Public Overrides ReadOnly Property ComponentType() As System.Type
             Get
                 Return _ComponentType
             End Get
         End Property

     End Class

     Private Class Field_OrganizationAddressLine1_Descriptor
         Inherits FieldPropertyDescriptor

         Public Sub New()
             MyBase.New("OrganizationAddressLine1")
         End Sub

         Public Overrides Function GetValue(ByVal component As Object) As Object
             Return CType(component, OrganizationBO).OrganizationAddressLine1
         End Function

         Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
             CType(component, OrganizationBO).OrganizationAddressLine1 = CType(Value, String)
         End Sub

         Public Overrides ReadOnly Property PropertyType() As System.Type
             Get
                 Return _PropertyType
             End Get
         End Property
         Private _PropertyType As Type = GetType(String)

         Public Overrides ReadOnly Property ComponentType() As System.Type
             Get
                 Return _ComponentType
             End Get
         End Property

     End Class

     Private Class Field_OrganizationAddressLine2_Descriptor
         Inherits FieldPropertyDescriptor

         Public Sub New()
             MyBase.New("OrganizationAddressLine2")
         End Sub

         Public Overrides Function GetValue(ByVal component As Object) As Object
             Return CType(component, OrganizationBO).OrganizationAddressLine2
         End Function

         Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
             CType(component, OrganizationBO).OrganizationAddressLine2 = CType(Value, String)
         End Sub

         Public Overrides ReadOnly Property PropertyType() As System.Type
             Get
                 Return _PropertyType
             End Get
         End Property
         Private _PropertyType As Type = GetType(String)

         Public Overrides ReadOnly Property ComponentType() As System.Type
             Get
                 Return _ComponentType
             End Get
         End Property

     End Class

     Private Class Field_OrganizationAddressCity_Descriptor
         Inherits FieldPropertyDescriptor

         Public Sub New()
             MyBase.New("OrganizationAddressCity")
         End Sub

         Public Overrides Function GetValue(ByVal component As Object) As Object
             Return CType(component, OrganizationBO).OrganizationAddressCity
         End Function

         Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
             CType(component, OrganizationBO).OrganizationAddressCity = CType(Value, String)
         End Sub

         Public Overrides ReadOnly Property PropertyType() As System.Type
             Get
                 Return _PropertyType
             End Get
         End Property
         Private _PropertyType As Type = GetType(String)

         Public Overrides ReadOnly Property ComponentType() As System.Type
             Get
                 Return _ComponentType
             End Get
         End Property

     End Class

     Private Class Field_OrganizationAddressState_Descriptor
         Inherits FieldPropertyDescriptor

         Public Sub New()
             MyBase.New("OrganizationAddressState")
         End Sub

         Public Overrides Function GetValue(ByVal component As Object) As Object
             Return CType(component, OrganizationBO).OrganizationAddressState
         End Function

         Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
             CType(component, OrganizationBO).OrganizationAddressState = CType(Value, String)
         End Sub

         Public Overrides ReadOnly Property PropertyType() As System.Type
             Get
                 Return _PropertyType
             End Get
         End Property
         Private _PropertyType As Type = GetType(String)

         Public Overrides ReadOnly Property ComponentType() As System.Type
             Get
                 Return _ComponentType
             End Get
         End Property

     End Class

     Private Class Field_OrganizationAddressCountry_Descriptor
         Inherits FieldPropertyDescriptor

         Public Sub New()
             MyBase.New("OrganizationAddressCountry")
         End Sub

         Public Overrides Function GetValue(ByVal component As Object) As Object
             Return CType(component, OrganizationBO).OrganizationAddressCountry
         End Function

         Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
             CType(component, OrganizationBO).OrganizationAddressCountry = CType(Value, String)
         End Sub

         Public Overrides ReadOnly Property PropertyType() As System.Type
             Get
                 Return _PropertyType
             End Get
         End Property
         Private _PropertyType As Type = GetType(String)

         Public Overrides ReadOnly Property ComponentType() As System.Type
             Get
                 Return _ComponentType
             End Get
         End Property

     End Class

     Private Class Field_OrganizationAddressZip_Descriptor
         Inherits FieldPropertyDescriptor

         Public Sub New()
             MyBase.New("OrganizationAddressZip")
         End Sub

         Public Overrides Function GetValue(ByVal component As Object) As Object
             Return CType(component, OrganizationBO).OrganizationAddressZip
         End Function

         Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
             CType(component, OrganizationBO).OrganizationAddressZip = CType(Value, String)
         End Sub

         Public Overrides ReadOnly Property PropertyType() As System.Type
             Get
                 Return _PropertyType
             End Get
         End Property
         Private _PropertyType As Type = GetType(String)

         Public Overrides ReadOnly Property ComponentType() As System.Type
             Get
                 Return _ComponentType
             End Get
         End Property

     End Class

     Private Class Field_OrganizationWebsite_Descriptor
         Inherits FieldPropertyDescriptor

         Public Sub New()
             MyBase.New("OrganizationWebsite")
         End Sub

         Public Overrides Function GetValue(ByVal component As Object) As Object
             Return CType(component, OrganizationBO).OrganizationWebsite
         End Function

         Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
             CType(component, OrganizationBO).OrganizationWebsite = CType(Value, String)
         End Sub

         Public Overrides ReadOnly Property PropertyType() As System.Type
             Get
                 Return _PropertyType
             End Get
         End Property
         Private _PropertyType As Type = GetType(String)

         Public Overrides ReadOnly Property ComponentType() As System.Type
             Get
                 Return _ComponentType
             End Get
         End Property

     End Class

     Private Class Field_OrganizationEmail_Descriptor
         Inherits FieldPropertyDescriptor

         Public Sub New()
             MyBase.New("OrganizationEmail")
         End Sub

         Public Overrides Function GetValue(ByVal component As Object) As Object
             Return CType(component, OrganizationBO).OrganizationEmail
         End Function

         Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
             CType(component, OrganizationBO).OrganizationEmail = CType(Value, String)
         End Sub

         Public Overrides ReadOnly Property PropertyType() As System.Type
             Get
                 Return _PropertyType
             End Get
         End Property
         Private _PropertyType As Type = GetType(String)

         Public Overrides ReadOnly Property ComponentType() As System.Type
             Get
                 Return _ComponentType
             End Get
         End Property

     End Class

     Private Class Field_OrganizationContactName_Descriptor
         Inherits FieldPropertyDescriptor

         Public Sub New()
             MyBase.New("OrganizationContactName")
         End Sub

         Public Overrides Function GetValue(ByVal component As Object) As Object
             Return CType(component, OrganizationBO).OrganizationContactName
         End Function

         Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
             CType(component, OrganizationBO).OrganizationContactName = CType(Value, String)
         End Sub

         Public Overrides ReadOnly Property PropertyType() As System.Type
             Get
                 Return _PropertyType
             End Get
         End Property
         Private _PropertyType As Type = GetType(String)

         Public Overrides ReadOnly Property ComponentType() As System.Type
             Get
                 Return _ComponentType
             End Get
         End Property

     End Class

     Private Class Field_OrganizationTelephone_Descriptor
         Inherits FieldPropertyDescriptor

         Public Sub New()
             MyBase.New("OrganizationTelephone")
         End Sub

         Public Overrides Function GetValue(ByVal component As Object) As Object
             Return CType(component, OrganizationBO).OrganizationTelephone
         End Function

         Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
             CType(component, OrganizationBO).OrganizationTelephone = CType(Value, String)
         End Sub

         Public Overrides ReadOnly Property PropertyType() As System.Type
             Get
                 Return _PropertyType
             End Get
         End Property
         Private _PropertyType As Type = GetType(String)

         Public Overrides ReadOnly Property ComponentType() As System.Type
             Get
                 Return _ComponentType
             End Get
         End Property

     End Class

     Private Class Field_OrganizationCellPhone_Descriptor
         Inherits FieldPropertyDescriptor

         Public Sub New()
             MyBase.New("OrganizationCellPhone")
         End Sub

         Public Overrides Function GetValue(ByVal component As Object) As Object
             Return CType(component, OrganizationBO).OrganizationCellPhone
         End Function

         Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
             CType(component, OrganizationBO).OrganizationCellPhone = CType(Value, String)
         End Sub

         Public Overrides ReadOnly Property PropertyType() As System.Type
             Get
                 Return _PropertyType
             End Get
         End Property
         Private _PropertyType As Type = GetType(String)

         Public Overrides ReadOnly Property ComponentType() As System.Type
             Get
                 Return _ComponentType
             End Get
         End Property

     End Class

     Private Class Field_OrganizationFax_Descriptor
         Inherits FieldPropertyDescriptor

         Public Sub New()
             MyBase.New("OrganizationFax")
         End Sub

         Public Overrides Function GetValue(ByVal component As Object) As Object
             Return CType(component, OrganizationBO).OrganizationFax
         End Function

         Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
             CType(component, OrganizationBO).OrganizationFax = CType(Value, String)
         End Sub

         Public Overrides ReadOnly Property PropertyType() As System.Type
             Get
                 Return _PropertyType
             End Get
         End Property
         Private _PropertyType As Type = GetType(String)

         Public Overrides ReadOnly Property ComponentType() As System.Type
             Get
                 Return _ComponentType
             End Get
         End Property

     End Class

     Private Class Field_OrganizationStatus_Descriptor
         Inherits FieldPropertyDescriptor

         Public Sub New()
             MyBase.New("OrganizationStatus")
         End Sub

         Public Overrides Function GetValue(ByVal component As Object) As Object
             Return CType(component, OrganizationBO).OrganizationStatus
         End Function

         Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
             ' CType follows VB conversion rules here: for example, the string "True" or any
             ' nonzero number becomes True, and Nothing becomes False.
             CType(component, OrganizationBO).OrganizationStatus = CType(Value, Boolean)
         End Sub

         Public Overrides ReadOnly Property PropertyType() As System.Type
             Get
                 Return _PropertyType
             End Get
         End Property
         ''' <summary>
         ''' Matches the Boolean column type from CreateTableSchema and the Bit native type.
         ''' </summary>
         Private _PropertyType As Type = GetType(Boolean)

         Public Overrides ReadOnly Property ComponentType() As System.Type
             Get
                 Return _ComponentType
             End Get
         End Property

     End Class

     ''' <summary>
     ''' The shared constructor runs once, before the type is first used, and builds every Shared
     ''' lookup that the overridden properties return, so they all exist before any instance queries
     ''' them.
     ''' </summary>
     Shared Sub New()
         ' Capacity 21 is only an initial size; sixteen descriptors are added, one per real field
         ' and none for CUSTOM_FIELD.
         _PropertyDescriptors = New PropertyDescriptorDictionary(21)
         _PropertyDescriptors.Add("OrganizationId", New Field_OrganizationId_Descriptor)
         _PropertyDescriptors.Add("OrganizationName", New Field_OrganizationName_Descriptor)
         _PropertyDescriptors.Add("OrganizationShortName", New Field_OrganizationShortName_Descriptor)
         _PropertyDescriptors.Add("OrganizationAddressLine1", New Field_OrganizationAddressLine1_Descriptor)
         _PropertyDescriptors.Add("OrganizationAddressLine2", New Field_OrganizationAddressLine2_Descriptor)
         _PropertyDescriptors.Add("OrganizationAddressCity", New Field_OrganizationAddressCity_Descriptor)
         _PropertyDescriptors.Add("OrganizationAddressState", New Field_OrganizationAddressState_Descriptor)
         _PropertyDescriptors.Add("OrganizationAddressCountry", New Field_OrganizationAddressCountry_Descriptor)
         _PropertyDescriptors.Add("OrganizationAddressZip", New Field_OrganizationAddressZip_Descriptor)
         _PropertyDescriptors.Add("OrganizationWebsite", New Field_OrganizationWebsite_Descriptor)
         _PropertyDescriptors.Add("OrganizationEmail", New Field_OrganizationEmail_Descriptor)
         _PropertyDescriptors.Add("OrganizationContactName", New Field_OrganizationContactName_Descriptor)
         _PropertyDescriptors.Add("OrganizationTelephone", New Field_OrganizationTelephone_Descriptor)
         _PropertyDescriptors.Add("OrganizationCellPhone", New Field_OrganizationCellPhone_Descriptor)
         _PropertyDescriptors.Add("OrganizationFax", New Field_OrganizationFax_Descriptor)
         _PropertyDescriptors.Add("OrganizationStatus", New Field_OrganizationStatus_Descriptor)

         ' CInt of CUSTOM_FIELD gives 16, the exact number of names added, and the order matches
         ' the enum and AllFieldNames.
         _AllFieldsList = New System.Collections.Generic.List(Of String)(CInt(OrganizationBOFieldNames.CUSTOM_FIELD))
         _AllFieldsList.Add("OrganizationId")
         _AllFieldsList.Add("OrganizationName")
         _AllFieldsList.Add("OrganizationShortName")
         _AllFieldsList.Add("OrganizationAddressLine1")
         _AllFieldsList.Add("OrganizationAddressLine2")
         _AllFieldsList.Add("OrganizationAddressCity")
         _AllFieldsList.Add("OrganizationAddressState")
         _AllFieldsList.Add("OrganizationAddressCountry")
         _AllFieldsList.Add("OrganizationAddressZip")
         _AllFieldsList.Add("OrganizationWebsite")
         _AllFieldsList.Add("OrganizationEmail")
         _AllFieldsList.Add("OrganizationContactName")
         _AllFieldsList.Add("OrganizationTelephone")
         _AllFieldsList.Add("OrganizationCellPhone")
         _AllFieldsList.Add("OrganizationFax")
         _AllFieldsList.Add("OrganizationStatus")

         ' Each DbType here pairs with the SqlDbType in _FieldNativeDbTypes below, for example
         ' AnsiString with VarChar, AnsiStringFixedLength with Char for the zip code, Byte with
         ' TinyInt and Boolean with Bit.
         _FieldDbTypes = New System.Collections.Generic.Dictionary(Of String, DbType)(CInt(OrganizationBOFieldNames.CUSTOM_FIELD))
         _FieldDbTypes.Add("OrganizationId", DbType.Byte)
         _FieldDbTypes.Add("OrganizationName", DbType.AnsiString)
         _FieldDbTypes.Add("OrganizationShortName", DbType.AnsiString)
         _FieldDbTypes.Add("OrganizationAddressLine1", DbType.AnsiString)
         _FieldDbTypes.Add("OrganizationAddressLine2", DbType.AnsiString)
         _FieldDbTypes.Add("OrganizationAddressCity", DbType.AnsiString)
         _FieldDbTypes.Add("OrganizationAddressState", DbType.AnsiString)
         _FieldDbTypes.Add("OrganizationAddressCountry", DbType.AnsiString)
         _FieldDbTypes.Add("OrganizationAddressZip", DbType.AnsiStringFixedLength)
         _FieldDbTypes.Add("OrganizationWebsite", DbType.AnsiString)
         _FieldDbTypes.Add("OrganizationEmail", DbType.AnsiString)
         _FieldDbTypes.Add("OrganizationContactName", DbType.AnsiString)
         _FieldDbTypes.Add("OrganizationTelephone", DbType.AnsiString)
         _FieldDbTypes.Add("OrganizationCellPhone", DbType.AnsiString)
         _FieldDbTypes.Add("OrganizationFax", DbType.AnsiString)
         _FieldDbTypes.Add("OrganizationStatus", DbType.Boolean)

         ' Capacity CUSTOM_FIELD + 1 = 17: the sixteen fields plus CUSTOM_FIELD itself.
         _FieldEnums = New BusinessLayerFieldEnumDictionary(CInt(OrganizationBOFieldNames.CUSTOM_FIELD) + 1)
         _FieldEnums.Add("OrganizationId", OrganizationBOFieldNames.OrganizationId)
         _FieldEnums.Add("OrganizationName", OrganizationBOFieldNames.OrganizationName)
         _FieldEnums.Add("OrganizationShortName", OrganizationBOFieldNames.OrganizationShortName)
         _FieldEnums.Add("OrganizationAddressLine1", OrganizationBOFieldNames.OrganizationAddressLine1)
         _FieldEnums.Add("OrganizationAddressLine2", OrganizationBOFieldNames.OrganizationAddressLine2)
         _FieldEnums.Add("OrganizationAddressCity", OrganizationBOFieldNames.OrganizationAddressCity)
         _FieldEnums.Add("OrganizationAddressState", OrganizationBOFieldNames.OrganizationAddressState)
         _FieldEnums.Add("OrganizationAddressCountry", OrganizationBOFieldNames.OrganizationAddressCountry)
         _FieldEnums.Add("OrganizationAddressZip", OrganizationBOFieldNames.OrganizationAddressZip)
         _FieldEnums.Add("OrganizationWebsite", OrganizationBOFieldNames.OrganizationWebsite)
         _FieldEnums.Add("OrganizationEmail", OrganizationBOFieldNames.OrganizationEmail)
         _FieldEnums.Add("OrganizationContactName", OrganizationBOFieldNames.OrganizationContactName)
         _FieldEnums.Add("OrganizationTelephone", OrganizationBOFieldNames.OrganizationTelephone)
         _FieldEnums.Add("OrganizationCellPhone", OrganizationBOFieldNames.OrganizationCellPhone)
         _FieldEnums.Add("OrganizationFax", OrganizationBOFieldNames.OrganizationFax)
         _FieldEnums.Add("OrganizationStatus", OrganizationBOFieldNames.OrganizationStatus)
         ' Registers CUSTOM_FIELD by name, so looking up that string resolves to the enum member
         ' as well.
         _FieldEnums.Add("CUSTOM_FIELD", OrganizationBOFieldNames.CUSTOM_FIELD)

         ' Lengths mirror the column sizes: 100 for the name, 5 for the fixed-length zip, 1 for
         ' TinyInt and Bit, and 50 elsewhere.
         _FieldLengths = New System.Collections.Generic.Dictionary(Of String, Integer)(CInt(OrganizationBOFieldNames.CUSTOM_FIELD))
         _FieldLengths.Add("OrganizationId", 1)
         _FieldLengths.Add("OrganizationName", 100)
         _FieldLengths.Add("OrganizationShortName", 50)
         _FieldLengths.Add("OrganizationAddressLine1", 50)
         _FieldLengths.Add("OrganizationAddressLine2", 50)
         _FieldLengths.Add("OrganizationAddressCity", 50)
         _FieldLengths.Add("OrganizationAddressState", 50)
         _FieldLengths.Add("OrganizationAddressCountry", 50)
         _FieldLengths.Add("OrganizationAddressZip", 5)
         _FieldLengths.Add("OrganizationWebsite", 50)
         _FieldLengths.Add("OrganizationEmail", 50)
         _FieldLengths.Add("OrganizationContactName", 50)
         _FieldLengths.Add("OrganizationTelephone", 50)
         _FieldLengths.Add("OrganizationCellPhone", 50)
         _FieldLengths.Add("OrganizationFax", 50)
         _FieldLengths.Add("OrganizationStatus", 1)

         ' CInt turns each SqlDbType into the Integer this dictionary's value type requires.
         _FieldNativeDbTypes = New System.Collections.Generic.Dictionary(Of String, Integer)(CInt(OrganizationBOFieldNames.CUSTOM_FIELD))
         _FieldNativeDbTypes.Add("OrganizationId", CInt(SqlDbType.TinyInt))
         _FieldNativeDbTypes.Add("OrganizationName", CInt(SqlDbType.VarChar))
         _FieldNativeDbTypes.Add("OrganizationShortName", CInt(SqlDbType.VarChar))
         _FieldNativeDbTypes.Add("OrganizationAddressLine1", CInt(SqlDbType.VarChar))
         _FieldNativeDbTypes.Add("OrganizationAddressLine2", CInt(SqlDbType.VarChar))
         _FieldNativeDbTypes.Add("OrganizationAddressCity", CInt(SqlDbType.VarChar))
         _FieldNativeDbTypes.Add("OrganizationAddressState", CInt(SqlDbType.VarChar))
         _FieldNativeDbTypes.Add("OrganizationAddressCountry", CInt(SqlDbType.VarChar))
         _FieldNativeDbTypes.Add("OrganizationAddressZip", CInt(SqlDbType.Char))
         _FieldNativeDbTypes.Add("OrganizationWebsite", CInt(SqlDbType.VarChar))
         _FieldNativeDbTypes.Add("OrganizationEmail", CInt(SqlDbType.VarChar))
         _FieldNativeDbTypes.Add("OrganizationContactName", CInt(SqlDbType.VarChar))
         _FieldNativeDbTypes.Add("OrganizationTelephone", CInt(SqlDbType.VarChar))
         _FieldNativeDbTypes.Add("OrganizationCellPhone", CInt(SqlDbType.VarChar))
         _FieldNativeDbTypes.Add("OrganizationFax", CInt(SqlDbType.VarChar))
         _FieldNativeDbTypes.Add("OrganizationStatus", CInt(SqlDbType.Bit))

         ' Created with room for all sixteen fields but given no entries.
         _FieldPermissionKeys = New System.Collections.Generic.Dictionary(Of String, String)(CInt(OrganizationBOFieldNames.CUSTOM_FIELD))
     End Sub

#End Region

#Region " Constructors "

     ''' <summary>
     ''' Deserialization constructor for this Serializable type: it passes info and context to the
     ''' base and then runs the same InitializeComponent and AddHandlers steps as the public
     ''' constructors, so a deserialized object also has both handlers attached.
     ''' </summary>
     Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
         MyBase.New(info, context)

         'This call is required by the Component Designer.
         InitializeComponent()
         'Add any initialization after the InitializeComponent() call.
         AddHandlers()
     End Sub
#End Region

#Region " Private Methods "
     ''' <summary>
     ''' Each constructor calls this exactly once, so one instance subscribes each handler once;
     ''' calling it again would add a second subscription, and the handler would then run twice for
     ''' every raise.
     ''' </summary>
     Private Sub AddHandlers()
         'Add an event handler for OrganizationBOCheckRulesOnCurrentRow.
         AddHandler Me.CheckRulesOnCurrentRow, AddressOf OrganizationBO_CheckRulesOnCurrentRow
         'Add an event handler for OrganizationBOSetDefaultValues.
         AddHandler Me.SetDefaultValues, AddressOf OrganizationBO_SetDefaultValues
     End Sub

     ''' <summary>
     ''' Runs when the base raises CheckRulesOnCurrentRow; it records no broken rules, and a rule
     ''' for the current row would go here through AddBrokenRule or AddBrokenRuleByKey with an
     ''' OrganizationBOFieldNames value.
     ''' </summary>
     Private Sub OrganizationBO_CheckRulesOnCurrentRow(ByVal e As CheckRulesEventArgs)
         'Place any object-level business rules here so that they are applied when the
         ' OnCheckRulesOnCurrentRow method is called on the business object.
     End Sub

     ''' <summary>
     ''' Handler for SetDefaultValues; it assigns nothing, so a new row keeps whatever values it
     ''' already has when the event is raised.
     ''' </summary>
     Private Sub OrganizationBO_SetDefaultValues()
     End Sub

#End Region

End Class
