''' <summary>
''' A dialog that lists the options of one setting, picked by the shared SetNo, as radio buttons and
''' writes the chosen index back into the shared setdata array. Load fills ItemNo and the button
''' texts, checks the button matching the stored value and records it in OldChkNo. Button1 stores
''' the checked index. If it differs from OldChkNo, it raises the change flags and adjusts dependent
''' settings before closing. The online path calls Limitchk_sensor2; the other path recomputes
''' limits and decimal-point flags and refreshes MainDisp. Button2 closes without writing anything.
''' </summary>
Public Class SelectDisp2
    ''' <summary>
    ''' Load sizes this to 61 slots but fills only 0 to ItemNo, and Button1 reads the same range.
    ''' </summary>
    Public MyRadioButtones() As RadioButton
    ''' <summary>
    ''' Holds setdata(SetNo) as it was on opening, so Button1 can tell whether the choice changed.
    ''' </summary>
    Dim OldChkNo As Short

    Private Sub SelectDisp2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Short
        Dim posi As Short

        ' ItemNo is the highest option index and posi is the number of the first resource string.
        ' For example, SetNo 17 gives ItemNo 3, which makes four buttons with texts msg418 to
        ' msg421.
        Select Case SetNo
            Case 17   '入力方式1
                ItemNo = 3
                posi = 418
                Lbl_Type.Text = My.Resources.btn017
            Case 18   '調整条件
                ' Option count depends on the input mode in setdata(17). Mode 2 gives seven
                ' options, srenge36 to srenge42, and mode 0 gives thirty, srenge0 to srenge29.
                Select Case setdata(17)
                    Case 0
                        ItemNo = 29
                        posi = 0
                    Case 1
                        ItemNo = 5
                        posi = 30
                    Case 2
                        ItemNo = 6
                        posi = 36
                    Case 3
                        ItemNo = 8
                        posi = 43
                End Select
                Lbl_Type.Text = My.Resources.btn018
            Case 19   '小数点桁数
                Select Case setdata(17)
                    Case 0, 1
                        ItemNo = 1
                    Case 2, 3
                        ItemNo = 3
                End Select
                posi = 195
                Lbl_Type.Text = My.Resources.btn019
            Case 24   '液晶表示項目
                ItemNo = 8
                posi = 422
                Lbl_Type.Text = My.Resources.btn024
            Case 25
                ItemNo = 1
                posi = 431
                Lbl_Type.Text = My.Resources.btn025
            Case 26
                ItemNo = 1
                posi = 433
                Lbl_Type.Text = My.Resources.btn026
        End Select

        ' 61 slots hold up to 61 options, so the largest list, ItemNo 29, fits.
        ReDim MyRadioButtones(60)
        For i = 0 To ItemNo
            MyRadioButtones(i) = New RadioButton
            MyRadioButtones(i).Height = 16
            MyRadioButtones(i).Width = 370
            If SetNo = 18 Then
                MyRadioButtones(i).Name = "MyRadioButton" & i.ToString
                ' The text is also kept in LoadResString under the same index as the button.
                LoadResString(i) = My.Resources.ResourceManager.GetString("srenge" & (posi + i))
                MyRadioButtones(i).Text = LoadResString(i)
            Else
                MyRadioButtones(i).Name = "MyRadioButton" & i.ToString
                LoadResString(i) = My.Resources.ResourceManager.GetString("msg" & (posi + i))
                MyRadioButtones(i).Text = LoadResString(i)
            End If

            Me.Controls.Add(MyRadioButtones(i))
            ' The first 22 buttons form a column at Left 16, 22 pixels apart from Top 40. Index 22
            ' and above go to a second column at Left 406, so i = 25 gets Top (25 - 22) * 22 + 40
            ' = 106.
            If i < 22 Then
                MyRadioButtones(i).Left = 16
                MyRadioButtones(i).Top = i * 22 + 40
            Else
                MyRadioButtones(i).Top = (i - 22) * 22 + 40
                MyRadioButtones(i).Left = 406
            End If
        Next
    
        ' A setdata(SetNo) outside 0 to ItemNo, left by a type with more options, checks no button.
        If setdata(SetNo) >= 0 And setdata(SetNo) <= ItemNo Then MyRadioButtones(setdata(SetNo)).Checked = True
        ' Recorded even when out of range, so any real choice then counts as a change.
        OldChkNo = setdata(SetNo)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim i As Short
        ' The checked index is written to setdata(SetNo). If it equals OldChkNo, the form closes
        ' without setting any flag. If no button is checked, setdata stays as it was but the flags
        ' below are still raised.
        For i = 0 To ItemNo
            If MyRadioButtones(i).Checked = True Then
                setdata(SetNo) = i
                '同一設定の場合Changeフラグを立てない
                If OldChkNo = setdata(SetNo) Then
                    Me.Close()
                    Exit Sub
                End If
            End If
        Next

        datachengeflg = True                        'データチェンジフラグTrue

        ' Online: Limitchk_sensor2 runs with CommState set to DOSET, then decimal changes rescale
        ' the limits.
        If onlineflg = True Then
            CommState = DOSET
            Call Limitchk_sensor2()

            If setdata(17) = 0 Or setdata(17) = 1 Then '月系統、日系統の設定の復元

                If SetNo = 19 Then      '小数点桁数（制限値が復元されている値）
                    '=========================
                    '　　　小数点
                    '=========================

                    Select Case setdata(19)
                        Case 0
                            ' "/" yields a Double and CShort rounds half to even, so 125 becomes
                            ' 12 and 135 becomes 14. Going to one decimal place multiplies by 10
                            ' instead, so 12 becomes 120.
                            setdata(21) = CShort(setdata(21) / 10)         ' 制限値復元
                            setdata(20) = CShort(setdata(20) / 10)         ' 制限値復元
                        Case 1
                            setdata(21) = setdata(21) * 10
                            setdata(20) = setdata(20) * 10
                    End Select
                End If
            End If
        Else
            '-----液晶オンライン用画面更新処理----

            datachengeflg2 = True                   '液晶データチェンジフラグTrue

            '液晶の小数点フラグ小数点文字の設定
            If SetNo = 17 Or SetNo = 18 Then
                ' A new input mode changes the option list of SetNo 18, so its old index is reset
                ' to 0 rather than reused.
                If SetNo = 17 Then
                    setdata(18) = 0                 ' 調整条件（数字リセット）
                End If
                setdata(19) = 0                     '小数点を0に設定

                ' After the call, the upper and lower limits are copied from High_lim and Low_lim.
                Call Limitchk_sensor2()
                setdata(21) = High_lim              '制限値（上限-上限）に設定
                setdata(20) = Low_lim              '制限値（下限-下限）に設定
                ' setdata(19) was just set to 0, so every branch here ends with DecimalPoint2 = 0;
                ' only Setdecmflg2 varies. A setdata(17) outside 0 to 3 leaves both flags as they
                ' were.
                Select Case setdata(17)
                    Case 0 '月系統
                        Select Case setdata(18)
                            Case 1, 2, 4, 5, 10, 16, 17, 19, 20, 25
                                Setdecmflg2 = True
                                Select Case setdata(19)
                                    Case 0
                                        DecimalPoint2 = 0
                                    Case 1
                                        DecimalPoint2 = 1
                                End Select
                            Case Else
                                Setdecmflg2 = False
                                DecimalPoint2 = 0
                        End Select

                    ' Conditions 2 and 3 and any other value get the same result, no decimal
                    ' point.
                    Case 1 '年系統　
                        Select Case setdata(18)
                            Case 1, 4
                                Setdecmflg2 = True
                                Select Case setdata(19)
                                    Case 0
                                        DecimalPoint2 = 0
                                    Case 1
                                        DecimalPoint2 = 1
                                End Select
                            Case 2, 3
                                Setdecmflg2 = False
                                DecimalPoint2 = 0
                            Case Else
                                Setdecmflg2 = False
                                DecimalPoint2 = 0
                        End Select

                    ' Modes 2 and 3 always set the decimal flag and are handled identically.
                    Case 2
                        Setdecmflg2 = True
                        Select Case setdata(19)
                            Case 0
                                DecimalPoint2 = 0
                            Case 1
                                DecimalPoint2 = 1
                            Case 2
                                DecimalPoint2 = 2
                            Case 3
                                DecimalPoint2 = 3
                            Case Else
                                DecimalPoint2 = 4
                        End Select
                    Case 3
                        Setdecmflg2 = True
                        Select Case setdata(19)
                            Case 0
                                DecimalPoint2 = 0
                            Case 1
                                DecimalPoint2 = 1
                            Case 2
                                DecimalPoint2 = 2
                            Case 3
                                DecimalPoint2 = 3
                            Case Else
                                DecimalPoint2 = 4
                        End Select
                End Select
            End If

            ' This runs only for SetNo 19, since the block above handles only 17 and 18. It
            ' rescales the limits the same way as the online path.
            If setdata(17) = 0 Or setdata(17) = 1 Then '月系統、日系統の設定の復元
                If SetNo = 19 Then      '小数点桁数（制限値が復元されている値）
                    '=========================
                    '　　　小数点
                    '=========================
                    Select Case setdata(19)
                        Case 0
                            setdata(21) = CShort(setdata(21) / 10)         ' 制限値復元
                            setdata(20) = CShort(setdata(20) / 10)         ' 制限値復元
                        Case 1
                            setdata(21) = setdata(21) * 10
                            setdata(20) = setdata(20) * 10
                    End Select
                End If
            End If

            '----------------------------------------------------------------------------
            MainDisp.SelectDispItem()
        End If

        ' Afterwards MainDisp.SelectDispItem has redrawn the main display from the updated values.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel: setdata and the change flags are left untouched.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
