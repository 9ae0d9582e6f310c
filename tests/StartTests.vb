''' <summary>Hedar.Main: the start with and without the controller.</summary>
<TestFixture>
Public Class StartTests
    <Test>
    Public Sub StartReadsTheControllerAndShowsTheMainScreen()
        Dim controller As Process = StartController()
        Try
            PlayProgram(Function() IsOpen(Of MainDisp)() AndAlso CommState = DOCONF,
                        Sub()
                            Assert.AreEqual("1.00", Forms.MainDisp.Lbls(1).Text)
                            Assert.AreEqual("25", Forms.MainDisp.LblCH1PV.Text)
                            Assert.AreEqual("45.2", Forms.MainDisp.LblMV.Text)
                            Assert.AreEqual("COM1", Forms.MainDisp.Lbl_Com1.Text)
                        End Sub)
        Finally
            StopController(controller)
        End Try
    End Sub

    <Test>
    Public Sub WithoutControllerThePortDialogLeadsToTheOfflineScreen()
        PlayProgram(Function() IsOpen(Of SubDisp_Com)(),
                    Sub() Forms.SubDisp_Com.Button2.PerformClick(),
                    Answer(DialogResult.OK),
                    Function() IsOpen(Of MainDisp)() AndAlso CommState = DOCONF,
                    Sub()
                        Assert.AreEqual(Texts.msg011, Shown.Single())
                        Assert.AreEqual("0.00", Forms.MainDisp.Lbls(1).Text)
                        Assert.AreEqual("2.0", Forms.MainDisp.Lbls(10).Text)
                        Assert.AreEqual(Texts.msg021, Forms.MainDisp.Lbl_ONLINE.Text)
                    End Sub)
    End Sub
End Class
