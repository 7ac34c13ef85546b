Imports System.IO
Imports System.Windows.Forms
Imports MicroFour.StrataFrame.Application
Imports Xunit

Public Class StartTests

   ''' <summary>
   ''' The built program, started in an empty folder under the test's display, writes its settings
   ''' file with the SalaryCS entry and keeps running until it is ended.
   ''' </summary>
   <Fact>
   Public Sub Start_InAnEmptyFolder_WritesTheSettingsFileAndKeepsRunning()
      Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
      Directory.CreateDirectory(folder)
      Dim settingsFile As String = Path.Combine(folder, "SampleLinkManager.ini")
      Dim start As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SampleLinkManager.exe") & """") With {
         .WorkingDirectory = folder, .UseShellExecute = False}

      Using program As Process = Process.Start(start)
         Try
            Dim waited As Stopwatch = Stopwatch.StartNew()
            While Not File.Exists(settingsFile) AndAlso Not program.HasExited AndAlso waited.Elapsed.TotalSeconds < 30
               Threading.Thread.Sleep(100)
            End While
            Threading.Thread.Sleep(2000)

            Assert.False(program.HasExited)
            Assert.Equal("SalaryCS=Data Source=" & Path.Combine(folder, "SalaryCS.db"), File.ReadAllText(settingsFile).Trim())
         Finally
            If Not program.HasExited Then program.Kill()
         End Try
      End Using
   End Sub

   ''' <summary>
   ''' Started with AppMain's InitApplication and no Group table: "Fill All Groups" fails on the UI
   ''' thread, and the failure is shown in a message box, not as an empty grid.
   ''' </summary>
   <Fact>
   Public Sub AFailedFillOnTheUIThread_IsShownInAMessageBox()
      Dim database As New TestDatabase()
      database.Execute("DROP TABLE [Group]")
      Dim initialize As StrataFrameApplication.InitializingApplicationEventHandler = CType([Delegate].CreateDelegate( _
         GetType(StrataFrameApplication.InitializingApplicationEventHandler), GetType(AppMain), "InitApplication"), _
         StrataFrameApplication.InitializingApplicationEventHandler)
      Dim shown As New List(Of String)
      Dim click As New Timer() With {.Interval = 100}
      Dim watch As New Timer() With {.Interval = 100}
      AddHandler click.Tick, Sub()
                                click.Stop()
                                watch.Start()
                                Dim main As Form1 = Application.OpenForms.OfType(Of Form1)().Single()
                                ' As the message loop hands on an exception from a click.
                                Try
                                   main.Button1.PerformClick()
                                Catch ex As Exception
                                   Application.OnThreadException(ex)
                                End Try
                                main.Close()
                             End Sub
      AddHandler watch.Tick, Sub()
                                For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) Not TypeOf f Is Form1).ToList()
                                   shown.Add(box.Text)
                                   box.Close()
                                Next
                             End Sub

      AddHandler StrataFrameApplication.InitializingApplication, initialize
      click.Start()
      Try
         StrataFrameApplication.RunApplication()
      Finally
         watch.Stop()
         RemoveHandler StrataFrameApplication.InitializingApplication, initialize
      End Try
      Assert.Equal(New String() {"Unhandled exception"}, shown)
   End Sub

End Class
