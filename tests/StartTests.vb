Imports System.IO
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

End Class
