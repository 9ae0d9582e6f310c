''' <summary>File and Help menu entries that need no controller.</summary>
<TestFixture>
Public Class MenuTests
    Inherits ProgramTest

    ''' <summary>
    ''' The saved file goes to the temporary folder. Defaults is the settings file beside the tests,
    ''' which the saved file must match line for line.
    ''' </summary>
    Private ReadOnly Saved As String = IO.Path.Combine(IO.Path.GetTempPath(), "IXMETRA test.sdf")
    Private ReadOnly Defaults As String = IO.Path.Combine(TestContext.CurrentContext.TestDirectory, "inifile.sdf")

    <SetUp>
    Public Sub RemoveSavedFile()
        ' A save leaves the file read-only, as SaveThenLoadGivesTheSameValues waits for, so the
        ' attribute is reset before the delete.
        If IO.File.Exists(Saved) Then
            IO.File.SetAttributes(Saved, IO.FileAttributes.Normal)
            IO.File.Delete(Saved)
        End If
    End Sub

    <Test>
    Public Sub SaveThenLoadGivesTheSameValues()
        ' The second save to the same path is answered Yes, No and OK in turn. Setting 77 between
        ' the saves changes only the program's copy.
        PlayOffline(Sub() Forms.MainDisp.Menu_Save.PerformClick(),
                    ChooseFile(Saved),
                    Function() IO.File.Exists(Saved) AndAlso IO.File.GetAttributes(Saved).HasFlag(IO.FileAttributes.ReadOnly),
                    Sub() setdata(Com_0001) = 77,
                    Sub() Forms.MainDisp.Menu_Save.PerformClick(),
                    ChooseFile(Saved),
                    Answer(DialogResult.Yes),
                    Answer(DialogResult.No),
                    Answer(DialogResult.OK),
                    Sub() Forms.MainDisp.Menu_Load.PerformClick(),
                    ChooseFile(Saved),
                    Function() Forms.MainDisp.Lbls(1).Text = "0.00",
                    Sub()
                        ' Skip(1) drops the first of the three texts answered after the second
                        ' save. The file still equals the defaults and row 1 loads back as "0.00",
                        ' so the 77 never reached the file.
                        Assert.AreEqual({Texts.msg050, Texts.msg051}, Shown.Skip(1))
                        Assert.AreEqual(IO.File.ReadAllLines(Defaults), IO.File.ReadAllLines(Saved))
                    End Sub)
    End Sub

    <Test>
    Public Sub DownloadIsRefusedBeforeAnyDataIsRead()
        ' Download is tried both before and after the defaults are loaded, then Upload is tried
        ' offline. Each answered box adds its text, giving msg070, msg069 and msg053 in that
        ' order. The second download runs only once the program has set Data_Clicklflg after the
        ' load.
        PlayOffline(Sub() Forms.MainDisp.Menu_Down.PerformClick(),
                    Answer(DialogResult.OK),
                    Sub() Forms.MainDisp.Menu_Load.PerformClick(),
                    ChooseFile(Defaults),
                    Function() Data_Clicklflg,
                    Sub() Forms.MainDisp.Menu_Down.PerformClick(),
                    Answer(DialogResult.OK),
                    Sub() Forms.MainDisp.Menu_Upload.PerformClick(),
                    Answer(DialogResult.OK),
                    Sub() Assert.AreEqual({Texts.msg070, Texts.msg069, Texts.msg053}, Shown))
    End Sub

    <Test>
    Public Sub PrintPutsTheWindowOnALandscapePage()
        Dim output As String = IO.Path.Combine(IO.Path.GetTempPath(), "IXMETRA print.ps")
        ' File.Delete does nothing when the file is absent. Deleting first means output from an
        ' earlier run cannot satisfy the later wait for a non-empty file.
        IO.File.Delete(output)
        PlayOffline(Sub()
                        ' Printing goes to the named file instead of a printer. A later step
                        ' closes the dialog that opens with OK, and the run waits until the file
                        ' has content.
                        Forms.MainDisp.PrintForm1.PrintAction = Drawing.Printing.PrintAction.PrintToFile
                        Forms.MainDisp.PrintForm1.PrintFileName = output
                        Forms.MainDisp.Menu_Print.PerformClick()
                    End Sub,
                    Function() OpenForms().Any(Function(f) f.GetType().Name = "DialogForm"),
                    Sub() OpenForms().First(Function(f) f.GetType().Name = "DialogForm").DialogResult = DialogResult.OK,
                    Function() IO.File.Exists(output) AndAlso New IO.FileInfo(output).Length > 0,
                    Sub() Assert.IsTrue(Forms.MainDisp.PrintForm1.PrinterSettings.DefaultPageSettings.Landscape))
    End Sub

    <Test>
    Public Sub HelpOpensTheFileOfTheUserInterfaceLanguage()
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentUICulture
        Try
            ' The first Help press runs under the thread's own culture and must give the _E file.
            ' The culture is then set to ja-JP on the same thread the program runs on, and the
            ' next press must give the _J file.
            PlayOffline(Sub() Forms.MainDisp.Menu_Help2.PerformClick(),
                        Sub() StringAssert.EndsWith("\ALTALIX-SE001M_E.chm", HelpPath),
                        Sub() Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("ja-JP"),
                        Sub() Forms.MainDisp.Menu_Help2.PerformClick(),
                        Sub()
                            StringAssert.EndsWith("\ALTALIX-SE001M_J.chm", HelpPath)
                            ' HelpPath is built with backslashes, so they are turned into slashes
                            ' for the existence check where "/" is the separator.
                            Assert.IsTrue(IO.File.Exists(HelpPath.Replace("\", "/")))
                        End Sub)
        Finally
            ' The culture is restored in Finally, so later tests run under the old culture even
            ' when a step fails.
            Threading.Thread.CurrentThread.CurrentUICulture = culture
        End Try
    End Sub

    <Test>
    Public Sub VersionShowsTheProgramsVersion()
        PlayOffline(Sub() Forms.MainDisp.Menu_Version.PerformClick(),
                    Function() IsOpen(Of SubDisp_About)(),
                    Sub()
                        ' Label6 must show the version of the assembly that holds Hedar.
                        Assert.AreEqual(GetType(Hedar).Assembly.GetName().Version.ToString(), Forms.SubDisp_About.Label6.Text)
                        Forms.SubDisp_About.BtnOK.PerformClick()
                    End Sub,
                    Function() Not IsOpen(Of SubDisp_About)())
    End Sub

    <Test>
    Public Sub ExitAnsweredNoKeepsTheProgramRunning()
        ' Answering No to msg001 must leave MainDisp up. Pause(500) gives any closing half a
        ' second to happen before the check.
        PlayOffline(Sub() Forms.MainDisp.Menu_Exit.PerformClick(),
                    Answer(DialogResult.No),
                    Pause(500),
                    Sub()
                        Assert.AreEqual({Texts.msg001}, Shown)
                        Assert.IsTrue(Forms.MainDisp.Visible)
                    End Sub)
    End Sub
End Class
