''' <summary>
''' Offline edits through each row's dialog, opened by the row button: a valid entry is kept and
''' shown, a wrong one is refused with msg025.
''' </summary>
<TestFixture>
Public Class EditTests
    Inherits ProgramTest
    ''' <summary>
    ''' Row 1 takes two entries in one open SettingDisp. The first OK opens a message box, so the
    ''' Answer step runs inside that box and closes it, and the dialog is still open for the second
    ''' entry.
    ''' </summary>
    <Test>
    Public Sub SettingDispChecksTheDecimals()
        PlayOffline(Sub() Forms.MainDisp.BtnSets(1).PerformClick(),
                    Function() IsOpen(Of SettingDisp)(),
                    Sub()
                        ' Press turns "12.5" into Button1, Button2, Button13 and Button5. This
                        ' entry is refused, and Shown must then hold exactly one msg025.
                        Press(Forms.SettingDisp, "12.5")
                        Forms.SettingDisp.OK.PerformClick()
                    End Sub,
                    Answer(DialogResult.OK),
                    Sub()
                        Press(Forms.SettingDisp, "2.50")
                        Forms.SettingDisp.OK.PerformClick()
                    End Sub,
                    Function() Not IsOpen(Of SettingDisp)(),
                    Sub()
                        Assert.AreEqual({Texts.msg025}, Shown)
                        ' The accepted "2.50" is kept in setdata as 250 and shown again on row 1
                        ' with two decimals.
                        Assert.AreEqual(250, setdata(Com_0001))
                        Assert.AreEqual("2.50", Forms.MainDisp.Lbls(1).Text)
                    End Sub)
    End Sub

    <Test>
    Public Sub SettingDisp2ChecksTheSecondChannelsRange()
        ' Row 3 is pressed with MainDisp's second tab selected. There "6.00" is refused and
        ' "-1.25" is kept.
        PlayOffline(Sub() Forms.MainDisp.TabControl2.SelectedIndex = 1,
                    Sub() Forms.MainDisp.BtnSets(3).PerformClick(),
                    Function() IsOpen(Of SettingDisp2)(),
                    Sub()
                        Press(Forms.SettingDisp2, "6.00")
                        Forms.SettingDisp2.OK.PerformClick()
                    End Sub,
                    Answer(DialogResult.OK),
                    Sub()
                        ' The leading "-" maps to Button11, so "-1.25" presses Button11, Button1,
                        ' Button13, Button2 and Button5, and is stored as -125.
                        Press(Forms.SettingDisp2, "-1.25")
                        Forms.SettingDisp2.OK.PerformClick()
                    End Sub,
                    Function() Not IsOpen(Of SettingDisp2)(),
                    Sub()
                        Assert.AreEqual({Texts.msg025}, Shown)
                        Assert.AreEqual(-125, setdata(Com_0003))
                        Assert.AreEqual("-1.25", Forms.MainDisp.Lbls(3).Text)
                    End Sub)
    End Sub

    <Test>
    Public Sub SelectDispInputTypeResetsTheRangeAndLimits()
        ' Choose presses row 5, checks entry 2 of SelectDisp and presses its Button1. That one
        ' choice also sets row 6's label, sets Com_0013 and Com_0014 to -1999 and 9999, and hides
        ' row 14's button.
        PlayOffline(Choose(Of SelectDisp)(5, 2),
                    Sub()
                        Assert.AreEqual(Texts.msg420, Forms.MainDisp.Lbls(5).Text)
                        Assert.AreEqual(Texts.srenge36, Forms.MainDisp.Lbls(6).Text)
                        Assert.AreEqual({-1999, 9999}, {setdata(Com_0013), setdata(Com_0014)})
                        Assert.IsFalse(Forms.MainDisp.BtnSets(14).Visible)
                    End Sub)
    End Sub

    <Test>
    Public Sub SelectDisp2SensorSetsTheSecondChannelsLimits()
        ' Entry 1 of the row-18 list on the second tab sets Com_0023 and Com_0024 to -200 and 200.
        ' After rows 6, 7 and 17 are set and row 18 takes entry 4, the same two settings become
        ' -148 and 212.
        PlayOffline(Sub() Forms.MainDisp.TabControl2.SelectedIndex = 1,
                    Choose(Of SelectDisp2)(18, 1),
                    Sub()
                        Assert.AreEqual(Texts.srenge1, Forms.MainDisp.Lbls(18).Text)
                        Assert.AreEqual({-200, 200}, {setdata(Com_0023), setdata(Com_0024)})
                        Assert.IsTrue(Forms.MainDisp.BtnSets(19).Visible)
                    End Sub,
                    Sub() Forms.MainDisp.TabControl2.SelectedIndex = 0,
                    Choose(Of SelectDisp)(6, 1),
                    Choose(Of SelectDisp)(7, 1),
                    Sub() Forms.MainDisp.TabControl2.SelectedIndex = 1,
                    Choose(Of SelectDisp2)(17, 1),
                    Choose(Of SelectDisp2)(18, 4),
                    Sub()
                        ' With one decimal on the first channel and none on the second.
                        Assert.AreEqual({1, 0}, {setdata(Com_0012), setdata(Com_0022)})
                        Assert.AreEqual({-148, 212}, {setdata(Com_0023), setdata(Com_0024)})
                    End Sub)
    End Sub

    <Test>
    Public Sub SettingTimeTakesMinutesAndSeconds()
        ' SettingTime, opened from row 31 on the third tab, refuses "x" and then "600" in its
        ' first box, each with msg025. It keeps 2 and 5 as the label "02:05", each part padded to
        ' two digits.
        PlayOffline(Sub() Forms.MainDisp.TabControl2.SelectedIndex = 2,
                    Sub() Forms.MainDisp.BtnSets(31).PerformClick(),
                    Function() IsOpen(Of SettingTime)(),
                    Sub()
                        Forms.SettingTime.Text_Time1.Text = "x"
                        Forms.SettingTime.OK.PerformClick()
                    End Sub,
                    Answer(DialogResult.OK),
                    Sub()
                        Forms.SettingTime.Text_Time1.Text = "600"
                        Forms.SettingTime.OK.PerformClick()
                    End Sub,
                    Answer(DialogResult.OK),
                    Sub()
                        Forms.SettingTime.Text_Time1.Text = "2"
                        Forms.SettingTime.Text_Time2.Text = "5"
                        Forms.SettingTime.OK.PerformClick()
                    End Sub,
                    Function() Not IsOpen(Of SettingTime)(),
                    Sub()
                        ' PlayOffline clears Shown once MainDisp is up, so only the two refusals
                        ' answered here are counted.
                        Assert.AreEqual({Texts.msg025, Texts.msg025}, Shown)
                        Assert.AreEqual("02:05", Forms.MainDisp.Lbls(31).Text)
                    End Sub)
    End Sub
End Class
