''' <summary>How the main screen shows the settings: row texts and the rows the model shows.</summary>
<TestFixture>
Public Class DisplayTests
    Inherits ProgramTest

    <Test>
    Public Sub MakeTextdataGivesEachKindOfRowItsText()
        Driver.Reset()
        ' Each setdata value picks a different kind of row text, so one test covers the number,
        ' message, range, placeholder and time formats.
        setdata(Com_0001) = -125
        setdata(Com_0010) = 1
        setdata(Com_0011) = 2
        setdata(Com_0012) = 2
        setdata(Com_0013) = -1999
        setdata(Com_0034) = 125
        MonMV = 4520
        ' -125 is shown with two decimals for this item, which gives "-1.25".
        Assert.AreEqual("-1.25", MakeTextdata(Com_0001))
        Assert.AreEqual(Texts.msg419, MakeTextdata(Com_0010))
        Assert.AreEqual(Texts.srenge32, MakeTextdata(Com_0011))
        Assert.AreEqual("XX. XX", MakeTextdata(Com_0012))
        Assert.AreEqual("-1999", MakeTextdata(Com_0013))
        ' 125 is shown as "02:05", which matches 2 × 60 + 5.
        Assert.AreEqual("02:05", MakeTextdata(Com_0034))
        ' This row is taken from MonMV and not from setdata, so 4520 is shown as "45.2".
        Assert.AreEqual("45.2", MakeTextdata(Com_0081))
    End Sub

    <Test>
    Public Sub ModelChangeSetsTheOptionBitsOfEachEntryAndCancelRestoresThem()
        ' The list mixes Actions with Func(Of Boolean) conditions, and each condition follows the
        ' action that opens or closes the dialog it checks; PlayOffline runs the list.
        Dim steps As New List(Of Object) From {
            CType(Sub() Forms.MainDisp.BtnSets(8).PerformClick(), Action),
            CType(Function() IsOpen(Of SettingDisp)(), Func(Of Boolean)),
            CType(Sub()
                      ' The -100 entered and confirmed here must still be in setdata(Com_0013)
                      ' after the model dialog is cancelled.
                      Press(Forms.SettingDisp, "-100")
                      Forms.SettingDisp.OK.PerformClick()
                  End Sub, Action),
            CType(Function() Not IsOpen(Of SettingDisp)(), Func(Of Boolean)),
            CType(Sub() Forms.MainDisp.Menu_Change.PerformClick(), Action),
            CType(Function() IsOpen(Of SubDisp_Opset)(), Func(Of Boolean)),
            CType(Sub() Forms.SubDisp_Opset.Cmd_Btn2.PerformClick(), Action),
            CType(Function() Not IsOpen(Of SubDisp_Opset)(), Func(Of Boolean)),
            CType(Sub() Assert.AreEqual(-100, setdata(Com_0013)), Action)}
        ' CmbModel entries 0 to 13 are each chosen and confirmed with Cmd_Btn1, then checked again
        ' by reopening the dialog.
        For index As Integer = 0 To 13
            ' The steps run only after the loop has ended, so each lambda needs its own copy of
            ' the index and not the shared loop variable.
            Dim entry As Integer = index
            steps.Add(CType(Sub() Forms.MainDisp.Menu_Change.PerformClick(), Action))
            steps.Add(CType(Function() IsOpen(Of SubDisp_Opset)(), Func(Of Boolean)))
            steps.Add(CType(Sub()
                                Forms.SubDisp_Opset.CmbModel.SelectedIndex = entry
                                Forms.SubDisp_Opset.Cmd_Btn1.PerformClick()
                            End Sub, Action))
            steps.Add(CType(Function() Not IsOpen(Of SubDisp_Opset)(), Func(Of Boolean)))
            ' Entry 12 is the one checked to leave two tab pages on the main screen.
            If entry = 12 Then
                steps.Add(CType(Sub() Assert.AreEqual(2, Forms.MainDisp.TabControl2.TabPages.Count), Action))
            End If
            ' Opened again, the dialog finds the entry from the option bits.
            steps.Add(CType(Sub() Forms.MainDisp.Menu_Change.PerformClick(), Action))
            steps.Add(CType(Function() IsOpen(Of SubDisp_Opset)(), Func(Of Boolean)))
            steps.Add(CType(Sub()
                                Assert.AreEqual(entry, Forms.SubDisp_Opset.CmbModel.SelectedIndex)
                                ' The dialog is switched to 12 and then cancelled, so the checks
                                ' that follow the loop show whether Cmd_Btn2 kept the bits of the
                                ' entry chosen last.
                                Forms.SubDisp_Opset.CmbModel.SelectedIndex = 12
                                Forms.SubDisp_Opset.Cmd_Btn2.PerformClick()
                            End Sub, Action))
            steps.Add(CType(Function() Not IsOpen(Of SubDisp_Opset)(), Func(Of Boolean)))
        Next
        steps.Add(CType(Sub()
                            ' These values hold for entry 13, the last one confirmed, which shows
                            ' that cancelling with index 12 selected changed nothing.
                            Assert.AreEqual(&H84, MonOPUSE)
                            Assert.AreEqual(0, MonKeyuse1)
                            Assert.AreEqual(3, Forms.MainDisp.TabControl2.TabPages.Count)
                            Assert.IsFalse(Forms.MainDisp.BtnSets(17).Visible)
                        End Sub, Action))
        PlayOffline(steps.ToArray())
    End Sub
End Class
