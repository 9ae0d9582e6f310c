''' <summary>
''' Drives a numeric entry pad for one setting. Digit, minus, point and clear buttons, or keys typed
''' into DispSetdata, build up text in ChangeData, which is copied to DispSetdata for display. OK or
''' Enter checks the shown text in order: its decimal places against DecimalPoint, then the allowed
''' characters, then the High_lim and Low_lim range. It then stores the value in setdata(SetNo) as a
''' scaled Short with the point removed. The shared flags DP and Mainasu record that a point or a
''' minus has been entered, and every clear or rejection resets them. After storing, an online unit
''' is flagged through CommState; offline, the main display is refreshed, and settings 6 and 7 also
''' update their copy slots and the decimal format used for later entries.
''' </summary>
Public Class SettingDisp

    ''' <summary>
    ''' Runs both when the form loads and whenever DispSetdata gains focus, so keystrokes keep going
    ''' to DispSetdata and reach its KeyPress handler below.
    ''' </summary>
    Private Sub SettingDisp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load, DispSetdata.Enter
        'タッチパネル画面のキーイベントを有効にする
        DispSetdata.Select()

    End Sub

    ''' <summary>
    ''' Shared by OK and Cancel: Cancel skips every check, resets the flags outside manual mode and
    ''' closes. For OK, each rejection shows msg025, resets DP and Mainasu and returns with the form
    ''' still open, most of them also clearing the entry; only a value that passes every check is
    ''' stored and the form closed.
    ''' </summary>
    Private Sub MyBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click, Cancel.Click
        '　OKボタン押下処理
        Dim i As Integer
        Dim j, k, l, myLen As Short
        Dim mySetVal As String
        Dim str1 As String
        Dim oldStr As String

        '　現在の入力文字列を取得する
        oldStr = DispSetdata.Text
        ' Starting at -1 makes the first IndexOf search begin at index 0.
        j = -1
        mySetVal = Nothing


        If sender Is OK Then
            '　入力値をチェックする（OKボタン押下）
            'Oリングヒータ対応
            If (Setdecmflg) Then
                ' A decimal setting must be typed with exactly DecimalPoint digits after its last
                ' point; the point is then dropped so the stored value is scaled, e.g.
                ' DecimalPoint 1 and "12.5" store 125.
                If (DecimalPoint <> 0) And (ManualSetFlg = False) Then
                    '　データ値の長さを取得する
                    myLen = oldStr.Length
                    '　データ値の長さなしの小数点を取得する
                    Do
                        '　小数点の位置を取得
                        j = CShort(oldStr.IndexOf(".", j + 1))
                        ' The loop walks every point in the text, leaving k at the index just past
                        ' the last one, and ends when no further point is found; only text with no
                        ' point at all is rejected here.
                        If j = -1 Then
                            '　小数点位置を取得できなかった、入力ミスと考える
                            If DispSetdata.Text.Contains(".") = False Then
                                MsgBox(My.Resources.msg025)
                                Beep()
                                ChangeData.Text = ""
                                DispSetdata.Text = ""
                                DispSetdata.Focus()
                                DP = False
                                Mainasu = False
                                Exit Sub
                            Else
                                ' This value is replaced below by the point-free text once the
                                ' digit count matches.
                                mySetVal = DispSetdata.Text
                                Exit Do
                            End If
                        Else
                            '　小数点位置を記憶する
                            k = CShort(j + 1)
                        End If
                    Loop

                    '　現在の表示小数位文字数を取得する
                    l = CShort(myLen - k)

                    ' Trace: "12.5" has length 4 and its point at index 2, so k is 3 and l is 1,
                    ' which passes for DecimalPoint 1; "12.50" gives l = 2 and is rejected.
                    If l <> DecimalPoint Then
                        '　小数位置桁数が一致しなかった。
                        MsgBox(My.Resources.msg025)
                        ChangeData.Text = ""
                        DispSetdata.Text = ""
                        DispSetdata.Focus()
                        DP = False
                        Mainasu = False
                        Exit Sub
                    End If

                    '　表示小数点位置と一致した
                    mySetVal = oldStr.Replace(".", "")
                ElseIf ManualSetFlg = False Then

                    '　この入力項目は小数点ないが、入力してる場合
                    If DispSetdata.Text.Contains(".") = True Then
                        MsgBox(My.Resources.msg025)
                        Beep()
                        ChangeData.Text = ""
                        DispSetdata.Text = ""
                        DispSetdata.Focus()
                        DP = False
                        Mainasu = False
                        Exit Sub
                    Else
                        mySetVal = DispSetdata.Text
                    End If
                End If
            Else    '２－Ａ
                '　この入力項目は小数点ないが、入力してる場合
                If DispSetdata.Text.Contains(".") = True Then
                    MsgBox(My.Resources.msg025)
                    Beep()
                    ChangeData.Text = ""
                    DispSetdata.Text = ""
                    DispSetdata.Focus()
                    DP = False
                    Mainasu = False
                    Exit Sub
                Else
                    mySetVal = DispSetdata.Text
                End If
            End If  '２－Ｆ

            '　入力値があるかをチェックする（OKボタン押下）
            If mySetVal = "" Then
                ' mySetVal is still Nothing when no branch above assigned it, and VB string
                ' comparison treats Nothing as equal to "", so that case is rejected here too; the
                ' entry is kept for correction.
                MsgBox(My.Resources.msg025)
                Beep()
                DispSetdata.Focus()
                DP = False
                Mainasu = False
                Exit Sub
            Else
                '　文字に数字以外があるかをチェックする
                For i = 1 To Len(mySetVal)
                    ' １文字取り出す（一文字ずつチェックする）
                    str1 = Mid(mySetVal, i, 1)

                    '　対象文字が数字じゃない時に、文字列チェックエラーとする
                    Select Case str1
                        ' Digits, "." and "-" are accepted at any position; any other character
                        ' rejects the entry without clearing it.
                        Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9" '　数字の時
                        Case "."
                        Case "-"
                        Case Else
                            '　数字以外、文字列チェックエラー
                            '　システムのエラー表示
                            MsgBox(My.Resources.msg025)
                            Beep()
                            DispSetdata.Focus()
                            DP = False
                            Mainasu = False
                            Exit Sub
                    End Select
                Next i
            End If

            ' The limits are compared with Val of the point-free text, so for a decimal setting
            ' they are in the same scaled units: 12.5 with one place is compared as 125.
            If Val(mySetVal) > High_lim Then
                '　上限値を越えたか？
                MsgBox(My.Resources.msg025)
                ChangeData.Text = ""
                DispSetdata.Text = ""
                DispSetdata.Focus()
                DP = False
                Mainasu = False
                Exit Sub
            End If

            If Val(mySetVal) < Low_lim Then
                '　下限値を越えたか？
                MsgBox(My.Resources.msg025)
                ChangeData.Text = ""
                DispSetdata.Text = ""
                DispSetdata.Focus()
                DP = False
                Mainasu = False
                Exit Sub
            End If

            '　データを登録する
            Beep()
            datachengeflg = True '変更あり
            ' CShort rounds the Val result to an integer and throws OverflowException outside
            ' -32768 to 32767; the limit checks above run before it.
            setdata(SetNo) = CShort(Val(mySetVal))

            ' Online, the value is left for sending by setting CommState to DOSET, and the offline
            ' updates below, including the main display refresh, are skipped.
            If onlineflg = True Then
                CommState = DOSET
            Else
                If ManualSetFlg = False Then
                    datachengeflg2 = True
                    ' Setting 6 is copied to setdata(29), and the decimal format is re-derived
                    ' from setdata(5) and setdata(8), which changes how later entries are checked.
                    If SetNo = 6 Then
                        Call Limitchk_sensor()
                        setdata(29) = setdata(SetNo)
                        ' setdata(5) codes 30 to 35 take their decimal places from setdata(8),
                        ' capped at 4 (2 gives 2, 7 gives 4); the listed codes use one place; any
                        ' other code uses none.
                        Select Case setdata(5)
                            Case 30, 31, 32, 33, 34, 35
                                Setdecmflg = True
                                Select Case setdata(8)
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
                            Case 1, 7, 11, 12, 16, 22, 26, 27
                                Setdecmflg = True
                                DecimalPoint = 1
                            Case Else
                                Setdecmflg = False
                                DecimalPoint = 0
                        End Select
                    End If
                    ' Setting 7 does the same into setdata(30), but its list of one-place codes
                    ' differs from setting 6's.
                    If SetNo = 7 Then
                        Call Limitchk_sensor()
                        setdata(30) = setdata(SetNo)

                        Select Case setdata(5)
                            Case 30, 31, 32, 33, 34, 35
                                Setdecmflg = True
                                Select Case setdata(8)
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
                            Case 1, 7, 11, 12, 15, 16, 18, 24, 28, 29
                                Setdecmflg = True
                                DecimalPoint = 1
                            Case Else
                                Setdecmflg = False
                                DecimalPoint = 0
                        End Select
                    End If
                End If


                ' Refreshes the main screen's item display after an offline change.
                Call MainDisp.SelectDispItem() '全項目表示モードの表示
            End If

            '　マニュアル設定なら表示をセットする
            If (ManualSetFlg) Then
                ' In manual mode the accepted text is shown in Label2 and the entry cleared before
                ' the form closes below.
                DP = False
                Mainasu = False
                Label2.Text = DispSetdata.Text
                ChangeData.Text = ""
                DispSetdata.Text = ""
                DispSetdata.Focus()
            End If
        End If
        ' Reached by Cancel and by an accepted OK; in manual mode the flags are reset only by the
        ' block above, so Cancel leaves them as they were.
        If ManualSetFlg = False Then
            DP = False
            Mainasu = False
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Minus key: a minus is added only into an empty entry and only once, as tracked by Mainasu.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        If Mainasu = False Then

            If ChangeData.Text = "" Then
                ChangeData.Text = "-"
                DispSetdata.Text = ChangeData.Text
                Mainasu = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clear key: empties both the working text and the display and resets both flags, so a new
    ''' point and minus are allowed again.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click

        ChangeData.Text = ""
        DispSetdata.Text = ""
        DispSetdata.Focus()
        DP = False
        Mainasu = False
    End Sub

    ''' <summary>
    ''' Point key: appends a point only once per entry; DP blocks further points until a clear or a
    ''' rejection resets it.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        If DP = False Then
            ChangeData.Text = ChangeData.Text & "."
            DispSetdata.Text = ChangeData.Text
            DP = True
        End If
    End Sub

    ''' <summary>
    ''' Digit keys take the last character of the button's name, so Button1 to Button9 give 1 to 9
    ''' and Button10 gives 0.
    ''' </summary>
    Private Sub Number_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click, Button3.Click, Button4.Click, Button5.Click, Button6.Click, Button7.Click, Button8.Click, Button9.Click, Button10.Click, Button1.Click
        Dim b As Button
        Dim sMyStr As String

        ' A digit is not added once the display holds 7 characters; the display is refreshed from
        ' ChangeData either way.
        If Len(DispSetdata.Text) <= 6 Then
            b = CType(sender, Button)
            sMyStr = Strings.Right(b.Name, 1)
            ChangeData.Text = ChangeData.Text & sMyStr
        End If
        DispSetdata.Text = ChangeData.Text
    End Sub

    ''' <summary>
    ''' Keyboard counterpart of the buttons: accepted keys update ChangeData, and because e.Handled
    ''' stays False for them, DispSetdata still receives the character. Unlisted keys pass to
    ''' DispSetdata untouched and are left to the checks on Enter. The 7-character limit of the
    ''' digit buttons does not apply here.
    ''' </summary>
    Private Sub DispSetdata_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DispSetdata.KeyPress
        ' KeyPressイベントハンドラ
        Dim mySetVal As String
        Dim i As Integer
        Dim myLen, l, k, j As Short
        Dim strS As Integer
        Dim myKey As String
        Dim mySetdata As String
        Dim str1 As String
        Dim oldStr As String

        '　現在の入力文字列を取得する
        oldStr = DispSetdata.Text
        j = -1
        myKey = ""
        mySetdata = ""
        mySetVal = Nothing

        myKey = CStr(e.KeyChar)
        ' 処理
        Select Case e.KeyChar
            Case "0"c To "9"c
                mySetdata = ChangeData.Text & myKey
                ChangeData.Text = mySetdata
            ' A minus is accepted only while the display is empty; otherwise setting e.Handled
            ' drops the keystroke.
            Case "-"c
                strS = Len(DispSetdata.Text)
                If strS > 0 Then
                    ' KeyPressイベントをキャンセル
                    e.Handled = True
                Else
                    ChangeData.Text = myKey
                    Mainasu = True
                End If
            ' A second point is dropped by setting e.Handled.
            Case "."c
                If DP = False Then
                    DP = True
                    ChangeData.Text = ChangeData.Text & myKey
                Else
                    e.Handled = True
                    Exit Sub
                End If
            ' Enter repeats the OK checks, using the names k and l the other way round. Settings 6
            ' and 7 go through OK instead, for the mirror, limit and decimal updates it makes.
            Case ControlChars.Cr
                If SetNo = 6 Or SetNo = 7 Then OK.PerformClick() : Exit Sub
                '　入力値をチェックする（キー入力のENT押下）
                If Setdecmflg = True Then
                    If (DecimalPoint <> 0) And (ManualSetFlg = False) Then
                        '　データの長さを取得する
                        myLen = oldStr.Length
                        '　データ値の長さなしの小数点を取得する
                        Do
                            '　小数点の位置を取得
                            j = CShort(oldStr.IndexOf(".", j + 1))

                            If j = -1 Then
                                '　小数点位置を取得できなかった場合の処理
                                If (DispSetdata.Text.Contains(".") = False) And (ManualSetFlg = False) Then
                                    '　入力された文字列に小数点がなかった場合、入力ミスと考えられる
                                    MsgBox(My.Resources.msg025)
                                    Beep()
                                    ChangeData.Text = ""
                                    DispSetdata.Text = ""
                                    DispSetdata.Focus()
                                    DP = False
                                    Mainasu = False
                                    Exit Sub
                                ElseIf ManualSetFlg Then
                                    Exit Do
                                Else
                                    '　小数点位置を取得できなかったが、入力した文字列に小数点が有ったら。
                                    mySetVal = DispSetdata.Text
                                    Exit Do
                                End If
                            Else
                                '　小数点位置を記憶する
                                l = CShort(j + 1)
                            End If
                        Loop
                        '　現在の表示小数位文字数を取得する
                        k = CShort(myLen - l)

                        ' Trace: "3.25" with DecimalPoint 2 has its point at index 1, so l is 2
                        ' and k is 4 - 2 = 2, and the entry passes and is stored as 325.
                        If k <> DecimalPoint Then
                            '　小数位置桁数が一致しなかった
                            MsgBox(My.Resources.msg025)
                            ChangeData.Text = ""
                            DispSetdata.Text = ""
                            DispSetdata.Focus()
                            DP = False
                            Mainasu = False
                            Exit Sub
                        End If

                        '　表示小数点位置と一致した
                        mySetVal = oldStr.Replace(".", "")
                    ElseIf ManualSetFlg = False Then
                        '　この入力項目は小数点ないが、入力してる場合
                        If DispSetdata.Text.Contains(".") = True Then
                            MsgBox(My.Resources.msg025)
                            Beep()
                            ChangeData.Text = ""
                            DispSetdata.Text = ""
                            DispSetdata.Focus()
                            DP = False
                            Mainasu = False
                            Exit Sub
                        Else
                            mySetVal = DispSetdata.Text
                        End If
                    End If
                Else
                    '　この入力項目は小数点ないが、入力してる場合
                    If DispSetdata.Text.Contains(".") = True Then
                        MsgBox(My.Resources.msg025)
                        Beep()
                        ChangeData.Text = ""
                        DispSetdata.Text = ""
                        DispSetdata.Focus()
                        DP = False
                        Mainasu = False
                        Exit Sub
                    Else
                        mySetVal = DispSetdata.Text
                    End If
                End If

                '　入力値があるかをチェックする
                If mySetVal = "" Then
                    MsgBox(My.Resources.msg025)
                    Beep()
                    DispSetdata.Focus()
                    DP = False
                    Mainasu = False
                    Exit Sub
                Else
                    '　文字に数字以外があるかチェックする
                    For i = 1 To Len(mySetVal)
                        ' １文字取り出す（一文字ずつチェックする）

                        str1 = Mid(mySetVal, i, 1)
                        ' 数字以外をチェックする
                        Select Case str1
                            Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9" '　数字の時
                            Case "."
                            Case "-"
                            Case Else
                                '　数字以外、文字列チェックエラー
                                '　システムのエラー表示
                                MsgBox(My.Resources.msg025)
                                Beep()
                                DispSetdata.Focus()
                                DP = False
                                Mainasu = False
                                Exit Sub
                        End Select
                    Next i

                End If
                ' 処理
                If Val(mySetVal) > High_lim Then
                    '　上限値を越えたか？
                    MsgBox(My.Resources.msg025)
                    ChangeData.Text = ""
                    DispSetdata.Text = ""
                    DispSetdata.Focus()
                    DP = False
                    Mainasu = False
                    Exit Sub
                End If

                If Val(mySetVal) < Low_lim Then
                    '　下限値を越えたか？
                    MsgBox(My.Resources.msg025)
                    ChangeData.Text = ""
                    DispSetdata.Text = ""
                    DispSetdata.Focus()
                    DP = False
                    Mainasu = False
                    Exit Sub
                End If
                Beep()
                datachengeflg = True ' 追加標準２－Ｃ
                ' データ登録処理
                setdata(SetNo) = CShort(Val(mySetVal))

                If onlineflg = True Then
                    CommState = DOSET
                Else

                    If ManualSetFlg = False Then
                        datachengeflg2 = True '追加－0418－①
                    End If
                    Call MainDisp.SelectDispItem() '全項目表示モードの表示
                End If


                ' Here the flags are reset for every accepted value, manual or not, before the
                ' form closes.
                DP = False
                Mainasu = False
                If (ManualSetFlg) Then
                    Label2.Text = DispSetdata.Text
                    ChangeData.Text = ""
                    DispSetdata.Text = ""
                    DispSetdata.Focus()
                End If
                Me.Close()
            ' Backspace clears the whole entry and both flags rather than deleting one character.
            Case ControlChars.Back
                ChangeData.Text = ""
                DispSetdata.Text = ""
                DP = False
                Mainasu = False
                Exit Sub
        End Select
    End Sub
End Class
