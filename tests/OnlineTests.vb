''' <summary>Online work through Hedar's state loop, against the controller stand-in.</summary>
<TestFixture>
Public Class OnlineTests
    Inherits ProgramTest

    <Test>
    Public Sub OnlineScreenFollowsTheControllerUntilOffline()
        Controller = StartController()
        ' Writing 333 to 0080 shows "333" in CH1PV. Writing &H801 to 0082 turns CH1PV into "----",
        ' turns Lbl_UP1 red and shows row 16's button.
        PlayOnline(Sub() Assert.AreEqual(Texts.msg020, Forms.MainDisp.Lbl_ONLINE.Text),
                   Sub() WriteController("0080", 333),
                   Function() Forms.MainDisp.LblCH1PV.Text = "333",
                   Sub() WriteController("0082", &H801),
                   Function() Forms.MainDisp.LblCH1PV.Text = "----" AndAlso Forms.MainDisp.Lbl_UP1.BackColor = Color.Red,
                   Function() Forms.MainDisp.BtnSets(16).Visible,
                   Sub() Forms.MainDisp.Cmd_ONLINE.PerformClick(),
                   Sub() WriteController("0082", 0),
                   Pause(1500),
                   Sub()
                       ' Cmd_ONLINE was pressed a second time and 0082 then set back to 0. Yet 1.5
                       ' s later onlineflg is clear, the label shows msg021 and CH1PV is still
                       ' "----", so nothing was read after going offline.
                       Assert.IsFalse(onlineflg)
                       Assert.AreEqual(Texts.msg021, Forms.MainDisp.Lbl_ONLINE.Text)
                       Assert.AreEqual("----", Forms.MainDisp.LblCH1PV.Text)
                   End Sub)
    End Sub

    <Test>
    Public Sub EditIsWrittenToTheController()
        Controller = StartController()
        ' The keypad entry "2.50" is written out while online. The run waits for DOMONITOR and for
        ' "2.50" on row 1, then reads 250 from item 0001 over a line of its own.
        PlayOnline(Sub() Forms.MainDisp.BtnSets(1).PerformClick(),
                   Function() IsOpen(Of SettingDisp)(),
                   Sub()
                       Press(Forms.SettingDisp, "2.50")
                       Forms.SettingDisp.OK.PerformClick()
                   End Sub,
                   Function() CommState = DOMONITOR,
                   Function() Forms.MainDisp.Lbls(1).Text = "2.50",
                   Sub() Assert.AreEqual(250, ReadController("0001")))
    End Sub

    <Test>
    Public Sub RefusedEditShowsTheWarningAndTheOldValue()
        Controller = StartController("COM1", "0002")
        PlayOnline(Sub() Forms.MainDisp.BtnSets(2).PerformClick(),
                   Function() IsOpen(Of SettingDisp)(),
                   Sub()
                       Press(Forms.SettingDisp, "1.00")
                       Forms.SettingDisp.OK.PerformClick()
                   End Sub,
                   Function() Forms.MainDisp.GroupBox2.Visible,
                   Sub() Assert.AreEqual(Texts.msg077, Forms.MainDisp.Label5.Text),
                   Function() Forms.MainDisp.Lbls(2).Text = "-0.50",
                   Function() Not Forms.MainDisp.GroupBox2.Visible,
                   Sub() Assert.AreEqual(-50, ReadController("0002")))
    End Sub

    <Test>
    Public Sub LostControllerIsShownAndTheEditGoesBack()
        Controller = StartController()
        PlayOnline(Sub() StopTheController(),
                   Function() Forms.MainDisp.StatusLabel2.Text = Texts.msg008 AndAlso Forms.MainDisp.StatusLabel2.BackColor = Color.Red,
                   Sub() Forms.MainDisp.BtnSets(1).PerformClick(),
                   Function() IsOpen(Of SettingDisp)(),
                   Sub()
                       Press(Forms.SettingDisp, "3.00")
                       Forms.SettingDisp.OK.PerformClick()
                   End Sub,
                   Function() CommState = DOMONITOR,
                   Sub() Assert.AreEqual(100, setdata(Com_0001)))
    End Sub

    <Test>
    Public Sub TypeChangeGoesToBothChannelsAndIsReadAgain()
        Controller = StartController()
        ' Item 00A1 is set before the program starts, so the value is already in place when
        ' PlayOnline goes online.
        WriteController("00A1", &H80)
        ' Entry 2 of the row-5 list is chosen step by step because ReadDisp opens after the OK and
        ' must be waited for until it opens and again until it closes. The new type ends up in
        ' both 0010 and 0020.
        PlayOnline(Sub() Forms.MainDisp.BtnSets(5).PerformClick(),
                   Function() IsOpen(Of SelectDisp)(),
                   Sub()
                       Forms.SelectDisp.MyRadioButtones(2).Checked = True
                       Forms.SelectDisp.Button1.PerformClick()
                   End Sub,
                   Function() IsOpen(Of ReadDisp)(),
                   Function() CommState = DOMONITOR AndAlso Not IsOpen(Of ReadDisp)(),
                   Sub()
                       Assert.AreEqual({2, 2}, {ReadController("0010"), ReadController("0020")})
                       Assert.AreEqual(Texts.msg420, Forms.MainDisp.Lbls(5).Text)
                   End Sub)
    End Sub

    <Test>
    Public Sub SensorListsOpenAfterATypeChangeLeftASensorCodeTheTypeLacks()
        Controller = StartController()
        ' Both sensor items start at 20. Each Choose step waits for its list dialog, so a list
        ' that never opens ends the run at the 30 s deadline. After the four choices the items
        ' read 1, 2, 1 and 3.
        WriteController("0011", 20)
        WriteController("0021", 20)
        PlayOnline(Choose(Of SelectDisp)(5, 1),
                   Function() CommState = DOMONITOR AndAlso Not IsOpen(Of ReadDisp)(),
                   Choose(Of SelectDisp)(6, 2),
                   Function() CommState = DOMONITOR AndAlso Not IsOpen(Of ReadDisp)(),
                   Sub() Forms.MainDisp.TabControl2.SelectedIndex = 1,
                   Choose(Of SelectDisp2)(17, 1),
                   Function() CommState = DOMONITOR AndAlso Not IsOpen(Of ReadDisp)(),
                   Choose(Of SelectDisp2)(18, 3),
                   Function() CommState = DOMONITOR AndAlso Not IsOpen(Of ReadDisp)(),
                   Sub() Assert.AreEqual({1, 2, 1, 3}, {ReadController("0010"), ReadController("0011"), ReadController("0020"), ReadController("0021")}))
    End Sub

    <Test>
    Public Sub ManualOutputIsWrittenInManualMode()
        Controller = StartController()
        ' 0082 is set to &H800 beforehand, and the first step waits until row 16's button is
        ' shown.
        WriteController("0082", &H800)
        PlayOnline(Function() Forms.MainDisp.BtnSets(16).Visible,
                   Sub() Forms.MainDisp.BtnSets(16).PerformClick(),
                   Function() IsOpen(Of ManualSetting)(),
                   Sub()
                       ' "12.5" is refused with msg025. "500" is then confirmed with the Enter key
                       ' through KeyPress instead of OK, after which item 001F must read 500.
                       Forms.ManualSetting.DispSetdata.Text = "12.5"
                       Forms.ManualSetting.OK.PerformClick()
                   End Sub,
                   Answer(DialogResult.OK),
                   Sub()
                       Forms.ManualSetting.DispSetdata.Text = "500"
                       KeyPress(Forms.ManualSetting.DispSetdata, ControlChars.Cr)
                   End Sub,
                   Function() CommState = DOMONITOR AndAlso Not IsOpen(Of ManualSetting)(),
                   Sub()
                       ' The row-16 label is waited for in a step after these asserts, so the run
                       ' keeps going until it shows "500".
                       Assert.AreEqual({Texts.msg025}, Shown)
                       Assert.AreEqual(500, ReadController("001F"))
                   End Sub,
                   Function() Forms.MainDisp.Lbls(16).Text = "500")
    End Sub

    <Test>
    Public Sub UploadReadsEverySettingAgain()
        Controller = StartController()
        PlayOnline(Sub() WriteController("0004", 123),
                   Sub() Forms.MainDisp.Menu_Upload.PerformClick(),
                   Answer(DialogResult.Yes),
                   Function() IsOpen(Of ReadDisp)(),
                   Function() CommState = DOMONITOR AndAlso Not IsOpen(Of ReadDisp)(),
                   Function() Forms.MainDisp.Lbls(4).Text = "1.23",
                   Sub() Forms.MainDisp.Menu_Load.PerformClick(),
                   Answer(DialogResult.OK),
                   Sub() Assert.AreEqual({Texts.msg060, Texts.msg052}, Shown))
    End Sub

    <Test>
    Public Sub DownloadOnlineWritesEverySetting()
        Controller = StartController()
        ' The three items are first set to other values. A download answered Yes puts back the
        ' program's own 100, 0 and 125, checked once DownLoad_flg is clear and the state is
        ' DOMONITOR.
        PlayOnline(Sub()
                       WriteController("0001", 7)
                       WriteController("0026", 5)
                       WriteController("0034", 9)
                   End Sub,
                   Sub() Forms.MainDisp.Menu_Down.PerformClick(),
                   Answer(DialogResult.Yes),
                   Function() Not DownLoad_flg AndAlso CommState = DOMONITOR,
                   Sub() Assert.AreEqual({100, 0, 125}, {ReadController("0001"), ReadController("0026"), ReadController("0034")}))
    End Sub

    <Test>
    Public Sub DownloadOfflineConnectsWritesAndDisconnects()
        Controller = StartController()
        ' The program starts as in PlayOnline but Cmd_ONLINE is never pressed, so the download
        ' begins offline. Both of its questions are answered Yes. Afterwards item 0001 holds 100
        ' and the program is back offline with msg021.
        PlayProgram(Function() IsOpen(Of MainDisp)() AndAlso CommState = DOCONF,
                    Sub() WriteController("0001", 7),
                    Sub() Forms.MainDisp.Menu_Down.PerformClick(),
                    Answer(DialogResult.Yes),
                    Answer(DialogResult.Yes),
                    Function() Not SubDownLoad_flg AndAlso CommState = DOCONF,
                    Sub()
                        Assert.AreEqual(100, ReadController("0001"))
                        Assert.IsFalse(onlineflg)
                        Assert.AreEqual(Texts.msg021, Forms.MainDisp.Lbl_ONLINE.Text)
                    End Sub)
    End Sub

    <Test>
    Public Sub ChosenPortIsUsedSavedAndReadAtTheNextStart()
        Controller = StartController("COM2")
        PlayOffline(Sub() Forms.MainDisp.Menu_Comm.PerformClick(),
                    Function() IsOpen(Of SubDisp_Com)(),
                    Sub()
                        Dim dialog As SubDisp_Com = OpenForms().OfType(Of SubDisp_Com)().Single()
                        dialog.ComboBox1.SelectedIndex = 1
                        dialog.ComboBox7.SelectedIndex = 0
                        dialog.ComboBox8.SelectedIndex = 5
                        dialog.Button1.PerformClick()
                    End Sub,
                    Function() PRS_flg,
                    Sub() Forms.MainDisp.Menu_Comm.PerformClick(),
                    Function() IsOpen(Of SubDisp_Com)(),
                    Sub()
                        Dim dialog As SubDisp_Com = OpenForms().OfType(Of SubDisp_Com)().Single()
                        dialog.ComboBox1.SelectedIndex = 2
                        ' The second dialog picks index 2 but is left through Button2. Going
                        ' online afterwards still uses COM2, with a time-out of 100 and a send
                        ' wait of 5.
                        dialog.Button2.PerformClick()
                    End Sub,
                    Sub() Forms.MainDisp.Cmd_ONLINE.PerformClick(),
                    Function() onlineflg AndAlso CommState = DOMONITOR,
                    Sub() Assert.AreEqual({"COM2", 100, 5}, {STDComm.Port, STDComm.TimeOut, STDComm.Sendwait}))
        ' A second run clears the program's state through Reset. MainDisp must still show COM2 on
        ' Lbl_Com1, so the port chosen in the first run is read at this start, and row 1 shows
        ' "1.00".
        PlayProgram(Function() IsOpen(Of MainDisp)() AndAlso CommState = DOCONF,
                    Sub()
                        Assert.AreEqual("COM2", Forms.MainDisp.Lbl_Com1.Text)
                        Assert.AreEqual("1.00", Forms.MainDisp.Lbls(1).Text)
                    End Sub)
    End Sub
End Class
