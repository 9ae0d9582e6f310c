''' <summary>
''' The program run as its own process, started with a settings file as Windows passes it
''' ("program path" "file path": Mono quotes each path that holds a space), and used with the mouse
''' and keyboard through xdotool.
''' </summary>
<TestFixture>
Public Class ProcessTests
    Inherits ProgramTest

    <Test>
    Public Sub StartWithASettingsFileShowsItsValuesOffline()
        Driver.Reset()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "IXMETRA app " & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(IO.Path.Combine(folder, "Setdata"))
        For Each file As String In IO.Directory.GetFiles(TestContext.CurrentContext.TestDirectory)
            IO.File.Copy(file, IO.Path.Combine(folder, IO.Path.GetFileName(file)))
        Next
        Dim values As String() = IO.File.ReadAllLines(IO.Path.Combine(folder, "inifile.sdf"))
        values(0) = "123"
        IO.File.WriteAllLines(IO.Path.Combine(folder, "Setdata", "Start file.sdf"), values)
        Dim program As Process = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(folder, "IXMETRA.exe") & """ ""Setdata/Start file.sdf""") With {.UseShellExecute = False, .WorkingDirectory = folder})
        Try
            ' The main window, once the splash of the same title has gone.
            Dim geometry As String = ""
            For wait As Integer = 1 To 60
                If geometry.Contains("WIDTH=784") Then Exit For
                Threading.Thread.Sleep(500)
                Dim window As String = Xdotool("search --onlyvisible --pid " & program.Id & " --name ^IXMETRA$").Split(ControlChars.Lf)(0)
                If window <> "" Then geometry = Xdotool("getwindowgeometry --shell " & window)
            Next
            Dim x As Integer = CInt(geometry.Split(ControlChars.Lf).First(Function(l) l.StartsWith("X=")).Substring(2))
            Dim y As Integer = CInt(geometry.Split(ControlChars.Lf).First(Function(l) l.StartsWith("Y=")).Substring(2))
            ' File, then Save, then the name in the save dialog.
            Xdotool("mousemove " & (x + 29) & " " & (y + 13) & " click 1")
            Threading.Thread.Sleep(700)
            Xdotool("mousemove " & (x + 65) & " " & (y + 88) & " click 1")
            Threading.Thread.Sleep(1500)
            Xdotool("type Saved")
            Xdotool("key Return")
            Dim saved As String = IO.Path.Combine(folder, "Setdata", "Saved.sdf")
            For wait As Integer = 1 To 20
                If IO.File.Exists(saved) Then Exit For
                Threading.Thread.Sleep(250)
            Next
            Assert.AreEqual(values, IO.File.ReadAllLines(saved))
        Finally
            program.Kill()
            program.WaitForExit()
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    Private Function Xdotool(ByVal arguments As String) As String
        Dim run As Process = Process.Start(New ProcessStartInfo("xdotool", arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Xdotool = run.StandardOutput.ReadToEnd().Trim()
        run.WaitForExit()
    End Function
End Class
