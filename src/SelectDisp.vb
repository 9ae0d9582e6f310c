''' <summary>
''' Shows one setting as a column of radio buttons and writes the chosen index back into the shared
''' setdata array. On load, the global SetNo picks the setting. That choice fixes the number of
''' options (ItemNo is the last index) and the resource number their labels start from. The value
''' already in setdata(SetNo) is pre-checked and remembered. On OK, an unchanged choice just closes
''' the form. A new choice sets datachengeflg and then either prepares a DOSET send when online, or
''' offline recomputes default limits, the B7 copies in setdata(17) to setdata(21) and the
''' decimal-point settings before calling MainDisp.SelectDispItem.
''' </summary>
Public Class SelectDisp
    ''' <summary>
    ''' Holds the buttons built in Load. It is redimensioned to 61 slots, but only indexes 0 to
    ''' ItemNo are created, and Button1_Click scans exactly that range.
    ''' </summary>
    Public MyRadioButtones() As RadioButton ' ラジオボタン配列変数
    ''' <summary>
    ''' The value of setdata(SetNo) when the form opened. Button1_Click compares against it to tell
    ''' a real change from a re-confirmation.
    ''' </summary>
    Private OldChkNo As Short
    Private Sub SelectDisp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Resno As Short
        Dim I As Short
        ' ItemNo is the highest option index, so the form shows ItemNo + 1 buttons. Resno is the
        ' resource number of the first label.
        Select Case SetNo
            Case 5
                ItemNo = 3
                Resno = 418
                Lbl_Type.Text = My.Resources.btn005
            Case 6
                ' For SetNo 6 the option list depends on the type held in setdata(5), and labels
                ' come from the srenge resources instead of msg. For example, type 2 gives seven
                ' buttons labelled srenge36 to srenge42.
                Select Case setdata(5)
                    Case 0 : ItemNo = 29 : Resno = 0
                    Case 1 : ItemNo = 5 : Resno = 30
                    Case 2 : ItemNo = 6 : Resno = 36
                    Case 3 : ItemNo = 8 : Resno = 43
                End Select
                Lbl_Type.Text = My.Resources.btn006
            Case 7
                ' Types 0 and 1 offer two choices and types 2 and 3 offer four, matching the
                ' DecimalPoint values 0-1 and 0-3 that Button1_Click derives from setdata(7).
                Select Case setdata(5)
                    Case 0, 1
                        ItemNo = 1
                    Case 2, 3
                        ItemNo = 3
                End Select
                Resno = 195
                Lbl_Type.Text = My.Resources.btn007
            Case 12
                ItemNo = 8
                Resno = 422
                Lbl_Type.Text = My.Resources.btn012
            Case 13
                ItemNo = 1
                Resno = 431
                Lbl_Type.Text = My.Resources.btn013
            Case 14
                ItemNo = 1
                Resno = 433
                Lbl_Type.Text = My.Resources.btn014
            Case 15
                ItemNo = 1
                Resno = 254 '0228
                Lbl_Type.Text = My.Resources.msg384
            Case 27
                ItemNo = 1
                Resno = 249
                Lbl_Type.Text = My.Resources.btn027
            Case 29
                ItemNo = 1
                Resno = 231 '0606
                Lbl_Type.Text = My.Resources.btn029
            Case 30
                ' Bit B2 of MonOPUSE selects either five options labelled from msg357 or four
                ' options labelled from msg362.
                If (MonOPUSE And B2) = 0 Then
                    ItemNo = 4
                    Resno = 357 '0502
                Else
                    ItemNo = 3
                    Resno = 362 '0502
                End If
                Lbl_Type.Text = My.Resources.btn030
            Case 31
                ItemNo = 1
                Resno = 300
                Lbl_Type.Text = My.Resources.btn031
            Case 28
                ItemNo = 2
                Resno = 302
                Lbl_Type.Text = My.Resources.btn028
        End Select
        '===============================================================
        'アイテム数(ItemNo)分の名前だわりのコントロールを実行時に作成
        '===============================================================
        ReDim MyRadioButtones(60)
        ' & binds more loosely than +, so the number is added first. With SetNo 5 (Resno 418),
        ' button 2 is labelled from msg420. LoadResString keeps each label by its index.
        For I = 0 To ItemNo
            MyRadioButtones(I) = New RadioButton
            MyRadioButtones(I).Height = 16
            MyRadioButtones(I).Width = 370
            If SetNo = 6 Then
                MyRadioButtones(I).Name = "MyRadioButton" & I.ToString
                LoadResString(I) = (My.Resources.ResourceManager.GetString("srenge" & Resno + I))
                MyRadioButtones(I).Text = LoadResString(I)
            Else
                MyRadioButtones(I).Name = "MyRadioButton" & I.ToString
                LoadResString(I) = (My.Resources.ResourceManager.GetString("msg" & Resno + I))
                MyRadioButtones(I).Text = LoadResString(I)
            End If
            Me.Controls.Add(MyRadioButtones(I))
            ' Buttons 0 to 21 form a left column at Left 16 and the rest a second column at Left
            ' 406. Both columns start at Top 40 with a 22-pixel pitch, so button 29 lands at Top
            ' 7*22+40 = 194 in the right column.
            If I < 22 Then
                MyRadioButtones(I).Left = 16
                MyRadioButtones(I).Top = (I * 22) + 40
            Else
                MyRadioButtones(I).Top = ((I - 22) * 22) + 40
                MyRadioButtones(I).Left = 406
            End If
        Next I

        ' A setdata(SetNo) outside 0 to ItemNo, left by a type with more options, checks no button.
        If setdata(SetNo) >= 0 And setdata(SetNo) <= ItemNo Then MyRadioButtones(setdata(SetNo)).Checked = True
        ' Stored even when no button could be checked, so any choice made then counts as a change.
        OldChkNo = setdata(SetNo)
    End Sub


    ''' <summary>
    ''' Writes the checked index into setdata(SetNo). If it equals OldChkNo, the form closes with no
    ''' flags set.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim I As Short

        ' If no button is checked, setdata(SetNo) keeps its value and the code still goes on to
        ' flag a change.
        For I = 0 To ItemNo
            If MyRadioButtones(I).Checked = True Then
                setdata(SetNo) = I
                If OldChkNo = setdata(SetNo) Then
                    Me.Close()
                    Exit Sub
                End If
            End If
        Next

        datachengeflg = True
        ' Online, only the send state and the scaling below are handled. High_lim and Low_lim are
        ' not copied into setdata in this branch.
        If onlineflg = True Then
            CommState = DOSET
            Call Limitchk_sensor()            'デフォルトの高、低値をセット
            '============《Ｖ１０１Ｂ　レンジ設定処理　変更》========
            If setdata(5) = 0 Or setdata(5) = 1 Then '温度・ｚｉｒｃ
                ' setdata(7) also drives DecimalPoint, so changing it rescales the stored limits.
                ' Going to 1 multiplies by 10 (250 becomes 2500, shown as 250.0), and going to 0
                ' divides by 10.
                If SetNo = 7 Then
                    Select Case setdata(7) '
                        Case 0
                            setdata(9) = setdata(9) / 10
                            setdata(8) = setdata(8) / 10
                        Case 1
                            setdata(9) = setdata(9) * 10
                            setdata(8) = setdata(8) * 10
                    End Select
                End If
                ' With B7 set, setdata(20) and setdata(21) follow the same rule, and setdata(19)
                ' is forced to the value just chosen for setdata(7).
                If (MonOPUSE And B7) = B7 Then
                    If SetNo = 7 Then
                        Select Case setdata(7) '
                            Case 0
                                setdata(19) = 0
                                setdata(21) = setdata(21) / 10
                                setdata(20) = setdata(20) / 10
                            Case 1
                                setdata(19) = 1
                                setdata(21) = setdata(21) * 10
                                setdata(20) = setdata(20) * 10
                        End Select
                    End If
                End If
            End If
            '=================================================()
        Else
            ' Offline, datachengeflg2 is also set, and a change of type, range or decimal setting
            ' rebuilds the dependent values locally.
            datachengeflg2 = True
            If SetNo = 5 Or SetNo = 6 Or SetNo = 7 Then
                ' A new type resets setdata(6) and setdata(7) to 0, since the option count differs
                ' per type and an old index may not exist in the new list.
                If SetNo = 5 Then
                    setdata(6) = 0
                    setdata(7) = 0
                End If

                ' Limitchk_sensor leaves its result in High_lim and Low_lim, which are copied here
                ' as the new high and low in setdata(9) and setdata(8).
                Call Limitchk_sensor()            'デフォルトの高、低値をセット
                setdata(9) = High_lim
                setdata(8) = Low_lim

                ' Mirrors whichever of setdata(5) to setdata(7) changed into setdata(17) to
                ' setdata(19) before Limitchk_sensor2 supplies the limits for setdata(20) and
                ' setdata(21).
                If (MonOPUSE And B7) = B7 Then
                    '次のTS-21を参考に追加1/26
                    If SetNo = 5 Then
                        setdata(17) = setdata(5)
                        setdata(18) = setdata(6)
                        setdata(19) = setdata(7)
                    End If
                    If SetNo = 6 Then
                        setdata(18) = setdata(6)
                    End If
                    If SetNo = 7 Then
                        setdata(19) = setdata(7)
                    End If
                    Call Limitchk_sensor2()            'デフォルトの高、低値をセット
                    setdata(21) = High_lim
                    setdata(20) = Low_lim
                End If

                ' Whether a decimal point is allowed depends on type and range. For type 0, ranges
                ' in the first list take DecimalPoint from setdata(7), while the thermocouple list
                ' and any other range get none.
                Select Case setdata(5)
                    Case 0
                        Select Case setdata(6)
                            Case 1, 2, 4, 5, 10, 16, 17, 19, 20, 25
                                Setdecmflg = True
                                Select Case setdata(7)
                                    Case 0 : DecimalPoint = 0
                                    Case 1 : DecimalPoint = 1
                                End Select
                            Case 3, 6, 8, 9, 11, 13, 14, 15, 18, 21, 23, 24 '熱電対
                                Setdecmflg = False : DecimalPoint = 0
                            Case Else
                                Setdecmflg = False : DecimalPoint = 0
                        End Select

                        If ((MonOPUSE And B7) = B7) Then
                            Select Case setdata(6)
                                Case 1, 2, 4, 5, 10, 16, 17, 19, 20, 25
                                    Setdecmflg2 = True
                                    Select Case setdata(7)
                                        Case 0 : DecimalPoint2 = 0
                                        Case 1 : DecimalPoint2 = 1
                                    End Select
                                Case 3, 6, 8, 9, 11, 13, 14, 15, 18, 21, 23, 24 '熱電対
                                    Setdecmflg2 = False : DecimalPoint2 = 0
                                Case Else
                                    Setdecmflg2 = False : DecimalPoint2 = 0
                            End Select
                        End If

                    ' Type 1 allows a decimal point only for ranges 1 and 4; every other range
                    ' gets DecimalPoint 0.
                    Case 1

                        Select Case setdata(6)
                            Case 1, 4
                                Setdecmflg = True
                                Select Case setdata(7)
                                    Case 0 : DecimalPoint = 0
                                    Case 1 : DecimalPoint = 1
                                End Select
                            Case 2, 3
                                Setdecmflg = False
                                DecimalPoint = 0
                            Case Else
                                Setdecmflg = False : DecimalPoint = 0
                        End Select

                        If (MonOPUSE And B7) = B7 Then
                            Select Case setdata(6)
                                Case 1, 4
                                    Setdecmflg2 = True
                                    Select Case setdata(7)
                                        Case 0 : DecimalPoint2 = 0
                                        Case 1 : DecimalPoint2 = 1
                                    End Select
                                Case 2, 3
                                    Setdecmflg2 = False
                                    DecimalPoint2 = 0
                                Case Else
                                    Setdecmflg2 = False : DecimalPoint2 = 0
                            End Select
                        End If

                    ' Types 2 and 3 always allow one. DecimalPoint is setdata(7) for values 0 to 3
                    ' and 4 for anything else, so setdata(7) = 5 gives 4. The B7 set reads
                    ' setdata(19) instead.
                    Case 2, 3
                        Setdecmflg = True
                        Select Case setdata(7)
                            Case 0
                                DecimalPoint = 0
                            Case 1
                                DecimalPoint = 1
                            Case 2
                                DecimalPoint = 2
                            Case 3
                                DecimalPoint = 3
                            Case Else
                                DecimalPoint = 4
                        End Select

                        If ((MonOPUSE And B7) = B7) Then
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
                        End If
                End Select
            End If
            '=================================================()

            '============《Ｖ１０１Ｂ　レンジ設定処理　変更》========
            If setdata(5) = 0 Or setdata(5) = 1 Then '温度・ｚｉｒｃ
                ' Runs after the defaults are written above, so for SetNo 7 the fresh defaults in
                ' setdata(8), setdata(9) and, with B7, setdata(20) and setdata(21) are what get
                ' scaled by 10.
                If SetNo = 7 Then
                    Select Case setdata(7) '
                        Case 0
                            setdata(9) = setdata(9) / 10
                            setdata(8) = setdata(8) / 10
                        Case 1
                            setdata(9) = setdata(9) * 10
                            setdata(8) = setdata(8) * 10
                    End Select
                End If
                If (MonOPUSE And B7) = B7 Then
                    If SetNo = 7 Then
                        Select Case setdata(7) '
                            Case 0
                                setdata(19) = 0
                                setdata(21) = setdata(21) / 10
                                setdata(20) = setdata(20) / 10
                            Case 1
                                setdata(19) = 1
                                setdata(21) = setdata(21) * 10
                                setdata(20) = setdata(20) * 10
                        End Select
                    End If
                End If
            End If
            '=================================================()

            If SetNo = 15 Then
                ' Only bit B11 of MonCH1STATUS follows setdata(15); other bits are kept.
                If setdata(15) = 1 Then
                    MonCH1STATUS = MonCH1STATUS Or B11
                Else
                    MonCH1STATUS = MonCH1STATUS And (Not B11)
                End If
            End If

            ' Called only in the offline branch, once setdata and the decimal settings are final.
            MainDisp.SelectDispItem()
        End If '0618

        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without touching setdata, since values are written only by Button1_Click.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
