' Builds and handles the 31 setting rows of the main form. Each row has a Set button, a value
' label and a trailing label, and they are spread over the CH1Para, CH2Para and TabOther pages. On
' load, each row is created, sized, named, captioned from resources, placed on a page and wired to
' one shared click handler; then connection details are filled in and the timer is started. The
' click handler reads the row number back from the button's name. It prepares that row's data with
' init_setdata and MakeTextdata, then opens the modal dialog that matches the row.
Imports Shinkocomm
Partial Public Class MainDisp
    Inherits System.Windows.Forms.Form

    Private Sub MainDisp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The arrays are sized to 31 so they can be indexed by row number 1 to 31; element 0 is
        ' never filled.
        ReDim BtnSets(31)
        ReDim Lbls(31)
        ReDim LblTs(31)
        Dim j As Integer
        For i = 0 To 30
            j = i + 1

            BtnSets(j) = New System.Windows.Forms.Button
            Lbls(j) = New System.Windows.Forms.Label
            LblTs(j) = New System.Windows.Forms.Label

            '<<コントロールプロパティ>>
            '     ボタンプロパティ
            BtnSets(j).Height = 23
            BtnSets(j).Width = 204
            BtnSets(j).BackColor = System.Drawing.Color.LightCyan
            BtnSets(j).Font = New System.Drawing.Font("MS UI Gothic", 9, FontStyle.Bold)
            '     ラベルプロパティ
            Lbls(j).Height = 22
            ' Rows 5–7, 12–15, 17–19 and 24–30 get a wide label with left-aligned text; all other
            ' rows get a narrow label with right-aligned numbers.
            Select Case j
                Case 5, 6, 7, 12 To 15, 17 To 19, 24 To 30
                    Lbls(j).Width = 200
                    Lbls(j).TextAlign = ContentAlignment.MiddleLeft
                Case Else
                    Lbls(j).Width = 73
                    Lbls(j).TextAlign = ContentAlignment.MiddleRight
            End Select
            Lbls(j).BackColor = Color.White
            Lbls(j).BorderStyle = BorderStyle.Fixed3D

            LblTs(j).TextAlign = ContentAlignment.BottomLeft
            LblTs(j).Height = 22
            LblTs(j).Width = 73

            '<<コントロールの名前付け>>
            BtnSets(j).Name = "BtnSet" & Format(j, "000")
            ' The three-digit suffix matters: BtnSets_Click reads the row number from characters
            ' 7–9 of the button name, so "BtnSet017" becomes 17. If this prefix or format changes,
            ' that parsing must change with it.
            Lbls(j).Name = "Lbl" & Format(j, "000")
            LblTs(j).Name = "LblT" & Format(j, "000")

            '<<ResoureceSets用テキスト呼び出し>>
            Dim textrc As System.Resources.ResourceManager
            textrc = My.Resources.ResourceManager
            ' Captions come from resource keys "btn001" to "btn031" and are also kept in
            ' LoadResString under the same index.
            LoadResString(j) = textrc.GetString("btn" & Format(j, "000"))
            BtnSets(j).Text = LoadResString(j)
            textrc = Nothing

            ' Page assignment: rows 1–2 and 5–16 go on CH1Para, rows 3–4 and 17–26 on CH2Para, and
            ' rows 27–31 on TabOther.
            If j = 1 Or j = 2 Then
                CH1Para.Controls.Add(BtnSets(j))
                CH1Para.Controls.Add(Lbls(j))
                CH1Para.Controls.Add(LblTs(j))
            ElseIf j = 3 Or j = 4 Then
                CH2Para.Controls.Add(BtnSets(j))
                CH2Para.Controls.Add(Lbls(j))
                CH2Para.Controls.Add(LblTs(j))
            ElseIf j < 17 Then
                CH1Para.Controls.Add(BtnSets(j))
                CH1Para.Controls.Add(Lbls(j))
                CH1Para.Controls.Add(LblTs(j))
            ElseIf j < 27 Then
                CH2Para.Controls.Add(BtnSets(j))
                CH2Para.Controls.Add(Lbls(j))
                CH2Para.Controls.Add(LblTs(j))
            Else
                TabOther.Controls.Add(BtnSets(j))
                TabOther.Controls.Add(Lbls(j))
                TabOther.Controls.Add(LblTs(j))
            End If

            '     ボタン、ラベル位置
            BtnSets(j).Left = 4
            Lbls(j).Left = 208
            LblTs(j).Left = 284
            Dim YY As Integer
            ' The row position restarts on each page. Rows 1–2 (i 0–1) take positions 0–1 on
            ' CH1Para and rows 3–4 (i 2–3) take 0–1 on CH2Para. Rows 5–16 (i 4–15) continue
            ' CH1Para at positions 2–13, rows 17–26 (i 16–25) continue CH2Para at 2–11, and rows
            ' 27–31 take positions 0–4 on TabOther.
            If i = 0 Or i = 1 Then
                YY = i Mod 20
            ElseIf i < 16 Then
                YY = (i - 2) Mod 20
            ElseIf i < 26 Then
                YY = (i - 14) Mod 20
            Else
                YY = (i - 26) Mod 20
            End If
            ' Rows are spaced 23 pixels apart. For example, row 17 (i 16) gets YY = 2 and Top = 2
            ' × 23 + 2 = 48.
            BtnSets(j).Top = YY * 23 + 2
            Lbls(j).Top = YY * 23 + 2
            LblTs(j).Top = YY * 23 + 2

            '     スイッチにイベントハンドルを追加
            AddHandler BtnSets(j).Click, AddressOf BtnSets_Click

            '     ボタン表示制御グローバル変数
            VisibleSet(j) = True

        Next

        '接続情報表示
        If stanbyflg = True Then
            ' Connection details are shown only when stanbyflg is set; otherwise the five labels
            ' are cleared.
            Lbl_Com1.Text = Port
            Lbl_Com2.Text = strAdr
            Lbl_Com3.Text = Speed
            Lbl_Com4.Text = Databit & ", " & Parity & ", " & Stopbit
            Lbl_Com5.Text = "Shinko"
        Else
            Lbl_Com1.Text = ""
            Lbl_Com2.Text = ""
            Lbl_Com3.Text = ""
            Lbl_Com4.Text = ""
            Lbl_Com5.Text = ""
        End If

        Me.Text = My.Resources.msg003
        LblTani.Text = My.Resources.msg091
        Label5.Text = My.Resources.msg076

        'TabControlの枠外を描画して消す（8/4追加）
        _tabPageManager = New TabPageManager(TabControl2)

        Limitchk_sensor()
        Limitchk_sensor2()

        ' Rows 15 and 16 are hidden after the loop, which overrides the VisibleSet = True given to
        ' every row inside it.
        BtnSets(15).Visible = False
        Lbls(15).Visible = False
        LblTs(15).Visible = False
        VisibleSet(15) = False
        BtnSets(16).Visible = False
        Lbls(16).Visible = False
        LblTs(16).Visible = False
        VisibleSet(16) = False

        ' The timer starts only after all rows exist, so anything it touches in BtnSets or Lbls is
        ' already created.
        Timer_Main.Enabled = True

        TypeChangeflg = True
    End Sub

    'Setボタン処理
    Private Sub BtnSets_Click(ByVal sender As Object, ByVal e As EventArgs)
        STDComm.EventsCheck = True
        Dim btnPath As String
        btnPath = DirectCast(sender, Button).Name
        ' "BtnSet" is six characters, so Mid from position 7 returns the three digits, and Val
        ' turns "005" into 5.
        SetNo = Val(Mid(btnPath, 7, 3))

        ' Every branch follows the same order. It first calls init_setdata with MakeTextdata for
        ' the row, then copies setdata into setdata2 for that row, then shows the matching dialog
        ' modally.
        Select Case SetNo
            Case 5, 6, 7, 12, 13, 14, 15, 27, 28, 29, 30  '１CH警報設定（単位付き）
                init_setdata(MakeTextdata(SetNo))
                setdata2(SetNo) = setdata(SetNo)

                Try
                    ' The Finally block disposes the dialog even if ShowDialog throws.
                    SelectDisp.ShowDialog()
                Finally
                    If SelectDisp IsNot Nothing Then
                        SelectDisp.Dispose()
                    End If
                End Try

            Case 31  '時間設定
                init_setdata(MakeTextdata(SetNo))
                setdata2(SetNo) = setdata(SetNo)

                ' The two time fields are cleared before each opening so that values from an
                ' earlier dialog do not show.
                SettingTime.Text_Time1.Text = ""
                SettingTime.Text_Time2.Text = ""

                Try
                    SettingTime.ShowDialog()
                Finally
                    If SettingTime IsNot Nothing Then
                        SettingTime.Dispose()
                    End If
                End Try

            Case 1, 2, 8, 9, 10, 11 '２CH警報設定（単位なし）
                init_setdata(MakeTextdata(SetNo))
                setdata2(SetNo) = setdata(SetNo)

                SettingDisp.ChangeData.Text = ""

                Try
                    SettingDisp.ShowDialog()
                Finally
                    If SettingDisp IsNot Nothing Then
                        SettingDisp.Dispose()
                    End If
                End Try
            ' Row 16 is hidden at load, so this branch runs only if that row is made visible
            ' again.
            Case 16 '設定数値１０個一覧
                init_setdata(MakeTextdata(SetNo))
                setdata2(SetNo) = setdata(SetNo)

                ManualSetting.ChangeData.Text = ""
                ' The data list gets focus before the dialog is shown.
                ManualSetting.DispSetdata.Select()

                Try
                    ManualSetting.ShowDialog()
                Finally
                    If ManualSetting IsNot Nothing Then
                        ManualSetting.Dispose()
                    End If
                End Try

            Case 17, 18, 19, 24, 25, 26 '２CH警報選択
                init_setdata(MakeTextdata(SetNo))
                setdata2(SetNo) = setdata(SetNo)

                Try
                    SelectDisp2.ShowDialog()
                Finally
                    If SelectDisp2 IsNot Nothing Then
                        SelectDisp2.Dispose()
                    End If
                End Try

            Case 3, 4, 20, 21, 22, 23
                init_setdata(MakeTextdata(SetNo))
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

End Class
