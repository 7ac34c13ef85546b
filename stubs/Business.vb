' Stand-in for the framework's business-layer helper types: the binding source that shows a business
' object's rows in a grid through the object's own property descriptors, and the plain types that
' the business objects and Form1 declare, pass on or hold.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports MicroFour.StrataFrame.Security

Namespace Business

   ''' <summary>
   ''' Binds to the business object's rows; each column reads and writes its own row through the
   ''' business object's typed properties.
   ''' </summary>
   Public Class BusinessBindingSource
      Inherits BindingSource

      Private _BusinessObject As BusinessLayer
      Private ReadOnly _Rows As New BindingList(Of DataRow)

      Public Sub New(ByVal container As IContainer)
         MyBase.New(container)
         ' The rows are the business object's: a grid may edit them, not remove them.
         _Rows.AllowRemove = False
         DataSource = _Rows
      End Sub

      Public Property ParentForm As Form

      Public Property BusinessObject() As BusinessLayer
         Get
            Return _BusinessObject
         End Get
         Set(ByVal value As BusinessLayer)
            _BusinessObject = value
            AddHandler value.CurrentDataTableRefilled, AddressOf ShowRows
            ShowRows()
         End Set
      End Property

      ''' <summary>
      ''' Shows the business object's rows at once, with one reset of the bound controls.
      ''' </summary>
      Private Sub ShowRows()
         _Rows.RaiseListChangedEvents = False
         _Rows.Clear()
         For Each row As DataRow In _BusinessObject.CurrentDataTable.Rows
            _Rows.Add(row)
         Next
         _Rows.RaiseListChangedEvents = True
         _Rows.ResetBindings()
      End Sub

      Public Overrides Function GetItemProperties(ByVal listAccessors() As PropertyDescriptor) As PropertyDescriptorCollection
         If _BusinessObject Is Nothing Then Return MyBase.GetItemProperties(listAccessors)
         Dim columns As New List(Of PropertyDescriptor)
         For Each field As FieldPropertyDescriptor In _BusinessObject.FieldDescriptors.Values
            columns.Add(New RowPropertyDescriptor(_BusinessObject, field))
         Next
         Return New PropertyDescriptorCollection(columns.ToArray())
      End Function

      ''' <summary>
      ''' Makes the bound row the business object's current row, then hands on to its descriptor.
      ''' </summary>
      Private Class RowPropertyDescriptor
         Inherits FieldPropertyDescriptor

         Private ReadOnly _BusinessObject As BusinessLayer
         Private ReadOnly _Field As FieldPropertyDescriptor

         Public Sub New(ByVal BusinessObject As BusinessLayer, ByVal Field As FieldPropertyDescriptor)
            MyBase.New(Field.Name)
            _BusinessObject = BusinessObject
            _Field = Field
         End Sub

         Public Overrides Function GetValue(ByVal component As Object) As Object
            _BusinessObject.CurrentRow = CType(component, DataRow)
            Return _Field.GetValue(_BusinessObject)
         End Function

         Public Overrides Sub SetValue(ByVal component As Object, ByVal value As Object)
            _BusinessObject.CurrentRow = CType(component, DataRow)
            _Field.SetValue(_BusinessObject, value)
         End Sub

         Public Overrides ReadOnly Property ComponentType() As Type
            Get
               Return GetType(DataRow)
            End Get
         End Property

         Public Overrides ReadOnly Property PropertyType() As Type
            Get
               Return _Field.PropertyType
            End Get
         End Property
      End Class

   End Class

   ''' <summary>
   ''' A business object's property descriptor for one field; each business object supplies
   ''' GetValue, SetValue, PropertyType and ComponentType.
   ''' </summary>
   Public MustInherit Class FieldPropertyDescriptor
      Inherits PropertyDescriptor

      Protected Sub New(ByVal FieldName As String)
         MyBase.New(FieldName, Nothing)
      End Sub

      Public Overrides ReadOnly Property IsReadOnly() As Boolean
         Get
            Return False
         End Get
      End Property

      Public Overrides Function CanResetValue(ByVal component As Object) As Boolean
         Return False
      End Function

      Public Overrides Sub ResetValue(ByVal component As Object)
      End Sub

      Public Overrides Function ShouldSerializeValue(ByVal component As Object) As Boolean
         Return False
      End Function
   End Class

   Public Class PropertyDescriptorDictionary
      Inherits Dictionary(Of String, FieldPropertyDescriptor)

      Public Sub New(ByVal capacity As Integer)
         MyBase.New(capacity)
      End Sub
   End Class

   Public Class BusinessLayerFieldEnumDictionary
      Inherits Dictionary(Of String, System.Enum)

      Public Sub New(ByVal capacity As Integer)
         MyBase.New(capacity)
      End Sub
   End Class

   ''' <summary>
   ''' Holds the two tables and the link table that Form1's designer joins; nothing reads them.
   ''' </summary>
   Public Class BusinessLayerLinkManager
      Inherits Component

      Public Sub New(ByVal container As IContainer)
         container.Add(Me)
      End Sub

      Public Property Table1 As BusinessLayer
      Public Property Table2 As BusinessLayer
      Public Property TableLink As BusinessLayer
      Public Property PrimaryKeyOnTable1 As String()
      Public Property PrimaryKeyOnTable2 As String()
      Public Property ForeignKeyToTable1 As String()
      Public Property ForeignKeyToTable2 As String()
   End Class

   Public Class RequiredFieldsCollection
   End Class

   Public Interface IBusinessParentRelationship
   End Interface

   Public Class CheckRulesEventArgs
      Inherits EventArgs
   End Class

   Public MustInherit Class CheckFieldSecurityEventArgsBase
      Inherits EventArgs
   End Class

   Public Class CheckFieldSecurityEventArgs(Of T)
      Inherits CheckFieldSecurityEventArgsBase

      Public Sub New(ByVal Field As System.Enum, ByVal CustomField As String, ByVal PermissionKey As String, ByVal Perm As PermissionInfo)
      End Sub
   End Class

End Namespace
