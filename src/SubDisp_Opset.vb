''' <summary>
''' Lets the user pick one entry of the CmbModel list and turns that choice into flag values in
''' MonOPUSE and MonKeyuse1, plus paired mode entries in setdata, then keeps or rolls back the
''' result. On load the current flags are decoded into a list index. That index is shown without
''' running the change handler, and the flags are saved in the _Old copies. Each later pick rewrites
''' the flags so they decode back to the chosen index, sets setdata(5) and setdata(17), reloads the
''' limit entries through Limitchk_sensor and Limitchk_sensor2, and sets the decimal-point state. OK
''' keeps the flags, stores MonOPUSE in setdata(Com_00A1) and refreshes MainDisp; Cancel puts back
''' the flags saved at load.
''' </summary>
Public Class SubDisp_Opset
    ''' <summary>
    ''' Decodes the current flags into the list index xx. A set MonKeyuse1 B3 gives 12; otherwise B2
    ''' picks the block (0 to 5 when clear, 6 to 11 when set), and B3, B4 and B5 pick the entry
    ''' inside it by adding 1, 2 and 4. Example: B2 clear, B3 and B5 set and B4 clear gives 1 + 4 =
    ''' 5, and with B2 set the same pattern gives 6 + 5 = 11. A set B7 then overrides any earlier
    ''' result with 13.
    ''' </summary>
    Private Sub SubDisp_Opset_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' xx starts at 0, so a pattern that matches no branch, such as B4 and B5 both set, leaves
        ' entry 0 selected.
        Dim xx As Short

        ' MonKeyuse1 B3 is tested first, and when it is set none of the MonOPUSE tests for B2 to
        ' B5 are made.
        If (MonKeyuse1 And B3) = B3 Then
            xx = 12
        Else
            ' Both blocks test the same three flags, and only six of the eight B3/B4/B5 patterns
            ' have a branch, since no entry uses B4 and B5 together.
            If (MonOPUSE And B2) = 0 Then
                'TS sensor
                If ((MonOPUSE And B3) = 0 And (MonOPUSE And B4) = 0 And (MonOPUSE And B5) = 0) Then
                    xx = 0
                ElseIf ((MonOPUSE And B3) = B3 And (MonOPUSE And B4) = 0 And (MonOPUSE And B5) = 0) Then
                    xx = 1
                ElseIf ((MonOPUSE And B3) = 0 And (MonOPUSE And B4) = B4 And (MonOPUSE And B5) = 0) Then
                    xx = 2
                ElseIf ((MonOPUSE And B3) = B3 And (MonOPUSE And B4) = B4 And (MonOPUSE And B5) = 0) Then
                    xx = 3
                ElseIf ((MonOPUSE And B3) = 0 And (MonOPUSE And B4) = 0 And (MonOPUSE And B5) = B5) Then
                    xx = 4
                ElseIf ((MonOPUSE And B3) = B3 And (MonOPUSE And B4) = 0 And (MonOPUSE And B5) = B5) Then
                    xx = 5
                End If
            ElseIf ((MonOPUSE And B2) = B2) Then
                'Tf sensor
                If ((MonOPUSE And B3) = 0 And (MonOPUSE And B4) = 0 And (MonOPUSE And B5) = 0) Then
                    xx = 6
                ElseIf ((MonOPUSE And B3) = B3 And (MonOPUSE And B4) = 0 And (MonOPUSE And B5) = 0) Then
                    xx = 7
                ElseIf ((MonOPUSE And B3) = 0 And (MonOPUSE And B4) = B4 And (MonOPUSE And B5) = 0) Then
                    xx = 8
                ElseIf ((MonOPUSE And B3) = B3 And (MonOPUSE And B4) = B4 And (MonOPUSE And B5) = 0) Then
                    xx = 9
                ElseIf ((MonOPUSE And B3) = 0 And (MonOPUSE And B4) = 0 And (MonOPUSE And B5) = B5) Then
                    xx = 10
                ElseIf ((MonOPUSE And B3) = B3 And (MonOPUSE And B4) = 0 And (MonOPUSE And B5) = B5) Then
                    xx = 11
                End If
            End If
        End If
        ' This test comes after all the others, so B7 wins even over MonKeyuse1 B3; entry 13 is
        ' the only entry whose handler case sets B7.
        If (MonOPUSE And B7) = B7 Then
            xx = 13
        End If

        ' The handler below is detached while the loaded entry is shown, so opening the form
        ' rewrites neither the flags nor setdata.
        RemoveHandler CmbModel.SelectedIndexChanged, AddressOf CmbModel_SelectedIndexChanged
        ' Without the detach, this assignment would run the change handler, which zeroes
        ' setdata(6) and setdata(18), reloads the limits and rewrites setdata(5) and setdata(17);
        ' the handler is attached again right after, so later picks by the user do run it.
        CmbModel.SelectedIndex = xx
        AddHandler CmbModel.SelectedIndexChanged, AddressOf CmbModel_SelectedIndexChanged
        ' Cancel restores the flags as they were when the form opened.
        MonOPUSE_Old = MonOPUSE
        ' The _Old copies are taken after the index is shown and while no handler has changed
        ' anything, so they hold the flags exactly as found on opening.
        MonKeyuse1_Old = MonKeyuse1
    End Sub

    ''' <summary>
    ''' Rewrites the flags so that the decoding in Load maps them back to the chosen index. For
    ''' example, picking 9 sets B2, B3 and B4 and clears B5, B7 and MonKeyuse1 B3, which Load reads
    ''' as 6 + 1 + 2 = 9. Each flag is added only when absent and subtracted only when present, so
    ''' the + and - never carry into or borrow from other flags, and picking the same entry twice
    ''' gives the same values.
    ''' </summary>
    Private Sub CmbModel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbModel.SelectedIndexChanged
        ' Every Case sets or clears each of B2, B3, B4, B5 and B7 in MonOPUSE and B3 in
        ' MonKeyuse1, so the result does not depend on the previous entry; other flags are left as
        ' they were. An index outside 0 to 13, such as -1 when nothing is selected, matches no
        ' Case and changes no flag, but the limit and decimal-point steps below still run.
        Select Case CmbModel.SelectedIndex
            ' Thermal Sensor
            Case 0
                If (MonOPUSE And B2) = B2 Then
                    MonOPUSE = MonOPUSE - B2
                Else
                End If
                If (MonKeyuse1 And B3) = B3 Then
                    MonKeyuse1 = MonKeyuse1 - B3
                Else
                End If
                If (MonOPUSE And B7) = B7 Then
                    MonOPUSE = MonOPUSE - B7
                End If
                If (MonOPUSE And B3) = B3 Then
                    MonOPUSE = MonOPUSE - B3
                Else
                End If
                If (MonOPUSE And B4) = B4 Then
                    MonOPUSE = MonOPUSE - B4
                Else
                End If
                If (MonOPUSE And B5) = B5 Then
                    MonOPUSE = MonOPUSE - B5
                Else
                End If
                ' In every Case, setdata(5) and setdata(17) receive the same value. Entries 0, 1,
                ' 6, 7 and 13 give 0; entries 2 and 8 give 1; entries 3, 9 and 12 give 2; and
                ' entries 4, 5, 10 and 11 give 3.
                setdata(5) = 0   '専用CT
                setdata(17) = 0   '専用CT
                ' In Acid Sensor
            Case 1
                If (MonOPUSE And B2) = B2 Then
                    MonOPUSE = MonOPUSE - B2
                Else
                End If
                If (MonKeyuse1 And B3) = B3 Then
                    MonKeyuse1 = MonKeyuse1 - B3
                Else
                End If
                If (MonOPUSE And B7) = B7 Then
                    MonOPUSE = MonOPUSE - B7
                End If
                If (MonOPUSE And B3) <> B3 Then
                    MonOPUSE = MonOPUSE + B3
                Else
                End If
                If (MonOPUSE And B4) = B4 Then
                    MonOPUSE = MonOPUSE - B4
                Else
                End If
                If (MonOPUSE And B5) = B5 Then
                    MonOPUSE = MonOPUSE - B5
                Else
                End If
                setdata(5) = 0   '専用CT
                setdata(17) = 0   '専用CT
            Case 2
                If (MonOPUSE And B2) = B2 Then
                    MonOPUSE = MonOPUSE - B2
                Else
                End If
                If (MonKeyuse1 And B3) = B3 Then
                    MonKeyuse1 = MonKeyuse1 - B3
                Else
                End If
                If (MonOPUSE And B7) = B7 Then
                    MonOPUSE = MonOPUSE - B7
                End If
                If (MonOPUSE And B3) = B3 Then
                    MonOPUSE = MonOPUSE - B3
                Else
                End If
                If (MonOPUSE And B4) <> B4 Then
                    MonOPUSE = MonOPUSE + B4
                Else
                End If
                If (MonOPUSE And B5) = B5 Then
                    MonOPUSE = MonOPUSE - B5
                Else
                End If
                ' Value 1 still falls to Case Else in the decimal-point step below, so this entry
                ' ends with Setdecmflg False and DecimalPoint 0.
                setdata(5) = 1   '併用/表示のみCT
                setdata(17) = 1   '併用/表示のみCT
            Case 3
                If (MonOPUSE And B2) = B2 Then
                    MonOPUSE = MonOPUSE - B2
                Else
                End If
                If (MonKeyuse1 And B3) = B3 Then
                    MonKeyuse1 = MonKeyuse1 - B3
                Else
                End If
                If (MonOPUSE And B7) = B7 Then
                    MonOPUSE = MonOPUSE - B7
                End If
                If (MonOPUSE And B3) <> B3 Then
                    MonOPUSE = MonOPUSE + B3
                Else
                End If
                If (MonOPUSE And B4) <> B4 Then
                    MonOPUSE = MonOPUSE + B4
                Else
                End If
                If (MonOPUSE And B5) = B5 Then
                    MonOPUSE = MonOPUSE - B5
                Else
                End If
                ' Value 2 makes the decimal-point step below set Setdecmflg and take DecimalPoint
                ' from setdata(7).
                setdata(5) = 2   '併用/制御_注意型
                setdata(17) = 2   '併用/制御_注意型
            Case 4
                If (MonOPUSE And B2) = B2 Then
                    MonOPUSE = MonOPUSE - B2
                Else
                End If
                If (MonKeyuse1 And B3) = B3 Then
                    MonKeyuse1 = MonKeyuse1 - B3
                Else
                End If
                If (MonOPUSE And B7) = B7 Then
                    MonOPUSE = MonOPUSE - B7
                End If

                If (MonOPUSE And B3) = B3 Then
                    MonOPUSE = MonOPUSE - B3
                Else
                End If
                If (MonOPUSE And B4) = B4 Then
                    MonOPUSE = MonOPUSE - B4
                Else
                End If
                If (MonOPUSE And B5) <> B5 Then
                    MonOPUSE = MonOPUSE + B5
                Else
                End If
                setdata(5) = 3   'リモート計測モード
                setdata(17) = 3   'リモート計測モード
            Case 5
                If (MonOPUSE And B2) = B2 Then
                    MonOPUSE = MonOPUSE - B2
                Else
                End If
                If (MonKeyuse1 And B3) = B3 Then
                    MonKeyuse1 = MonKeyuse1 - B3
                Else
                End If
                If (MonOPUSE And B7) = B7 Then
                    MonOPUSE = MonOPUSE - B7
                End If

                If (MonOPUSE And B3) <> B3 Then
                    MonOPUSE = MonOPUSE + B3
                Else
                End If
                If (MonOPUSE And B4) = B4 Then
                    MonOPUSE = MonOPUSE - B4
                Else
                End If
                If (MonOPUSE And B5) <> B5 Then
                    MonOPUSE = MonOPUSE + B5
                Else
                End If
                ' Entries 4 and 5 store the same mode 3 and differ only in B3, which is what lets
                ' Load tell them apart.
                setdata(5) = 3   'リモート計測モード
                setdata(17) = 3   'リモート計測モード
                '3SENS TS
            Case 6
                ' From here on B2 is added, so entries 6 to 11 repeat the B3/B4/B5 patterns of
                ' entries 0 to 5 and differ from them only in B2.
                If (MonOPUSE And B2) <> B2 Then
                    MonOPUSE = MonOPUSE + B2
                Else
                End If
                If (MonKeyuse1 And B3) = B3 Then
                    MonKeyuse1 = MonKeyuse1 - B3
                Else
                End If
                If (MonOPUSE And B7) = B7 Then
                    MonOPUSE = MonOPUSE - B7
                End If

                If (MonOPUSE And B3) = B3 Then
                    MonOPUSE = MonOPUSE - B3
                Else
                End If
                If (MonOPUSE And B4) = B4 Then
                    MonOPUSE = MonOPUSE - B4
                Else
                End If
                If (MonOPUSE And B5) = B5 Then
                    MonOPUSE = MonOPUSE - B5
                Else
                End If
                setdata(5) = 0   '専用CT
                setdata(17) = 0   '専用CT
                '3SENS In Acid Sensor
            Case 7
                If (MonOPUSE And B2) <> B2 Then
                    MonOPUSE = MonOPUSE + B2
                Else
                End If
                If (MonKeyuse1 And B3) = B3 Then
                    MonKeyuse1 = MonKeyuse1 - B3
                Else
                End If
                If (MonOPUSE And B7) = B7 Then
                    MonOPUSE = MonOPUSE - B7
                End If

                If (MonOPUSE And B3) <> B3 Then
                    MonOPUSE = MonOPUSE + B3
                Else
                End If
                If (MonOPUSE And B4) = B4 Then
                    MonOPUSE = MonOPUSE - B4
                Else
                End If
                If (MonOPUSE And B5) = B5 Then
                    MonOPUSE = MonOPUSE - B5
                Else
                End If
                setdata(5) = 0   '専用CT
                setdata(17) = 0   '専用CT
            Case 8
                If (MonOPUSE And B2) <> B2 Then
                    MonOPUSE = MonOPUSE + B2
                Else
                End If
                If (MonKeyuse1 And B3) = B3 Then
                    MonKeyuse1 = MonKeyuse1 - B3
                Else
                End If
                If (MonOPUSE And B7) = B7 Then
                    MonOPUSE = MonOPUSE - B7
                End If

                If (MonOPUSE And B3) = B3 Then
                    MonOPUSE = MonOPUSE - B3
                Else
                End If
                If (MonOPUSE And B4) <> B4 Then
                    MonOPUSE = MonOPUSE + B4
                Else
                End If
                If (MonOPUSE And B5) = B5 Then
                    MonOPUSE = MonOPUSE - B5
                Else
                End If
                setdata(5) = 1   '併用/表示のみCT//2004/11.25
                setdata(17) = 1   '併用/表示のみCT
            Case 9
                If (MonOPUSE And B2) <> B2 Then
                    MonOPUSE = MonOPUSE + B2
                Else
                End If
                If (MonKeyuse1 And B3) = B3 Then
                    MonKeyuse1 = MonKeyuse1 - B3
                Else
                End If
                If (MonOPUSE And B7) = B7 Then
                    MonOPUSE = MonOPUSE - B7
                End If

                If (MonOPUSE And B3) <> B3 Then
                    MonOPUSE = MonOPUSE + B3
                Else
                End If
                If (MonOPUSE And B4) <> B4 Then
                    MonOPUSE = MonOPUSE + B4
                Else
                End If
                If (MonOPUSE And B5) = B5 Then
                    MonOPUSE = MonOPUSE - B5
                Else
                End If
                setdata(5) = 2   '併用/制御_注意型
                setdata(17) = 2   '併用/制御_注意型
            Case 10
                If (MonOPUSE And B2) <> B2 Then
                    MonOPUSE = MonOPUSE + B2
                Else
                End If
                If (MonKeyuse1 And B3) = B3 Then
                    MonKeyuse1 = MonKeyuse1 - B3
                Else
                End If
                If (MonOPUSE And B7) = B7 Then
                    MonOPUSE = MonOPUSE - B7
                End If

                If (MonOPUSE And B3) = B3 Then
                    MonOPUSE = MonOPUSE - B3
                Else
                End If
                If (MonOPUSE And B4) = B4 Then
                    MonOPUSE = MonOPUSE - B4
                Else
                End If
                If (MonOPUSE And B5) <> B5 Then
                    MonOPUSE = MonOPUSE + B5
                Else
                End If
                setdata(5) = 3   'リモート計測モード
                setdata(17) = 3   'リモート計測モード
            Case 11
                If (MonOPUSE And B2) <> B2 Then
                    MonOPUSE = MonOPUSE + B2
                Else
                End If
                If (MonKeyuse1 And B3) = B3 Then
                    MonKeyuse1 = MonKeyuse1 - B3
                Else
                End If
                If (MonOPUSE And B7) = B7 Then
                    MonOPUSE = MonOPUSE - B7
                End If

                If (MonOPUSE And B3) <> B3 Then
                    MonOPUSE = MonOPUSE + B3
                Else
                End If
                If (MonOPUSE And B4) = B4 Then
                    MonOPUSE = MonOPUSE - B4
                Else
                End If
                If (MonOPUSE And B5) <> B5 Then
                    MonOPUSE = MonOPUSE + B5
                Else
                End If
                setdata(5) = 3   'リモート計測モード
                setdata(17) = 3   'リモート計測モード
            Case 12
                If (MonOPUSE And B2) <> B2 Then
                    MonOPUSE = MonOPUSE + B2
                Else
                End If
                ' Entry 12 is the only one that sets MonKeyuse1 B3; Load tests that flag before
                ' any MonOPUSE flag, so the B2, B3 and B4 set here do not change how the entry is
                ' read back.
                If (MonKeyuse1 And B3) <> B3 Then
                    MonKeyuse1 = MonKeyuse1 + B3
                Else
                End If
                If (MonOPUSE And B7) = B7 Then
                    MonOPUSE = MonOPUSE - B7
                End If

                If (MonOPUSE And B3) <> B3 Then
                    MonOPUSE = MonOPUSE + B3
                Else
                End If
                If (MonOPUSE And B4) <> B4 Then
                    MonOPUSE = MonOPUSE + B4
                Else
                End If
                If (MonOPUSE And B5) = B5 Then
                    MonOPUSE = MonOPUSE - B5
                Else
                End If
                setdata(5) = 2   ' 連携モード
                setdata(17) = 2   ' 連携モード
            Case 13
                ' Entry 13 sets B2 and B7 and clears B3, B4 and B5, the pattern Load first reads
                ' as 6 and then overrides to 13 through B7.
                If (MonOPUSE And B2) <> B2 Then
                    MonOPUSE = MonOPUSE + B2
                Else
                End If
                If (MonKeyuse1 And B3) = B3 Then
                    MonKeyuse1 = MonKeyuse1 - B3
                Else
                End If
                If (MonOPUSE And B7) <> B7 Then
                    MonOPUSE = MonOPUSE + B7
                End If

                If (MonOPUSE And B3) = B3 Then
                    MonOPUSE = MonOPUSE - B3
                End If
                If (MonOPUSE And B4) = B4 Then
                    MonOPUSE = MonOPUSE - B4
                End If
                If (MonOPUSE And B5) = B5 Then
                    MonOPUSE = MonOPUSE - B5
                End If
                setdata(5) = 0   '専用CT
                setdata(17) = 0   '専用CT
                ' Only entry 13 resets setdata(7) and setdata(19); with setdata(5) at 0, the
                ' decimal-point step below takes Case Else anyway.
                setdata(7) = 0   '測定対象(1次側)
                setdata(19) = 0   '測定対象(2次側)

        End Select

        ' This step runs after every pick, once the flags are set, and zeroes setdata(6) and
        ' setdata(18) before Limitchk_sensor and Limitchk_sensor2 are called.
        setdata(6) = 0      '下限値
        setdata(18) = 0     '下限値
        Call Limitchk_sensor()
        ' Low_lim and High_lim are copied into setdata(8) and setdata(9) before Limitchk_sensor2
        ' runs, because the same two variables are read again after that call to fill setdata(20)
        ' and setdata(21).
        setdata(8) = Low_lim       '下限値
        setdata(9) = High_lim      '上限値
        Call Limitchk_sensor2()
        setdata(20) = Low_lim  '下限値
        setdata(21) = High_lim '上限値
        ' Only modes 2 and 3 set Setdecmflg. DecimalPoint then equals setdata(7) when that is 0 to
        ' 3 and is 4 for any other value, so setdata(7) = 6 gives 4. Any other mode gives False
        ' and 0.
        Select Case setdata(5)
            Case 2, 3
                Setdecmflg = True
                Select Case setdata(7)
                    Case 0  '測定対象(1次側)
                        DecimalPoint = 0
                    Case 1  '測定対象(1次側)
                        DecimalPoint = 1
                    Case 2  '測定対象(1次側)
                        DecimalPoint = 2
                    Case 3  '測定対象(1次側)
                        DecimalPoint = 3
                    Case Else
                        DecimalPoint = 4
                End Select
            Case Else
                Setdecmflg = False
                DecimalPoint = 0
        End Select

        ' The second set follows the same rule, driven by setdata(17) and setdata(19) into
        ' Setdecmflg2 and DecimalPoint2. After a pick from 0 to 13 both flags agree, but
        ' DecimalPoint and DecimalPoint2 can still differ when setdata(7) and setdata(19) do.
        Select Case setdata(17)
            Case 2, 3
                Setdecmflg2 = True
                Select Case setdata(19)
                    Case 0  '測定対象(2次側)
                        DecimalPoint2 = 0
                    Case 1  '測定対象(2次側)
                        DecimalPoint2 = 1
                    Case 2  '測定対象(2次側)
                        DecimalPoint2 = 2
                    Case 3  '測定対象(2次側)
                        DecimalPoint2 = 3
                    Case Else
                        DecimalPoint2 = 4
                End Select
            Case Else
                Setdecmflg2 = False
                DecimalPoint2 = 0
        End Select

    End Sub


    ''' <summary>
    ''' This handler serves both buttons and tells them apart by sender; on either path the form
    ''' closes at the end.
    ''' </summary>
    Private Sub Cmd_Btn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Btn1.Click, Cmd_Btn2.Click
        If sender Is Cmd_Btn1 Then
            'OKボタンクリック 
            MonOPUSE_Old1 = MonOPUSE
            ' The accepted flags are stored in setdata(Com_00A1) and in the Old1 copies before the
            ' main screen is refreshed.
            setdata(Com_00A1) = MonOPUSE
            MonKeyuse1_Old1 = MonKeyuse1
            ' TypeChangeflg is set before MainDisp.SelectDispItem is called, so it is already True
            ' during the refresh.
            TypeChangeflg = True
            MainDisp.SelectDispItem()
        Else
            'CANCELボタンクリック 
            'キャンセルOPSET
            MonOPUSE = MonOPUSE_Old
            ' Restoring from the _Old copies taken in Load undoes every flag change made by any
            ' number of picks while the form was open.
            MonKeyuse1 = MonKeyuse1_Old
        End If

        ' Closing is the last step on both paths, after the flags have been kept or restored.
        Me.Close()
    End Sub

End Class
