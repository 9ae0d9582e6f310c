''' <summary>
''' Collects a numeric setting from on-screen digit buttons or the keyboard, building it in
''' ChangeData and mirroring it into DispSetdata. The OK button or the Enter key runs the same
''' checks: no decimal point, not empty, only digits with an optional leading minus, and a value
''' within Hedar.Low_lim to Hedar.High_lim. An accepted value goes to StoreSetdata, which writes
''' setdata(SetNo) and then either sets CommState or refreshes MainDisp. Every rejection keeps the
''' form open, and Cancel closes it without storing anything.
''' </summary>
Public Class ManualSetting
    ''' <summary>
    ''' Runs on load and again whenever DispSetdata gains focus, so the display box keeps the input
    ''' focus.
    ''' </summary>
    Private Sub ManualSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load, DispSetdata.Enter
        DispSetdata.Select()
    End Sub
    'OKキャンセルボタン
    Private Sub MyBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK.Click, Cancel.Click
        Dim b1 As String
        Dim j As Integer

        ' Cancel skips every check and falls through to Me.Close, so nothing is stored.
        If sender Is OK Then    'OK
            ' A decimal point clears both boxes, so only whole numbers can reach the CShort
            ' conversion in StoreSetdata.
            If DispSetdata.Text.Contains(".") Then
                MsgBox(My.Resources.msg025)
                Beep()
                ChangeData.Text = "" : DispSetdata.Text = ""
                DispSetdata.Focus()
                Exit Sub
            End If
            b1 = DispSetdata.Text
            If b1 = "" Then
                MsgBox(My.Resources.msg025)
                Beep()
                DispSetdata.Focus()
                Exit Sub
            Else
                ' Each character must be a digit, or a minus sign in first place only. For
                ' example, "-12" passes, while "1-2" fails at j = 2. A failure here leaves the
                ' text in place for editing.
                For j = 1 To Len(b1)
                    Select Case Mid(b1, j, 1)
                        Case "0"
                        Case "1"
                        Case "2"
                        Case "3"
                        Case "4"
                        Case "5"
                        Case "6"
                        Case "7"
                        Case "8"
                        Case "9"
                        Case "."
                        Case "-"
                            If j > 1 Then MsgBox(My.Resources.msg025) : Beep() : DispSetdata.Focus() : Exit Sub
                        Case Else
                            MsgBox(My.Resources.msg025) : Beep() : DispSetdata.Focus()
                            Exit Sub
                    End Select
                Next j
                '上下限チェック
                If Val(b1) > Hedar.High_lim Then
                    MsgBox(My.Resources.msg025)
                    ChangeData.Text = "" : DispSetdata.Text = ""
                    DispSetdata.Focus()
                    Exit Sub
                End If

                If Val(b1) < Hedar.Low_lim Then
                    MsgBox(My.Resources.msg025)
                    ChangeData.Text = "" : DispSetdata.Text = ""
                    DispSetdata.Focus()
                    Exit Sub
                End If
                Beep()
                StoreSetdata(b1)

            End If

        End If

        ' Reached only on Cancel or after a stored value, because every rejection above exits
        ' first.
        Me.Close()

    End Sub
    '
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ' Empties both the building buffer and the display so a new entry starts from nothing.
        ChangeData.Text = "" : DispSetdata.Text = ""
        DispSetdata.Focus()
    End Sub

    '数字キーのクリックイベント処理
    Private Sub Number_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click, Button2.Click, Button3.Click, Button4.Click, Button5.Click, Button6.Click, Button7.Click, Button8.Click, Button9.Click, Button10.Click
        Dim btn_str As String           'ボタンの名称
        Dim number_str As String        '押されたボタンの数字

        '数字キーのクリックイベント処理を記述します
        ' At most seven characters are built this way: a press at 6 characters makes 7, and at 7
        ' further presses are ignored.
        If Len(DispSetdata.Text) <= 6 Then           '最大文字数
            ' The digit comes from the last character of the button name. For example, Button3
            ' gives "3" and Button10 gives "0".
            btn_str = DirectCast(sender, System.Windows.Forms.Button).Name '"Number_Click"が呼ばれた原因のボタン名称を取得
            number_str = Microsoft.VisualBasic.Right(btn_str, 1)         '最後の1文字が押されたボタン数値の文字になる

            ChangeData.Text = ChangeData.Text & number_str '押されたボタンの数値を出力指定されているテキストボックスに連結します
        End If

        ' Runs even when the length cap blocks a digit, so the display always matches the buffer.
        DispSetdata.Text = ChangeData.Text
    End Sub
    'キースキャン　HOMEキー    
    Private Sub DispSetdata_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DispSetdata.KeyPress
        Dim b1 As String
        Dim j As Integer
        Dim c As String

        c = e.KeyChar             '2010/02/23

        ' Typed digits are appended to ChangeData. Because e.Handled stays False, the TextBox also
        ' receives the key as usual.
        Select Case e.KeyChar
            Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                'キーンの押された数値の文字になる
                ChangeData.Text = ChangeData.Text & c

            ' Enter repeats the OK-button checks and closes the form itself on success.
            Case Chr(13)           'CR
                If DispSetdata.Text.Contains(".") Then
                    MsgBox(My.Resources.msg025)
                    Beep()
                    ChangeData.Text = "" : DispSetdata.Text = ""
                    DispSetdata.Focus()
                    Exit Sub
                End If
                b1 = DispSetdata.Text
                If b1 = "" Then
                    MsgBox(My.Resources.msg025)
                    Beep()
                    DispSetdata.Focus()
                    Exit Sub
                Else
                    For j = 1 To Len(b1)
                        Select Case Mid(b1, j, 1)             '入力値設定桁数チェック
                            Case "0"
                            Case "1"
                            Case "2"
                            Case "3"
                            Case "4"
                            Case "5"
                            Case "6"
                            Case "7"
                            Case "8"
                            Case "9"
                            Case "."
                            Case "-"
                                If j > 1 Then MsgBox(My.Resources.msg025) : Beep() : DispSetdata.Focus() : Exit Sub
                            Case Else
                                MsgBox(My.Resources.msg025)
                                Beep() : DispSetdata.Focus() : Exit Sub
                        End Select
                    Next j
                    '上下限チェック
                    If Val(b1) > Hedar.High_lim Then
                        MsgBox(My.Resources.msg025)
                        ChangeData.Text = "" : DispSetdata.Text = ""
                        DispSetdata.Focus()
                        Exit Sub
                    End If

                    If Val(b1) < Hedar.Low_lim Then
                        MsgBox(My.Resources.msg025)
                        ChangeData.Text = "" : DispSetdata.Text = ""
                        DispSetdata.Focus()
                        Exit Sub
                    End If
                    Beep()
                    StoreSetdata(b1)
                    Close()
                End If

            ' Backspace and DEL (KeyChar 127) clear the whole entry.
            Case Chr(8), Chr(127)            'BS、DEL

                ChangeData.Text = ""
                DispSetdata.Text = ""
        End Select
    End Sub

    ''' <summary>Stores a checked entry as SettingDisp does.</summary>
    Private Sub StoreSetdata(ByVal b1 As String)
        ' CShort raises OverflowException for values outside -32768 to 32767, so the limits must
        ' fall within that range.
        datachengeflg = True
        setdata(SetNo) = CShort(Val(b1))
        ' When online, only CommState changes to DOSET. When offline, datachengeflg2 is set and
        ' MainDisp.SelectDispItem is called instead.
        If onlineflg = True Then
            CommState = DOSET
        Else
            datachengeflg2 = True
            MainDisp.SelectDispItem()
        End If
    End Sub

    'マイナスボタン
    Private Sub Button11_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' The minus button does nothing while Hedar.Mainasu is True. Otherwise it is accepted only
        ' on an empty buffer, which keeps the sign first.
        If Hedar.Mainasu = True Then Exit Sub
        If ChangeData.Text = "" Then
            ChangeData.Text = "-"
            DispSetdata.Text = ChangeData.Text
        End If
    End Sub
End Class
