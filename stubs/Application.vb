' Stand-in for the framework's application start-up: raises the start-up events in turn, then runs
' the first registered form as the main window. An exception on the UI thread raises
' UnhandledExceptionFound, then its message is shown.
Imports System.Windows.Forms

Namespace Application

   Public NotInheritable Class StrataFrameApplication

      Public Shared Event InitializingApplication(ByVal e As InitializingApplicationEventArgs)
      Public Shared Event SetDataSources()
      Public Shared Event ShowGateway(ByVal e As ShowGatewayEventArgs)
      Public Shared Event ShowLoginAndInitializeForm(ByVal e As ShowLoginAndInitFormEventArgs)
      Public Shared Event UnhandledExceptionFound(ByVal e As UnhandledExceptionFoundEventArgs)

      Public Shared Sub RunApplication()
         Dim init As New InitializingApplicationEventArgs()
         RaiseEvent InitializingApplication(init)
         RaiseEvent SetDataSources()
         RaiseEvent ShowGateway(New ShowGatewayEventArgs())
         RaiseEvent ShowLoginAndInitializeForm(New ShowLoginAndInitFormEventArgs())

         AddHandler System.Windows.Forms.Application.ThreadException, _
            Sub(sender, e)
               RaiseEvent UnhandledExceptionFound(New UnhandledExceptionFoundEventArgs(e.Exception))
               MessageBox.Show(e.Exception.Message, "Unhandled exception", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Sub
         System.Windows.Forms.Application.Run(CType(Activator.CreateInstance(init.Forms(0)), Form))
      End Sub

   End Class

   Public Class InitializingApplicationEventArgs
      Inherits EventArgs

      Public ReadOnly Property Forms As New List(Of Type)
   End Class

   Public Class ShowGatewayEventArgs
      Inherits EventArgs

      Public Property ShowGatewayAfterMainFormClose As Boolean
   End Class

   Public Class ShowLoginAndInitFormEventArgs
      Inherits EventArgs
   End Class

   Public Class UnhandledExceptionFoundEventArgs
      Inherits EventArgs

      Public Sub New(ByVal ex As Exception)
         Exception = ex
      End Sub

      Public ReadOnly Property Exception As Exception
   End Class

End Namespace
