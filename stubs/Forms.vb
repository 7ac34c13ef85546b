' Stand-in for the framework's themed Windows Forms controls: plain WinForms controls that hold what
' Form1's designer sets.
Namespace UI.Windows.Forms

   Public Class StandardForm
      Inherits System.Windows.Forms.Form

      Public Property PrimaryBusinessObject As Business.BusinessLayer
   End Class

   ''' <summary>
   ''' A group box whose Title is the caption it shows.
   ''' </summary>
   Public Class ThemedGroupBox
      Inherits System.Windows.Forms.GroupBox

      Public Property ParentContainer As System.Windows.Forms.ContainerControl

      Public Property Title() As String
         Get
            Return Text
         End Get
         Set(ByVal value As String)
            Text = value
         End Set
      End Property
   End Class

   Public Class Button
      Inherits System.Windows.Forms.Button

      Public Property ParentContainer As System.Windows.Forms.ContainerControl
   End Class

   <AttributeUsage(AttributeTargets.Property)> _
   Public Class BusinessFieldDisplayInEditorAttribute
      Inherits Attribute
   End Class

End Namespace
