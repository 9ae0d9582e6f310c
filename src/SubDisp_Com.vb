Public Class SubDisp_Com
    Private Sub SubDisp_Com_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim s As String
        Hedar.Port = GetSetting(REGNAME1, REGNAME2, "Port", "COM1")                 ' 通信ポート
        Hedar.Speed = GetSetting(REGNAME1, REGNAME2, "Speed", "9600")               ' 通信速度
        Hedar.Parity = GetSetting(REGNAME1, REGNAME2, "Parity", "EVEN")             ' パリティ
        Hedar.Databit = GetSetting(REGNAME1, REGNAME2, "Databit", "7")              ' データビット数
        Hedar.Stopbit = GetSetting(REGNAME1, REGNAME2, "Stopbit", "1")              ' ストップビット
        Hedar.strAdr = GetSetting(REGNAME1, REGNAME2, "strAdr", "00")               ' 局アドレス
        Hedar.Protocol = GetSetting(REGNAME1, REGNAME2, "Protocol", "0")            ' プロトコル
        Hedar.T_out = GetSetting(REGNAME1, REGNAME2, "T_out", "400")                ' タイムアウト
        Hedar.Sendtime = GetSetting(REGNAME1, REGNAME2, "Sendtime", "0")            ' 送信待ち時間（mS）
        '-- コンボボックス --
        s = Mid(Hedar.Port, 4, 1)
        ' Takes the fourth character of a port name such as "COM3", giving "3", and subtracts 1 to
        ' get list index 2; this assumes the name is "COM" followed by one digit, so "COM10" would
        ' also land on index 0.
        ComboBox1.SelectedIndex = Val(CType(s, Double) - 1)        ' 通信ポート
        '
        Select Case Hedar.T_out                         ' タイムアウト
            Case "100" : ComboBox7.SelectedIndex = 0
            Case "200" : ComboBox7.SelectedIndex = 1
            Case "300" : ComboBox7.SelectedIndex = 2
            Case "400" : ComboBox7.SelectedIndex = 3
            Case "500" : ComboBox7.SelectedIndex = 4
            Case "600" : ComboBox7.SelectedIndex = 5
            Case "700" : ComboBox7.SelectedIndex = 6
            Case "800" : ComboBox7.SelectedIndex = 7
            Case "900" : ComboBox7.SelectedIndex = 8
            Case "1000" : ComboBox7.SelectedIndex = 9
            Case "1500" : ComboBox7.SelectedIndex = 10
            Case "2000" : ComboBox7.SelectedIndex = 11
            Case "2500" : ComboBox7.SelectedIndex = 12
            Case "3000" : ComboBox7.SelectedIndex = 13
            Case "3500" : ComboBox7.SelectedIndex = 14
            Case Else : ComboBox7.SelectedIndex = 15
        End Select
        '
        ComboBox8.SelectedIndex = Val(Hedar.Sendtime)   ' 設定値
        '
        Hedar.Com_Cancelflg = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '通信を強制的に切断する
        If Comopenflg = True Then                                       'すでに通信がひらきえいるか？
            Comopenflg = False

            STDComm.PortClose()                                              '強制的に閉じる
        End If
        ' Indexes 0 to 6 give COM1 to COM7; index 7 and any other value give COM8.
        Select Case ComboBox1.SelectedIndex                             ' 通信ポート
            Case 0 : Port = "COM1"
            Case 1 : Port = "COM2"
            Case 2 : Port = "COM3"
            Case 3 : Port = "COM4"
            Case 4 : Port = "COM5"
            Case 5 : Port = "COM6"
            Case 6 : Port = "COM7"
            Case Else : Port = "COM8"
        End Select
        STDComm.Port = Port
        Select Case ComboBox7.SelectedIndex                             ' タイムアウト
            Case 0 : T_out = "100"
            Case 1 : T_out = "200"
            Case 2 : T_out = "300"
            Case 3 : T_out = "400"
            Case 4 : T_out = "500"
            Case 5 : T_out = "600"
            Case 6 : T_out = "700"
            Case 7 : T_out = "800"
            Case 8 : T_out = "900"
            Case 9 : T_out = "1000"
            Case 10 : T_out = "1500"
            Case 11 : T_out = "2000"
            Case 12 : T_out = "2500"
            Case 13 : T_out = "3000"
            Case 14 : T_out = "3500"
            Case Else : T_out = "4000"
        End Select
        ' Val turns the timeout text into a number, so "400" gives 400.
        Hedar.Timeout = Val(Hedar.T_out)
        ' The selected index becomes the send wait text, so index 2 gives "2".
        Hedar.Sendtime = Format(ComboBox8.SelectedIndex, "")
        S_Time = Val(Hedar.Sendtime)

        ' CType throws if the stored text is not a whole number.
        STDComm.TimeOut = CType(Hedar.T_out, Integer)
        STDComm.Sendwait = CType(Hedar.Sendtime, Short)


        Hedar.Com_Cancelflg = True
        '
        STDComm.ComMsgCheck = True
        ' Closing raises FormClosing, which sets Setcommflg on this path as well.
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on every close, from either button or the window itself, so Setcommflg is set to True
    ''' whether or not the settings were applied.
    ''' </summary>
    Private Sub SubDisp_Com_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Setcommflg = True
    End Sub
End Class
