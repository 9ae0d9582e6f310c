''' <summary>Hedar.Main: the start with and without the controller.</summary>
<TestFixture>
Public Class StartTests
    Inherits ProgramTest

    <Test>
    Public Sub StartReadsTheControllerAndShowsTheMainScreen()
        ' Kept in the inherited field so that teardown stops the controller even when an assertion
        ' fails.
        Controller = StartController()
        ' The steps run in the listed order, and the checks wait until the main screen is open and
        ' CommState has reached DOCONF.
        PlayProgram(Function() IsOpen(Of Opening)(),
                    Sub() Forms.Opening.Close(),
                    Answer(DialogResult.No),
                    Function() IsOpen(Of MainDisp)() AndAlso CommState = DOCONF,
                    Sub()
                        ' Comparing whole arrays also fails if any message other than msg001 was
                        ' shown.
                        Assert.AreEqual({Texts.msg001}, Shown)
                        Assert.AreEqual("1.00", Forms.MainDisp.Lbls(1).Text)
                        Assert.AreEqual("25", Forms.MainDisp.LblCH1PV.Text)
                        Assert.AreEqual("45.2", Forms.MainDisp.LblMV.Text)
                        Assert.AreEqual("COM1", Forms.MainDisp.Lbl_Com1.Text)
                    End Sub)
    End Sub

    <Test>
    Public Sub WithoutControllerThePortDialogLeadsToTheOfflineScreen()
        ' Stored before the start, because each setup deletes the saved port settings.
        SaveSetting(REGNAME1, REGNAME2, "Port", "COM12")
        PlayOffline(Sub()
                        ' The saved COM12 must be read back as the bare port number.
                        Assert.AreEqual(12, PortNo)
                        Assert.AreEqual("0.00", Forms.MainDisp.Lbls(1).Text)
                        Assert.AreEqual("2.0", Forms.MainDisp.Lbls(10).Text)
                        Assert.AreEqual(Texts.msg021, Forms.MainDisp.Lbl_ONLINE.Text)
                    End Sub)
    End Sub
End Class
