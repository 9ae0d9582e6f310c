''' <summary>
''' Form that shows the current setting Nowsetdata as hh:mm and takes a new value from two text
''' boxes, combined as 60 times the first plus the second. An accepted value is checked against
''' Low_lim and High_lim and stored in setdata(SetNo), and both change flags are raised. Then
''' CommState is set to DOSET when onlineflg is on, or MainDisp.SelectDispItem is called otherwise,
''' and the form closes.
''' </summary>
Public Class SettingTime

    Private Sub SettingTime_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text_Time1.Select()

        Label4.Text = "00:00 to 60:00"

        ''ラベル2の値の保存
        Dim tmp1, tmp2 As String
        ' Nowsetdata is split by 60 with integer division and Mod, and single digits get a leading
        ' zero, so 125 gives 2 and 5, shown as 02:05.
        Dim hh As Short = Nowsetdata \ 60
        Dim mm As Short = Nowsetdata Mod 60
        tmp1 = Format(hh)
        Select Case tmp1
            Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                tmp1 = "0" & tmp1
        End Select
        tmp2 = Format(mm)
        Select Case tmp2
            Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                tmp2 = "0" & tmp2
        End Select
        Label2.Text = tmp1 & ":" & tmp2

    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click

        ''誤り検知処理
        If (Text_Time1.Text = "") And (Text_Time2.Text = "") Then
            MsgBox(My.Resources.msg025)
            Beep()
            Text_Time1.Focus()
            Exit Sub
        End If

        ' CType of a String to Char keeps only the first character, so only the first character of
        ' each field is tested for a digit.
        If Text_Time1.Text <> "" AndAlso (Char.IsDigit(CType((Text_Time1.Text), Char))) = False Then
            MsgBox(My.Resources.msg025)
            Text_Time1.Text = ""
            Text_Time2.Text = ""
            Text_Time1.Focus()
            Exit Sub
        End If
        If Text_Time2.Text <> "" AndAlso (Char.IsDigit(CType((Text_Time2.Text), Char))) = False Then
            MsgBox(My.Resources.msg025)
            Text_Time1.Text = ""
            Text_Time2.Text = ""
            Text_Time1.Focus()
            Exit Sub
        End If

        ''時間設定値の取得と変換
        Dim tmp1, tmp2 As Double
        If Text_Time1.Text = "" Then
            tmp1 = 0
        Else
            ' Val reads the leading numeric part, so fields of 1 and 30 give 60 + 30 = 90.
            tmp1 = 60 * Val(Text_Time1.Text)
        End If

        If Text_Time2.Text = "" Then
            tmp2 = 0
        Else
            tmp2 = Val(Text_Time2.Text)
        End If
        tmp1 = tmp1 + tmp2

        ''設定可能範囲のチェック
        If tmp1 > High_lim Then
            MsgBox(My.Resources.msg025)
            Text_Time1.Text = ""
            Text_Time2.Text = ""
            Text_Time1.Focus()
            Exit Sub
        ElseIf tmp1 < Low_lim Then
            MsgBox(My.Resources.msg025)
            Text_Time1.Text = ""
            Text_Time2.Text = ""
            Text_Time1.Focus()
            Exit Sub
        End If

        Beep()
        datachengeflg = True
        datachengeflg2 = True
        setdata(SetNo) = tmp1
        ''即時モード
        If onlineflg = True Then
            CommState = DOSET
        Else
            MainDisp.SelectDispItem()
        End If
        Me.Close()
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub
End Class
