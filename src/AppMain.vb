Imports System.Windows.Forms
Imports MicroFour
Imports MicroFour.StrataFrame.Application

Public NotInheritable Class AppMain

#Region "Main"
   ''' <summary>
   ''' Windows Forms requires the UI thread to run in a single-threaded apartment; without it,
   ''' dialogs and clipboard calls can fail.
   ''' </summary>
   <STAThread()> _
   Public Shared Sub Main()

      'Standard Windows Forms Applications Call This:
      Application.EnableVisualStyles()

      'Custom StrataFrame Initialization
      AddHandler StrataFrame.Application.StrataFrameApplication.ShowGateway, AddressOf ShowGateway
      ' Every handler is attached before RunApplication, because RunApplication raises these
      ' events during startup and a handler attached afterwards would miss them.
      AddHandler StrataFrame.Application.StrataFrameApplication.InitializingApplication, AddressOf InitApplication
      AddHandler StrataFrame.Application.StrataFrameApplication.SetDataSources, AddressOf SetDataSources
      AddHandler StrataFrame.Application.StrataFrameApplication.UnhandledExceptionFound, AddressOf UnhandledExceptionFound
      AddHandler StrataFrame.Application.StrataFrameApplication.ShowLoginAndInitializeForm, AddressOf ShowLoginAndInitMainForm


      'StrataFrame should be initialized after the above code is set
      StrataFrame.Application.StrataFrameApplication.RunApplication()

      End

   End Sub
#End Region


   ''' <summary>
   ''' The "SalaryCS" key registered below must match the key GroupBO.Database returns.
   ''' </summary>
   Private Shared Sub SetDataSources()
      ' The same key string is passed to GetActiveLanguage in InitApplication, so change both
      ' together.
      MicroFour.StrataFrame.Data.ConnectionManager.ApplicationKey = "SampleLinkManager"
      MicroFour.StrataFrame.Data.ConnectionManager.ApplicationDefaultTitle = "SampleLinkManager Connection"
      MicroFour.StrataFrame.Data.ConnectionManager.ApplicationDefaultDescription = _
                   "This application connection is used by SampleLinkManager"

      'All required data sources should be added here. And a required "Code" that outlines 
      'the connection string information and database type for the data source (which is
      'initially retrieved using the connection configuration dialogs prior to connecting)
      StrataFrame.Data.ConnectionManager.AddRequiredDataSourceItem(String.Empty, "SQL Connection", _
                   MicroFour.StrataFrame.Data.DataSourceTypeOptions.SqlServer, "SalaryCS", _
                   "This connection is used by WindowsApplication1.")

      'All required connections have been added. Now connect to the ini file and determine
      'settings for first time configuration or retrieve the existing connection information
      'stored within it
      StrataFrame.Data.ConnectionManager.SetConnections()

   End Sub


#Region "Handlers"
   Private Shared Sub ShowGateway(ByVal e As MicroFour.StrataFrame.Application.ShowGatewayEventArgs)
      ' False means the gateway is not shown again once the main form closes.
      e.ShowGatewayAfterMainFormClose = False
   End Sub


   Private Shared Sub ShowLoginAndInitMainForm(ByVal e As MicroFour.StrataFrame.Application.ShowLoginAndInitFormEventArgs)

   End Sub

   Private Shared Sub InitApplication(ByVal e As MicroFour.StrataFrame.Application.InitializingApplicationEventArgs)

      'Setup valid forms so that they can be used with the Menu Driven System properly
      e.Forms.Add(GetType(Form1))

      'localization settings can bet set here
      StrataFrame.UI.Localization.MessageKeyType = StrataFrame.Messaging.MessageKeyDataType.NumericKey
      StrataFrame.UI.Localization.MessageLocaleID = StrataFrame.UI.Localization.GetActiveLanguage("SampleLinkManager")

   End Sub

   Private Shared Sub UnhandledExceptionFound(ByVal e As MicroFour.StrataFrame.Application.UnhandledExceptionFoundEventArgs)

   End Sub

#End Region

End Class
