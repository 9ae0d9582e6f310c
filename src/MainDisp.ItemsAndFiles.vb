' Drives the main window's item panel from the setting array and the controller status. The
' ItemDisplay routines test option bits in MonOPUSE, MonKeyuse1 and MonCH1STATUS, along with
' selected setdata values. They show or hide matching BtnSets, Lbls and LblTs entries and record
' each result in VisibleSet, while the three Display routines refresh label text from
' Hedar.MakeTextdata. The click handlers turn a button name into an item number in SetNo, copy the
' current value into setdata2 and open the dialog that the item belongs to. The menu handlers save
' and load setdata(1) to setdata(40) as a text file, and statecomchk and the upload handler set
' CommState to DOALLREAD.
Imports Microsoft.Win32
Imports System.Runtime.InteropServices.Marshal
Imports Shinkocomm


Partial Public Class MainDisp
    Inherits System.Windows.Forms.Form

#Region "メインメニュー　-> 表示制御"

    '-------------------------------------------------------------------------------
    '   表示制御テーブルによるアイテムの表示制御
    '
    '   <argument>      なし
    '   <return>        なし
    '-------------------------------------------------------------------------------
    Public Sub ItemDisplay1()

        '   CH2 使用/不使用
        If (MonKeyuse1 And B3) = B3 Then
            '   CH2不使用の場合
            '   設定値、測定値項目を非表示

            'メインタブへリンクする配列の数を変更
            BtnSets(5).Visible = False
            ' Only items 5 and 6 are hidden in this branch. The CH2 items 17 to 26 keep whatever
            ' visibility they had unless the B7 block at the end changes them.
            Lbls(5).Visible = False
            VisibleSet(5) = False
            BtnSets(6).Visible = False
            Lbls(6).Visible = False
            VisibleSet(6) = False

            '測定値グループボックス
            GrbMainCH2.Visible = False
            'メインタブ制御
            Me._tabPageManager.ChangeTabPageVisible(1, False)
        Else
            '   CH2使用中の場合
            '   設定値、測定値項目を表示
            If (MonOPUSE And B2) = 0 Then
                'メインタブへリンクする配列の数を変更
                BtnSets(19).Visible = True
                ' With bit B2 of MonOPUSE clear, the CH2 items 19, 22, 23 and 26 are shown, and
                ' items 22 and 23 also toggle their LblTs entry. ItemDisplay3 may hide 19 or 26
                ' again, depending on setdata(17) and setdata(18).
                Lbls(19).Visible = True
                VisibleSet(19) = True
                BtnSets(22).Visible = True
                Lbls(22).Visible = True
                LblTs(22).Visible = True
                VisibleSet(22) = True
                BtnSets(23).Visible = True
                Lbls(23).Visible = True
                LblTs(23).Visible = True
                VisibleSet(23) = True
                BtnSets(26).Visible = True
                Lbls(26).Visible = True
                VisibleSet(26) = True
                '測定値グループボックスの表示
                GrbMainCH2.Visible = True
                ' The five labels are set visible one by one, not just the group box, because the
                ' B7 block below hides them while keeping the box shown.
                LblCH2PV1.Visible = True
                LblCH2PV.Visible = True
                LblTani2.Visible = True
                Lbl_UP2.Visible = True
                Lbl_DOWN2.Visible = True
                'メインタブ制御
                Me._tabPageManager.ChangeTabPageVisible(1, True)
            Else
                ' With B2 set, the CH2 measurement box and tab page 1 are hidden, and items 19,
                ' 22, 23 and 26 are left as they were.
                GrbMainCH2.Visible = False
                Me._tabPageManager.ChangeTabPageVisible(1, False)
            End If

            ' Bits B3, B4 and B5 are tested as a combination. With none set, items 5, 6, 17 and 18
            ' are shown. Exactly B3, exactly B4, B3 with B4, or exactly B5 hide 5 and 17 but show
            ' 6 and 18, and B3 with B5 hides all four. B4 with B5, with or without B3, matches no
            ' branch and leaves the four items unchanged. For example, MonOPUSE with only B4 set
            ' takes the third branch.
            If (MonOPUSE And B3) = 0 And (MonOPUSE And B4) = 0 And (MonOPUSE And B5) = 0 Then

                BtnSets(5).Visible = True
                Lbls(5).Visible = True
                VisibleSet(5) = True

                BtnSets(6).Visible = True
                Lbls(6).Visible = True
                VisibleSet(6) = True

                BtnSets(17).Visible = True
                Lbls(17).Visible = True
                VisibleSet(17) = True

                BtnSets(18).Visible = True
                Lbls(18).Visible = True
                VisibleSet(18) = True

            ElseIf (MonOPUSE And B3) = B3 And (MonOPUSE And B4) = 0 And (MonOPUSE And B5) = 0 Then
                BtnSets(5).Visible = False
                Lbls(5).Visible = False
                VisibleSet(5) = False

                BtnSets(6).Visible = True
                Lbls(6).Visible = True
                VisibleSet(6) = True

                BtnSets(17).Visible = False
                Lbls(17).Visible = False
                VisibleSet(17) = False

                BtnSets(18).Visible = True
                Lbls(18).Visible = True
                VisibleSet(18) = True

            ElseIf (MonOPUSE And B3) = 0 And (MonOPUSE And B4) = B4 And (MonOPUSE And B5) = 0 Then

                BtnSets(5).Visible = False
                Lbls(5).Visible = False
                VisibleSet(5) = False

                BtnSets(6).Visible = True
                Lbls(6).Visible = True
                VisibleSet(6) = True

                BtnSets(17).Visible = False
                Lbls(17).Visible = False
                VisibleSet(17) = False

                BtnSets(18).Visible = True
                Lbls(18).Visible = True
                VisibleSet(18) = True


            ElseIf (MonOPUSE And B3) = B3 And (MonOPUSE And B4) = B4 And (MonOPUSE And B5) = 0 Then

                ' This combination also writes setdata(5) = 2, which ItemDisplay3 treats as its
                ' Case 2: item 7 shown and item 14 hidden. Because this changes data and not only
                ' display, ItemDisplay3 gives a different result depending on whether this routine
                ' ran before it.
                setdata(5) = 2
                BtnSets(5).Visible = False
                Lbls(5).Visible = False
                VisibleSet(5) = False

                BtnSets(6).Visible = True
                Lbls(6).Visible = True
                VisibleSet(6) = True

                BtnSets(17).Visible = False
                Lbls(17).Visible = False
                VisibleSet(17) = False

                BtnSets(18).Visible = True
                Lbls(18).Visible = True
                VisibleSet(18) = True
            ElseIf (MonOPUSE And B3) = 0 And (MonOPUSE And B4) = 0 And (MonOPUSE And B5) = B5 Then

                BtnSets(5).Visible = False
                Lbls(5).Visible = False
                VisibleSet(5) = False

                BtnSets(6).Visible = True
                Lbls(6).Visible = True
                VisibleSet(6) = True

                BtnSets(17).Visible = False
                Lbls(17).Visible = False
                VisibleSet(17) = False

                BtnSets(18).Visible = True
                Lbls(18).Visible = True
                VisibleSet(18) = True

            ElseIf (MonOPUSE And B3) = B3 And (MonOPUSE And B4) = 0 And (MonOPUSE And B5) = B5 Then

                ' B3 with B5 is the only combination that also hides items 6 and 18.
                BtnSets(5).Visible = False
                Lbls(5).Visible = False
                VisibleSet(5) = False

                BtnSets(6).Visible = False
                Lbls(6).Visible = False
                VisibleSet(6) = False

                BtnSets(17).Visible = False
                Lbls(17).Visible = False
                VisibleSet(17) = False

                BtnSets(18).Visible = False
                Lbls(18).Visible = False
                VisibleSet(18) = False

            End If
        End If


        ' Bit B7 is tested after, and independently of, the CH2 use flag, so it overrides both
        ' branches above. Items 5 and 6 are forced visible, the CH2 items 17, 18, 19, 22, 23 and
        ' 26 are hidden, and tab page 1 is shown even when MonKeyuse1 marks CH2 as unused.
        If (MonOPUSE And B7) = B7 Then

            BtnSets(5).Visible = True
            Lbls(5).Visible = True
            VisibleSet(5) = True
            BtnSets(6).Visible = True
            Lbls(6).Visible = True
            VisibleSet(6) = True
            BtnSets(17).Visible = False
            Lbls(17).Visible = False
            VisibleSet(17) = False
            BtnSets(18).Visible = False
            Lbls(18).Visible = False
            VisibleSet(18) = False

            BtnSets(19).Visible = False
            Lbls(19).Visible = False
            VisibleSet(19) = False

            BtnSets(22).Visible = False
            Lbls(22).Visible = False
            LblTs(22).Visible = False
            VisibleSet(22) = False
            BtnSets(23).Visible = False
            Lbls(23).Visible = False
            LblTs(23).Visible = False
            VisibleSet(23) = False
            BtnSets(26).Visible = False
            Lbls(26).Visible = False
            VisibleSet(26) = False
            '測定値グループボックスの表示
            GrbMainCH2.Visible = True
            ' The CH2 box stays visible, but these five value, unit and up/down labels are hidden
            ' inside it.
            LblCH2PV1.Visible = False
            LblCH2PV.Visible = False
            LblTani2.Visible = False
            Lbl_UP2.Visible = False
            Lbl_DOWN2.Visible = False
            'メインタブ制御
            Me._tabPageManager.ChangeTabPageVisible(1, True)

        End If

    End Sub

    '-------------------------------------------------------------------------------
    '   表示制御テーブルによるアイテムの表示制御
    '
    '   <argument>      なし
    '   <return>        なし
    '-------------------------------------------------------------------------------
    Public Sub ItemDisplay3()

        '   CH1プログラム制御タイプ  温度/流量/温度(流量)
        Select Case setdata(5)
            ' setdata(5) selects which items apply for CH1. Values other than 0 to 3 match no case
            ' and leave items 7, 14, 20 and 21 as they were.
            Case 0

                ' Items 14, 20 and 21 are shown in both branches, and only item 7 depends on
                ' setdata(6). For example, setdata(6) = 10 shows item 7, while setdata(6) = 3
                ' hides it.
                Select Case setdata(6)
                    Case 1, 2, 4, 5, 10, 16, 17, 19, 20, 25
                        BtnSets(7).Visible = True
                        Lbls(7).Visible = True
                        VisibleSet(7) = True

                        BtnSets(14).Visible = True
                        Lbls(14).Visible = True
                        VisibleSet(14) = True

                        BtnSets(20).Visible = True
                        Lbls(20).Visible = True
                        LblTs(20).Visible = True
                        VisibleSet(20) = True

                        BtnSets(21).Visible = True
                        Lbls(21).Visible = True
                        LblTs(21).Visible = True
                        VisibleSet(21) = True
                    Case Else
                        BtnSets(7).Visible = False
                        Lbls(7).Visible = False
                        VisibleSet(7) = False

                        BtnSets(14).Visible = True
                        Lbls(14).Visible = True
                        VisibleSet(14) = True

                        BtnSets(20).Visible = True
                        Lbls(20).Visible = True
                        LblTs(20).Visible = True
                        VisibleSet(20) = True

                        BtnSets(21).Visible = True
                        Lbls(21).Visible = True
                        LblTs(21).Visible = True
                        VisibleSet(21) = True

                End Select

            Case 1
                ' This case tests Hedar.setdata(6). Item 7 is shown only for 1 or 4, while 14, 20
                ' and 21 are shown either way.
                Select Case Hedar.setdata(6)
                    Case 1, 4
                        BtnSets(7).Visible = True
                        Lbls(7).Visible = True
                        VisibleSet(7) = True
                        BtnSets(14).Visible = True
                        Lbls(14).Visible = True
                        VisibleSet(14) = True
                        BtnSets(20).Visible = True
                        Lbls(20).Visible = True
                        LblTs(20).Visible = True
                        VisibleSet(20) = True
                        BtnSets(21).Visible = True
                        Lbls(21).Visible = True
                        LblTs(21).Visible = True
                        VisibleSet(21) = True
                    Case Else
                        BtnSets(7).Visible = False
                        Lbls(7).Visible = False
                        VisibleSet(7) = False
                        BtnSets(14).Visible = True
                        Lbls(14).Visible = True
                        VisibleSet(14) = True
                        BtnSets(20).Visible = True
                        Lbls(20).Visible = True
                        LblTs(20).Visible = True
                        VisibleSet(20) = True
                        BtnSets(21).Visible = True
                        Lbls(21).Visible = True
                        LblTs(21).Visible = True
                        VisibleSet(21) = True
                End Select
            ' Values 2 and 3 show item 7 and hide item 14 unconditionally. Items 20 and 21 change
            ' only when bit B7 is set: they are shown for setdata(17) of 0 or 1 and hidden
            ' otherwise. With B7 clear they keep their previous state.
            Case 2, 3
                BtnSets(7).Visible = True
                Lbls(7).Visible = True
                VisibleSet(7) = True
                BtnSets(14).Visible = False
                Lbls(14).Visible = False
                VisibleSet(14) = False
                If (MonOPUSE And B7) = B7 Then
                    Select Case setdata(17)
                        Case 0, 1
                            BtnSets(20).Visible = True
                            Lbls(20).Visible = True
                            LblTs(20).Visible = True
                            VisibleSet(20) = True
                            BtnSets(21).Visible = True
                            Lbls(21).Visible = True
                            LblTs(21).Visible = True
                            VisibleSet(21) = True
                        Case Else
                            BtnSets(20).Visible = False
                            Lbls(20).Visible = False
                            LblTs(20).Visible = False
                            VisibleSet(20) = False
                            BtnSets(21).Visible = False
                            Lbls(21).Visible = False
                            LblTs(21).Visible = False
                            VisibleSet(21) = False
                    End Select

                End If
        End Select

        '   PID制御方式  PID/PI
        If (MonOPUSE And B2) = 0 Then

            ' This block mirrors the CH1 one for CH2. setdata(17) and setdata(18) take the roles
            ' of setdata(5) and setdata(6), and items 19 and 26 those of 7 and 14. It is skipped
            ' when B2 is set, the same condition under which ItemDisplay1 leaves these items
            ' alone.
            Select Case setdata(17)
                Case 0
                    ' Item 26 is shown either way, and the list decides item 19: setdata(18) = 25
                    ' shows it and 3 hides it.
                    Select Case setdata(18)
                        Case 1, 2, 4, 5, 10, 16, 17, 19, 20, 25
                            BtnSets(19).Visible = True
                            Lbls(19).Visible = True
                            VisibleSet(19) = True
                            BtnSets(26).Visible = True
                            Lbls(26).Visible = True
                            VisibleSet(26) = True

                        Case Else
                            BtnSets(19).Visible = False
                            Lbls(19).Visible = False
                            VisibleSet(19) = False
                            BtnSets(26).Visible = True
                            Lbls(26).Visible = True
                            VisibleSet(26) = True

                    End Select

                Case 1
                    Select Case setdata(18)
                        Case 1, 4
                            BtnSets(19).Visible = True
                            Lbls(19).Visible = True
                            VisibleSet(19) = True
                            BtnSets(26).Visible = True
                            Lbls(26).Visible = True
                            VisibleSet(26) = True
                        Case Else
                            BtnSets(19).Visible = False
                            Lbls(19).Visible = False
                            VisibleSet(19) = False
                            BtnSets(26).Visible = True
                            Lbls(26).Visible = True
                            VisibleSet(26) = True
                    End Select

                ' Values 2 and 3 show item 19 and hide item 26. Any other setdata(17) value leaves
                ' both untouched.
                Case 2, 3
                    BtnSets(19).Visible = True
                    Lbls(19).Visible = True
                    VisibleSet(19) = True
                    BtnSets(26).Visible = False
                    Lbls(26).Visible = False
                    VisibleSet(26) = False

            End Select

        End If


        '       AT方式  On/Off
        If (MonOPUSE And B2) = 0 Then

            ' Item 31 is hidden for setdata(30) = 4 when B2 is clear, but for setdata(30) = 3 when
            ' B2 is set. So the same stored value can give opposite results: setdata(30) = 4 with
            ' B2 set leaves item 31 visible.
            If setdata(30) = 4 Then

                BtnSets(31).Visible = False
                Lbls(31).Visible = False
                VisibleSet(31) = False
            Else
                BtnSets(31).Visible = True
                Lbls(31).Visible = True
                VisibleSet(31) = True

            End If
        Else

            If setdata(30) = 3 Then

                BtnSets(31).Visible = False
                Lbls(31).Visible = False
                VisibleSet(31) = False
            Else
                BtnSets(31).Visible = True
                Lbls(31).Visible = True
                VisibleSet(31) = True

            End If

        End If

        '   CH1：流量入力　/ CH2：温度、流量(入力)、流量(換算)の表示 (CH1 温度/流量/温度(流量)制御)
        If (MonOPUSE And B3) = B3 And (MonOPUSE And B4) = 0 And (MonOPUSE And B5) = B5 Then

            ' Exactly B3 with B5, the combination under which ItemDisplay1 hides items 5, 6, 17
            ' and 18, overrides the choices made above. Items 7 and 19 are shown and 14 and 26
            ' hidden, whatever setdata(5) and setdata(17) hold. These lines write through
            ' Hedar.VisibleSet.
            BtnSets(7).Visible = True
            Lbls(7).Visible = True
            Hedar.VisibleSet(7) = True

            BtnSets(14).Visible = False
            Lbls(14).Visible = False
            Hedar.VisibleSet(14) = False

            BtnSets(19).Visible = True
            Lbls(19).Visible = True
            Hedar.VisibleSet(19) = True
            BtnSets(26).Visible = False
            Lbls(26).Visible = False
            Hedar.VisibleSet(26) = False
        End If

        ' Called last, so item 16 reflects status bit B11 after all other items have been set.
        AUTO_MANUALDisplay()

    End Sub

    '-------------------------------------------------------------------------------
    '   表示制御テーブルによる手動/自動の表示制御
    '
    '   <argument>      なし
    '   <return>        なし
    '-------------------------------------------------------------------------------
    Public Sub AUTO_MANUALDisplay()
        ' Bit B11 of MonCH1STATUS decides whether item 16 and its LblTs entry appear. Label 15 is
        ' refreshed in both cases but label 16 only while it is shown, so a hidden item 16 keeps
        ' its last text. statecomchk calls this routine each time it runs.
        If (MonCH1STATUS And B11) = B11 Then
            BtnSets(16).Visible = True
            Lbls(16).Visible = True
            LblTs(16).Visible = True
            VisibleSet(16) = True
            Lbls(15).Text = Hedar.MakeTextdata(15)
            Lbls(16).Text = Hedar.MakeTextdata(16)
        Else
            BtnSets(16).Visible = False
            Lbls(16).Visible = False
            LblTs(16).Visible = False
            VisibleSet(16) = False
            Lbls(15).Text = Hedar.MakeTextdata(15)
        End If
    End Sub
#End Region

#Region "CH1用設定値表示"

    '----------------------------------------------------------------------
    '   プロセスタイプ、スパン設定の表示
    '
    '   <argument>      なし
    '
    '   <return>        なし
    '----------------------------------------------------------------------
    Public Sub CH1Display()

        ' Together with CH2Display and OtherDisplay, this covers label indices 1 to 31 exactly
        ' once. This routine takes 1, 2 and 5 to 16, CH2Display takes 3, 4 and 17 to 26, and
        ' OtherDisplay takes 27 to 31. Only text is set here; visibility is left to the
        ' ItemDisplay routines.
        Lbls(1).Text = Hedar.MakeTextdata(1)
        Lbls(2).Text = Hedar.MakeTextdata(2)
        Lbls(5).Text = Hedar.MakeTextdata(5)
        Lbls(6).Text = Hedar.MakeTextdata(6)
        Lbls(7).Text = Hedar.MakeTextdata(7)
        Lbls(8).Text = Hedar.MakeTextdata(8)
        Lbls(9).Text = Hedar.MakeTextdata(9)
        Lbls(10).Text = Hedar.MakeTextdata(10)
        Lbls(11).Text = Hedar.MakeTextdata(11)
        Lbls(12).Text = Hedar.MakeTextdata(12)
        Lbls(13).Text = Hedar.MakeTextdata(13)
        Lbls(14).Text = Hedar.MakeTextdata(14)
        Lbls(15).Text = Hedar.MakeTextdata(15)
        Lbls(16).Text = Hedar.MakeTextdata(16)

    End Sub

#End Region

#Region "CH2用設定値表示"

    '----------------------------------------------------------------------
    '   プロセスタイプ、スパン設定の表示
    '
    '   <argument>      なし
    '
    '   <return>        なし
    '----------------------------------------------------------------------
    Public Sub CH2Display()

        ' Indices 3 and 4 belong here even though they sit between CH1 indices. CH2Para_Click
        ' groups them the same way, opening SettingDisp2 for them.
        Lbls(3).Text = Hedar.MakeTextdata(3)
        Lbls(4).Text = Hedar.MakeTextdata(4)
        Lbls(17).Text = Hedar.MakeTextdata(17)
        Lbls(18).Text = Hedar.MakeTextdata(18)
        Lbls(19).Text = Hedar.MakeTextdata(19)
        Lbls(20).Text = Hedar.MakeTextdata(20)
        Lbls(21).Text = Hedar.MakeTextdata(21)
        Lbls(22).Text = Hedar.MakeTextdata(22)
        Lbls(23).Text = Hedar.MakeTextdata(23)
        Lbls(24).Text = Hedar.MakeTextdata(24)
        Lbls(25).Text = Hedar.MakeTextdata(25)
        Lbls(26).Text = Hedar.MakeTextdata(26)


    End Sub

#End Region

#Region "その他の設定値表示"

    '----------------------------------------------------------------------
    '   その他設定の表示
    '
    '   <argument>      なし
    '
    '   <return>        なし
    '----------------------------------------------------------------------
    Public Sub OtherDisplay()

        ' Label 31 gets its text even while ItemDisplay3 has it hidden, so the text is already
        ' current if the item is shown again.
        Lbls(27).Text = Hedar.MakeTextdata(27)
        Lbls(28).Text = Hedar.MakeTextdata(28)
        Lbls(29).Text = Hedar.MakeTextdata(29)
        Lbls(30).Text = Hedar.MakeTextdata(30)
        Lbls(31).Text = Hedar.MakeTextdata(31)


    End Sub
#End Region

#Region "CH1設定処理(設定項目選択画面の表示)"
    '-------------------------------------------------------------------------------
    '   CH1設定処理(設定項目選択画面の表示)
    '
    '   <argument>      sender
    '                   e
    '
    '   <return>        なし
    '-------------------------------------------------------------------------------
    Private Sub CH1Para_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        STDComm.EventsCheck = True

        Dim btnName As String

        btnName = CType(sender, Button).Name
        ' Mid takes characters 8 to 10 of the button name, and Val reads their leading digits. For
        ' a name whose characters from the eighth onward are "14", SetNo becomes 14. With no
        ' leading digit Val gives 0, which matches no case below. SetNo is assigned here, not
        ' declared, so it keeps the item number after the handler returns.
        SetNo = CType(Val(Mid(btnName, 8, 3)), Short)
        ' Item numbers are grouped by the dialog they open: SelectDisp, SettingDisp or
        ' ManualSetting. Numbers in none of the lists, such as 3 or 31, do nothing in this
        ' handler.
        Select Case SetNo

            Case 5, 6, 7, 12, 13, 14, 15, 27, 28, 29, 30
                init_setdata(MakeTextdata(SetNo))                                   '編集領域にデータセット
                ' setdata2 receives the item's current value before the dialog opens, holding the
                ' value the edit started from.
                setdata2(SetNo) = setdata(SetNo)

                Try
                    ' The Finally block disposes the dialog even when ShowDialog throws.
                    SelectDisp.ShowDialog()
                Finally
                    If SelectDisp IsNot Nothing Then
                        SelectDisp.Dispose()
                    End If
                End Try
            Case 1, 2, 8, 9, 10, 11
                If SetNo = 16 Then
                    Hedar.ManualSetFlg = True
                Else
                    Hedar.ManualSetFlg = False
                End If
                init_setdata(MakeTextdata(SetNo))

                setdata2(SetNo) = setdata(SetNo)

                ' ChangeData is emptied so the dialog opens with a blank entry box.
                SettingDisp.ChangeData.Text = ""
                Try
                    SettingDisp.ShowDialog()
                Finally
                    If SettingDisp IsNot Nothing Then
                        SettingDisp.Dispose()
                    End If
                End Try

            ' Item 16, the one AUTO_MANUALDisplay shows or hides by status bit B11, has its own
            ' dialog, ManualSetting.
            Case 16
                init_setdata(MakeTextdata(SetNo))
                setdata2(SetNo) = setdata(SetNo)
                ManualSetting.ChangeData.Text = ""
                ManualSetting.DispSetdata.Select()
                Try
                    ManualSetting.ShowDialog()
                Finally
                    If ManualSetting IsNot Nothing Then
                        ManualSetting.Dispose()
                    End If
                End Try

        End Select

    End Sub
#End Region

#Region "CH2設定処理(設定項目選択画面の表示)"
    '-------------------------------------------------------------------------------
    '   CH2設定処理(設定項目選択画面の表示)
    '
    '   <argument>      sender
    '                   e
    '
    '   <return>        なし
    '-------------------------------------------------------------------------------
    Private Sub CH2Para_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        STDComm.EventsCheck = True

        Dim btnName As String

        btnName = CType(sender, Button).Name
        ' This uses the same name parsing as CH1Para_Click, but the cases below cover only CH2
        ' item numbers.
        SetNo = CType(Val(Mid(btnName, 8, 3)), Short)
        Select Case SetNo
            ' Items 17, 18, 19, 24, 25 and 26 open SelectDisp2, and 3, 4 and 20 to 23 open
            ' SettingDisp2, the CH2 counterparts of the CH1 split. Any other number does nothing.
            Case 17, 18, 19, 24, 25, 26
                init_setdata(MakeTextdata(SetNo))                                   '編集領域にデータセット
                setdata2(SetNo) = setdata(SetNo)
                Try
                    SelectDisp2.ShowDialog()
                Finally
                    If SelectDisp2 IsNot Nothing Then
                        SelectDisp2.Dispose()
                    End If
                End Try
            Case 3, 4, 20, 21, 22, 23
                init_setdata(MakeTextdata(SetNo))                                   '編集領域にデータセット
                setdata2(SetNo) = setdata(SetNo)
                SettingDisp2.ChangeData.Text = ""
                Try
                    SettingDisp2.ShowDialog()
                Finally
                    If SettingDisp2 IsNot Nothing Then
                        SettingDisp2.Dispose()
                    End If
                End Try
        End Select

    End Sub


#End Region

#Region "通信状態監視"
    '-------------------------------------------------------------------------------
    '   通信状態を監視する
    '
    '   <argument>      なし
    '
    '   <return>        なし
    '-------------------------------------------------------------------------------
    Public Sub statecomchk()

        STDComm.EventsCheck = True

        ' B15 is the top bit of a 16-bit status word, a Short equal to -32768. Either channel
        ' reporting it puts the link into DOALLREAD, the same state Menu_Upload_Click sets.
        If (((MonCH1STATUS And B15) = B15) Or ((MonCH2STATUS And B15) = B15)) Then
            ' The state change comes with GroupBox2flg and datachengeflg set true. This routine
            ' never clears them.
            CommState = DOALLREAD
            GroupBox2flg = True
            datachengeflg = True
        End If

        ' Power_flg is cleared only while Dummy_flg is false; with Dummy_flg true, Power_flg stays
        ' as it was.
        If Power_flg = True And Dummy_flg = False Then
            Power_flg = False
        End If

        STDComm.EventsCheck = True
        '手動設定値の表示

        AUTO_MANUALDisplay()

    End Sub
#End Region

#Region "新規ファイルの作成"
    Private Sub Menu_Save_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Menu_Save.Click

        Dim sfile As Integer
        Dim dataNo As Short
        Dim stat As FileAttribute


        With SaveFileDialog1
            Try
                ' The dialog starts in the Setdata folder under the application directory.
                ' Menu_Load uses the same folder and filter, so saved files appear there by
                ' default.
                SaveFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath & "\Setdata\"

                .Filter = "*.sdf(SEDataFile)|*.sdf"
                .DefaultExt = "sdf"

                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' Dir$ finds the chosen file only if it already exists, and only then is the
                    ' overwrite question asked.
                    If Dir$(.FileName) <> "" Then

                        Select Case MsgBox(My.Resources.msg050, MsgBoxStyle.Question + MsgBoxStyle.YesNo, Nothing)
                            Case MsgBoxResult.Yes
                                If Chengdataflg = True Then
                                    Chengdataflg = False
                                End If
                                ' stat starts at zero, so the attributes written contain no
                                ' ReadOnly flag. This is needed because every save ends by marking
                                ' the file read-only, and FileOpen in Output mode raises an error
                                ' on a read-only file.
                                stat = stat And Not FileAttribute.ReadOnly
                                System.IO.File.SetAttributes(.FileName, CType(stat, IO.FileAttributes))
                            Case MsgBoxResult.No
                                ' Answering No shows msg051 and leaves the existing file
                                ' untouched.
                                MsgBox(My.Resources.msg051, MsgBoxStyle.OkOnly, Nothing)
                                Exit Sub
                        End Select
                    End If

                    sfile = FreeFile()
                    FileOpen(sfile, .FileName, OpenMode.Output)

                    ' Indices 1 to 40 are written one value per line with WriteLine, and index 0
                    ' is not saved. Menu_Load reads back exactly 40 values in the same order.
                    For dataNo = 1 To 40
                        WriteLine(sfile, setdata(dataNo))
                    Next
                    FileClose(sfile)
                    ' The file is left read-only after each successful save, which is why
                    ' overwriting it needs the attribute change above.
                    System.IO.File.SetAttributes(.FileName, System.IO.FileAttributes.ReadOnly)
                End If
            Catch se As System.Exception
                ' Any exception from the dialog, the file write or the attribute change ends here
                ' with one combined error message.
                MsgBox(My.Resources.msg435 & vbCrLf & My.Resources.msg437, MsgBoxStyle.Critical, My.Resources.msg014)
            End Try
        End With

    End Sub
#End Region

#Region "設定ファイルの読込"
    Private Sub Menu_Load_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Menu_Load.Click
        Dim sfile As Integer
        Dim rdata As Integer
        Dim dataNo As Integer

        ' Loading is refused with msg052 while onlineflg is true, so this handler replaces setdata
        ' only when offline.
        If onlineflg = False Then

            With OpenFileDialog1
                Try
                    OpenFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath & "\Setdata\"
                    .Filter = "*.sdf(SEDataFile)|*.sdf"
                    .DefaultExt = ".sdf"
                    ' FileName is cleared so the dialog does not open with a previously chosen
                    ' name.
                    .FileName = ""
                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        sfile = FreeFile()
                        FileOpen(sfile, .FileName, OpenMode.Input)
                        ' Values go into setdata(1) to setdata(40), the same range Menu_Save
                        ' writes, and setdata(0) is left as it was.
                        For dataNo = 1 To 40
                            Input(sfile, rdata)
                            ' CType raises an OverflowException for a value outside -32768 to
                            ' 32767, and Input raises an error at end of file when fewer than 40
                            ' values are present. Both land in the Catch, which closes the file,
                            ' and the values already read stay in setdata.
                            setdata(dataNo) = CType(rdata, Short)
                            ' When the slot number equals Com_00A1, the loaded value also becomes
                            ' MonOPUSE. The option bits that ItemDisplay1 and ItemDisplay3 test
                            ' then follow the file instead of keeping their earlier value.
                            If dataNo = Com_00A1 Then
                                MonOPUSE = setdata(dataNo)
                            End If
                        Next
                        FileClose(sfile)

                        ' These four flags and SelectDispItem run only after all 40 values were
                        ' read. A failed read jumps to the Catch and skips them.
                        datachengeflg = True
                        datachengeflg2 = True
                        TypeChangeflg = True
                        Data_Clicklflg = True
                        SelectDispItem()                                  '   メインメニュー 表示制御
                    End If
                Catch se As System.Exception
                    ' The file is closed here as well, because an error inside the loop skips the
                    ' FileClose above.
                    FileClose(sfile)
                    MsgBox(My.Resources.msg436 & vbCrLf & My.Resources.msg438, MsgBoxStyle.Critical, My.Resources.msg014)

                End Try
            End With
        Else
            MsgBox(My.Resources.msg052, MsgBoxStyle.OkOnly, Nothing)
        End If
    End Sub
#End Region

#Region "設定変更をコントローラにUpload"
    Private Sub Menu_Upload_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Menu_Upload.Click
        Dim ret As Integer

        ' When offline, the handler beeps and returns before asking for confirmation.
        If onlineflg = False Then
            MsgBox(My.Resources.msg053, MsgBoxStyle.OkOnly, Nothing)
            Beep()
            Exit Sub
        End If

        ' MsgBox returns a MsgBoxResult, which is stored in an Integer and compared with
        ' MsgBoxResult.Yes below.
        ret = MsgBox(My.Resources.msg060, MsgBoxStyle.Question + MsgBoxStyle.YesNo, Nothing)

        If ret = MsgBoxResult.Yes Then
            Beep()
            ' No data is sent here. The handler only stops Timer_Main, raises TypeChangeflg and
            ' sets CommState to DOALLREAD, the same state statecomchk sets.
            Timer_Main.Enabled = False
            TypeChangeflg = True
            CommState = DOALLREAD
        Else
            ' Answering No only beeps; CommState, TypeChangeflg and Timer_Main stay unchanged.
            Beep()
            Exit Sub
        End If
    End Sub
#End Region

#Region "Designerで操作されたコントロールの扱い"

#End Region

End Class
