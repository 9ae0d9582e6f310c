' Runs the main form's online work: closing the application, switching the link to the controller
' on and off, polling it for values, and refreshing the screen from what was read.
' Cmd_ONLINE_Click opens and configures STDComm, checks the device's version and setting changes,
' then sets CommState to pick the next phase. ReadPara reads one item per call in a fixed
' seven-step cycle and sets the flags that SelectDispItem uses to draw measured values, status
' colours and units. The handlers share module-level flags (onlineflg, Comopenflg, PRS_flg,
' stanbyflg, TypeChangeflg, datachengeflg, USB_flg) and counters, so the order in which they set
' and clear these matters.
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class MainDisp
    Inherits System.Windows.Forms.Form

    Private Sub MainDisp_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' MsgBoxの結果が格納される変数
        Dim res As String
        Dim ComNo As Short
        Dim msg1 As String
        ' The confirmation text is taken from My.Resources and then passed through the form's
        ' resource manager under the key "msg" before it is shown.
        Dim resources1 As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainDisp))
        ' MsgBoxを表示する
        Beep() 'ビープ音を鳴らす
        msg1 = My.Resources.msg001
        resources1.ApplyResources(msg1, "msg")
        res = MsgBox(msg1, MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Resources.msg002)
        ' res holds the MsgBox result as a string; the comparison converts it back to the numeric
        ' MsgBoxResult.
        If res = MsgBoxResult.Yes Then
            ' Yesの時はアプリケーションを終了
            If stanbyflg = True Then
                SaveSetting(REGNAME1, REGNAME2, "Port", Port) 'ＣＯＭポート
                SaveSetting(REGNAME1, REGNAME2, "Speed", Speed) 'Spped
                SaveSetting(REGNAME1, REGNAME2, "Parity", Parity) 'Parity
                SaveSetting(REGNAME1, REGNAME2, "Databit", Databit) 'Datebit
                SaveSetting(REGNAME1, REGNAME2, "Stopbit", Stopbit) 'Stopbit
                ' The controller address is stored as at least two digits: strAdr "5" gives ComNo
                ' 5 and is saved as "05", while "12" stays "12". A non-numeric strAdr gives Val 0
                ' and is saved as "00".
                ComNo = Val(strAdr)
                If ComNo < 10 Then
                    strAdr = "0" & Format(ComNo, "")
                Else
                    strAdr = Format(ComNo, "")
                End If
                SaveSetting(REGNAME1, REGNAME2, "stradr", strAdr) 'stradr
                SaveSetting(REGNAME1, REGNAME2, "Protocol", Format(Protocol, "")) 'Protocol
                SaveSetting(REGNAME1, REGNAME2, "T_out", T_out) 'Timeout
                SaveSetting(REGNAME1, REGNAME2, "Sendtime", Sendtime) 'Sendtime情報の保存
            End If
            ' Shutdown order: stop the polling timer and raise monitorEnd first, then close the
            ' port and drop STDComm, so no tick uses the port after it is gone.
            If Timer_Main.Enabled = True Then Timer_Main.Enabled = False
            ' 各種終了処理
            monitorEnd = True 'タイマーを止めるフラグ
            STDComm.PortClose()
            Comopenflg = False
            STDComm = Nothing
            ' アプリケーション全体を終了する
            End
        Else
            ' Noの場合は処理をキャンセルする
            e.Cancel = True
        End If
    End Sub

    Private Sub Menu_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Exit.Click
        ' Close raises FormClosing, so the menu exit goes through the same Yes/No confirmation and
        ' settings save.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Toggles between offline and online. Going online opens the port, runs PRSCheck and a version
    ''' read, then picks a CommState (DOALLREAD, DOALLSET, DOMONITOR, DOSPEED or DOCONF) for the
    ''' polling code. Going offline closes the port and returns to DOCONF.
    ''' </summary>
    Private Sub Cmd_ONLINE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_ONLINE.Click
        Dim ItemNo As Short
        Dim res As String
        If onlineflg = False Then
            onlineflg = True
            ' A port left open by an earlier session is closed first, so the new port settings
            ' below take effect when PortOpen runs.
            If Comopenflg = True Then                   'CHECK PORT
                Comopenflg = False
                STDComm.PortClose()					    'CLOSE PORT
            End If
            STDComm.Port = Port							'Portno設定
            STDComm.BaudRate = Speed					'BaudRate設定
            STDComm.Pality = Parity						'Pality設定
            STDComm.DataBit = Databit					'DataBit設定
            STDComm.StopBit = Stopbit					'StopBit設定
            Comno = Val(strAdr)							'コントローラＮｏ
            STDComm.TimeOut = CInt(T_out)				'TimeOut時間
            STDComm.Sendwait = CShort(Sendtime)			'sendwait時間

            Com_Cancelflg = True						'24.06.05-5

            STDComm.ComMsgCheck = True					'24.07.08-1
            STDComm.PortOpen()							'OPEN PORT		
            ' PRS_flg is cleared before PRSCheck; if it is still False when the branches below are
            ' reached, the form falls back to offline with DOCONF.
            PRS_flg = False
            ' A PRSCheck result of 1 aborts going online with onlineflg reset. The port opened
            ' above is not closed on this path.
            If PRSCheck() = 1 Then
                onlineflg = False
                Exit Sub
            End If

            ' The address of Com_00A0 is sent as four hex digits: an address of 160 gives Hex
            ' "A0", then "0000A0", and Right keeps "00A0".
            Itemdata = Microsoft.VisualBasic.Right("0000" & Microsoft.VisualBasic.Hex(CommandAdr(Com_00A0)), 4)     '送信データエリアセット
            Dim str As String = Sendcomm(addres, subaddres, "03", Itemdata, "", 3)
            Dim vr As String
            ' The version digit sits at a different reply position per protocol: character 10 for
            ' MODBUS and 9 otherwise. Version_No, which ReadPara later uses, is only updated for
            ' MODBUS.
            Select Case ProtocolNo
                Case 0 'MODBUS
                    vr = Microsoft.VisualBasic.Mid(str, 10, 1)
                    Version_No = Val("&H" & STDComm.GetNData(str, 1))
                Case Else
                    vr = Microsoft.VisualBasic.Mid(str, 9, 1)
            End Select
            RD_VER_number = Val(vr)
            ' A version digit of 0 accepts the device silently; any other digit, including a
            ' non-numeric one that Val reads as 0 only if it is not a digit, raises the dialog
            ' below.
            If RD_VER_number = 0 Then
            Else
                Beep()
                Beep()
                ' The style values add up: YesNo (4) + OkCancel (1) = 5, the RetryCancel buttons,
                ' and Question (32) + Critical (16) = 48, the exclamation icon. This is why only
                ' Retry and Cancel are tested.
                res = MsgBox(My.Resources.msg010, MsgBoxStyle.YesNo + MsgBoxStyle.OkCancel + MsgBoxStyle.Question + MsgBoxStyle.Critical, My.Resources.msg003)
                ' On Retry onlineflg stays True and the screen stays as it was; only the state is
                ' set to DOSPEED.
                If res = MsgBoxResult.Retry Then
                    CommState = DOSPEED
                    Exit Sub
                ElseIf res = MsgBoxResult.Cancel Then
                    MsgBox(My.Resources.msg006, MsgBoxStyle.Critical, My.Resources.msg002)
                    ' After Cancel, processing does not exit here and falls through to the
                    ' setting-change checks below.
                    Monitor_end_err()
                End If
            End If
            ' MonOPUSE and MonKeyuse1 are compared with their _Old1 copies; if either differs, the
            ' user must confirm before the device is read.
            If Not (MonOPUSE = MonOPUSE_Old1) Or Not (MonKeyuse1 = MonKeyuse1_Old1) Then
                StatusLabel1.Text = ""
                ' onlineflg is cleared while the dialog is open and set again right after, so code
                ' that tests onlineflg sees the form as offline during the wait.
                onlineflg = False
                ItemNo = MsgBox(My.Resources.msg017 & vbCrLf & _
                                My.Resources.msg018, _
                                MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
                                My.Resources.msg003)
                onlineflg = True
                Select Case ItemNo
                    Case MsgBoxResult.Yes
                        Cmd_ONLINE.Text = My.Resources.msg021
                        Lbl_ONLINE.Text = My.Resources.msg020
                        Lbl_ONLINE.BackColor = Color.Aqua
                        Lbl_STANDBY.Text = My.Resources.msg022
                        Lbl_STANDBY.BackColor = Color.Aqua
                        Menu_Set.Enabled = False
                        CommState = DOALLREAD
                        ' On Yes the current values are copied into the _Old pair, and
                        ' TypeChangeflg makes the next SelectDispItem call rebuild ItemDisplay1.
                        MonOPUSE_Old = MonOPUSE
                        MonKeyuse1_Old = MonKeyuse1
                        TypeChangeflg = True
                    Case Else
                        onlineflg = False
                        StatusLabel1.Text = ""
                        MsgBox(My.Resources.msg019, , vbNullString)
                        PRS_flg = False
                        STDComm.PortClose()
                        Cmd_ONLINE.Text = My.Resources.msg020
                        Lbl_ONLINE.Text = My.Resources.msg021
                        Lbl_ONLINE.BackColor = Color.White
                        Lbl_STANDBY.Text = My.Resources.msg023
                        Lbl_STANDBY.BackColor = Color.White
                        Menu_Set.Enabled = True
                        MsgBox(My.Resources.msg411, , vbNullString)

                        CommState = DOCONF
                        ' On No the values are put back from the _Old1 copies, so the same
                        ' question comes up again next time only if they change again.
                        MonOPUSE = MonOPUSE_Old1
                        MonKeyuse1 = MonKeyuse1_Old1
                End Select
            ElseIf PRS_flg = True Then
                ' datachengeflg2 marks settings changed while offline; the user chooses between
                ' downloading them and discarding them.
                If datachengeflg2 = True Then
                    onlineflg = False
                    StatusLabel1.Text = ""
                    ItemNo = MsgBox(My.Resources.msg082, _
                                    MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
                                    My.Resources.msg003)
                    onlineflg = True
                    ' Yes starts a download with DOALLSET; No goes online with DOMONITOR and drops
                    ' the pending change.
                    Select Case ItemNo
                        Case MsgBoxResult.Yes
                            Cmd_ONLINE.Text = My.Resources.msg021
                            Lbl_ONLINE.Text = My.Resources.msg020
                            Lbl_ONLINE.BackColor = Color.Aqua
                            Lbl_STANDBY.Text = My.Resources.msg022
                            Lbl_STANDBY.BackColor = Color.Aqua
                            Menu_Set.Enabled = False
                            CommState = DOALLSET
                            DownLoad_flg = True
                        Case Else
                            Cmd_ONLINE.Text = My.Resources.msg021
                            Lbl_ONLINE.Text = My.Resources.msg020
                            Lbl_ONLINE.BackColor = Color.Aqua
                            Lbl_STANDBY.Text = My.Resources.msg022
                            Lbl_STANDBY.BackColor = Color.Aqua
                            Menu_Set.Enabled = False
                            CommState = DOMONITOR
                            datachengeflg2 = False
                    End Select
                Else

                    Cmd_ONLINE.Text = My.Resources.msg021
                    Lbl_ONLINE.Text = My.Resources.msg020
                    Lbl_ONLINE.BackColor = Color.Aqua
                    Lbl_STANDBY.Text = My.Resources.msg022
                    Lbl_STANDBY.BackColor = Color.Aqua
                    Menu_Set.Enabled = False
                    CommState = DOMONITOR
                End If
            Else
                ' Reached when PRS_flg is still False after the check: the port is closed and all
                ' controls return to the offline look.
                onlineflg = False
                PRS_flg = False
                STDComm.PortClose()
                Cmd_ONLINE.Text = My.Resources.msg020
                Lbl_ONLINE.Text = My.Resources.msg021
                Lbl_ONLINE.BackColor = Color.White
                Lbl_STANDBY.Text = My.Resources.msg023
                Lbl_STANDBY.BackColor = Color.White
                Menu_Set.Enabled = True
                MsgBox(My.Resources.msg411, , vbNullString)
                CommState = DOCONF
            End If
        Else
            ' Going offline: the current MonOPUSE and MonKeyuse1 are saved to the _Old pair before
            ' leaving.
            onlineflg = False
            PRS_flg = False
            STDComm.PortClose()
            Cmd_ONLINE.Text = My.Resources.msg020
            Lbl_ONLINE.Text = My.Resources.msg021
            Lbl_ONLINE.BackColor = Color.White
            Lbl_STANDBY.Text = My.Resources.msg023
            Lbl_STANDBY.BackColor = Color.White
            Menu_Set.Enabled = True
            CommState = DOCONF
            MonOPUSE_Old = MonOPUSE
            MonKeyuse1_Old = MonKeyuse1
        End If
    End Sub

    ''' <summary>
    ''' Each call sends one read command picked by ReadNo, handles the reply by its first character
    ''' (ACK, NAK, empty for timeout, anything else), then advances ReadNo. A timeout sets
    ''' Commstopflg, Power_flg and Dummy_flg, which mark the link as stopped.
    ''' </summary>
    Sub ReadPara()
        Dim Cmd As Short 'コマンドＮｏ
        Dim rd_com As String 'コマンドア
        Dim str As String
        Dim BeforDeviceCom As String 'フロントコマントコード
        Dim ssdata As Long
        STDComm.EventsCheck = True 'ここで戻るとおかしいことになる
        StatusLabel1.Text = ""
        ' Anything above 6 reads Com_0080.
        Select Case ReadNo
            Case 0
                Cmd = Com_0080 'コマンドＮｏ設定　
            Case 1
                Cmd = Com_0090
            Case 2
                Cmd = Com_0082
            Case 3
                Cmd = Com_0092
            Case 4
                Cmd = Com_0081
            Case 5
                Cmd = Com_0091
            Case 6
                '20170201 ---------------------------------
            Case Else
                Cmd = Com_0080    'コマンドＮｏ設定　
        End Select
        ' Steps other than 6 read values through Sendcomm with function code "03". Step 6 uses
        ' RWcomm directly to read the USB status word.
        If ReadNo <> 6 Then
            '20170201 ----------------------------------------

            rd_com = Microsoft.VisualBasic.Mid(CommandNo(Cmd), 5, 4) 'リードコマンドセット　(検索文字,開始位置,検索数)
            STDComm.EventsCheck = True 'ここで戻るとおかしいことになる
            str = Sendcomm(addres, subaddres, "03", rd_com, "", 3) 'リードコマンドセット　(検索文字,開始位置,検索数)
            ' Commstopflg is cleared before the reply is checked, so only a timeout in this call
            ' leaves it set.
            Commstopflg = False 'Update 2011.09.21

            BeforDeviceCom = Microsoft.VisualBasic.Mid(str, 1, 1)
            Select Case BeforDeviceCom
                Case ChrW(ACK)
                    StatusLabel2.Text = "" '通信ストップキャンセル
                    StatusLabel2.BackColor = Color.White
                    StatusLabel1.Text = "OK"
                    ' Only an ACK reply stores data, through ReadDataSet for this Cmd; on NAK or
                    ' other replies the earlier values stay on screen.
                    ReadDataSet(str, Cmd)
                    Dummy_flg = False 'Update 2011.09.26

                Case ChrW(NAK)
                    StatusLabel2.Text = "" '通信ストップキャンセル
                    StatusLabel2.BackColor = Color.White
                    StatusLabel1.Text = "NG"
                    Dummy_flg = False 'Update 2011.09.26

                ' An empty first character means no reply came back; the red status label shows
                ' msg008 until a later reply clears it.
                Case ""     'timeout 'Update 2011.09.19
                    StatusLabel1.Text = "NG"
                    StatusLabel2.BackColor = Color.Red
                    StatusLabel2.Text = My.Resources.msg008
                    Commstopflg = True
                    Power_flg = True
                    Dummy_flg = True 'Offline Update 2011.09.26
                Case Else
                    StatusLabel2.Text = "" '通信ストップキャンセル
                    StatusLabel2.BackColor = Color.White
                    StatusLabel1.Text = "NG"
                    Dummy_flg = False 'Update 2011.09.26
            End Select
        Else
            '20170201 ---------------------------------
            If Version_No > 6 Then
                rd_com = "075A"
            Else
                rd_com = "0756"
            End If
            str = STDComm.RWcomm(" ", " ", "a", rd_com, "", 3) 'リードコマンドセット　(検索文字,開始位置,検索数)
            Commstopflg = False 'Update 2011.09.21

            BeforDeviceCom = Microsoft.VisualBasic.Mid(str, 1, 1)
            Select Case BeforDeviceCom
                Case ChrW(ACK)
                    StatusLabel2.Text = "" '通信ストップキャンセル
                    StatusLabel2.BackColor = Color.White
                    StatusLabel1.Text = "OK"

                    ' Bit B0 of the first data item decides USB mode; SelectDispItem then shows
                    ' "USB" instead of measured values.
                    ssdata = Val("&H" & STDComm.GetNData(str, 1))
                    If (ssdata And B0) = B0 Then
                        USB_flg = True
                    Else
                        USB_flg = False
                    End If
                    Dummy_flg = False 'Update 2011.09.26
                Case ChrW(NAK)
                    StatusLabel2.Text = "" '通信ストップキャンセル
                    StatusLabel2.BackColor = Color.White
                    StatusLabel1.Text = "NG"
                    Dummy_flg = False 'Update 2011.09.26
                Case ""     'timeout 'Update 2011.09.19
                    StatusLabel1.Text = "NG"
                    StatusLabel2.BackColor = Color.Red
                    StatusLabel2.Text = My.Resources.msg008
                    Commstopflg = True
                    Power_flg = True
                    Dummy_flg = True 'Offline Update 2011.09.26
                Case Else
                    StatusLabel2.Text = "" '通信ストップキャンセル
                    StatusLabel2.BackColor = Color.White
                    StatusLabel1.Text = "NG"
                    Dummy_flg = False 'Update 2011.09.26
            End Select
        End If
        ' statecomchk runs only on the steps whose read command text is "0082" or "0092".
        If rd_com = "0082" Or rd_com = "0092" Then
            statecomchk() 'Update 2011.09.27
        End If
        ReadNo = ReadNo + 1
        ' Cases 0 to 6 make one full pass of seven calls, each reading one item, before the cycle
        ' starts over at Com_0080.
        If ReadNo > 6 Then
            ReadNo = 0
        End If
        STDComm.EventsCheck = True
    End Sub


    ''' <summary>
    ''' Redraws the measured-value labels every call and, depending on datachengeflg, stanbyflg and
    ''' TypeChangeflg, the setting displays too. Any runtime error resumes at the next statement, so
    ''' one failing label does not stop the rest.
    ''' </summary>
    Sub SelectDispItem()

        On Error GoTo TBcode
        ' Offline, pending window messages are processed here; online, STDComm.EventsCheck is set
        ' instead.
        If onlineflg = False Then
            System.Windows.Forms.Application.DoEvents()
        Else
            STDComm.EventsCheck = True 'ここで戻るとおかしいことになる
        End If
        If USB_flg = True Then
            LblCH1PV.Text = "USB"
            Lbl_UP1.BackColor = Color.White
            Lbl_DOWN1.BackColor = Color.White

            LblCH2PV.Text = ""
            Lbl_UP2.BackColor = Color.White
            Lbl_DOWN2.BackColor = Color.White

            LblMV.Text = ""
            LblMV2.Text = ""
        Else
            LblCH1PV.TextAlign = Drawing.ContentAlignment.MiddleRight
            ' Status bit B0 wins over B1: with both set, the value shows "----" and only the up
            ' indicator turns red. With neither set, the value is shown and both indicators are
            ' white.
            If (MonCH1STATUS And B0) = B0 Then
                LblCH1PV.Text = "----"
                Lbl_UP1.BackColor = Color.Red
                Lbl_DOWN1.BackColor = Color.White
            Else
                If (MonCH1STATUS And B1) = B1 Then
                    LblCH1PV.Text = "----"
                    Lbl_UP1.BackColor = Color.White
                    Lbl_DOWN1.BackColor = Color.Red
                Else
                    ' Com_0080 and Com_0090 are the measured values of channels 1 and 2, and
                    ' Com_0081 and Com_0091 their outputs, matching the commands read in ReadPara.
                    LblCH1PV.Text = MakeTextdata(Com_0080)
                    Lbl_UP1.BackColor = Color.White
                    Lbl_DOWN1.BackColor = Color.White
                End If
            End If
            LblCH2PV.TextAlign = Drawing.ContentAlignment.MiddleRight
            If (MonCH2STATUS And B0) = B0 Then
                LblCH2PV.Text = "----"
                Lbl_UP2.BackColor = Color.Red
                Lbl_DOWN2.BackColor = Color.White
            Else
                If (MonCH2STATUS And B1) = B1 Then
                    LblCH2PV.Text = "----"
                    Lbl_UP2.BackColor = Color.White
                    Lbl_DOWN2.BackColor = Color.Red
                Else
                    LblCH2PV.Text = MakeTextdata(Com_0090)
                    Lbl_UP2.BackColor = Color.White
                    Lbl_DOWN2.BackColor = Color.White
                End If
            End If
            LblMV.Text = MakeTextdata(Com_0081)
            LblMV2.Text = MakeTextdata(Com_0091)
        End If
        ' Three refresh cases: datachengeflg True refreshes everything and ItemDisplay1 only if
        ' TypeChangeflg is set. When it is False, every call does a full refresh while stanbyflg
        ' is False, but only when TypeChangeflg is set while stanbyflg is True.
        If datachengeflg = True Then
            Tanei()
            If TypeChangeflg = True Then
                ItemDisplay1()
            End If
            ItemDisplay3()
            CH1Display()
            CH2Display()
            OtherDisplay()
            ' Both flags are cleared after drawing, so a change is rebuilt once and not on every
            ' tick.
            datachengeflg = False
            If TypeChangeflg = True Then
                TypeChangeflg = False
            End If
            ' Messages are pumped after a full redraw so the new text appears before the next
            ' poll.
            System.Windows.Forms.Application.DoEvents()
        Else
            If stanbyflg = False Then
                Tanei()
                ItemDisplay1()
                ItemDisplay3()
                CH1Display()
                CH2Display()
                OtherDisplay()
                datachengeflg = False
                If TypeChangeflg = True Then
                    TypeChangeflg = False
                End If
            Else
                If TypeChangeflg = True Then
                    Tanei()
                    ItemDisplay1()
                    ItemDisplay3()
                    CH1Display()
                    CH2Display()
                    OtherDisplay()
                    datachengeflg = False
                    TypeChangeflg = False
                End If
            End If
        End If
        Exit Sub

TBcode: '2011.08.23
        ' Resume Next goes back to the statement after the one that failed, so errors here are
        ' never reported.
        Resume Next
    End Sub


    ''' <summary>
    ''' Hides the same fixed set of LblTs labels on every call and sets the unit labels for both
    ''' channels from setdata: index 5 and 6 for channel 1, index 17 and 18 for channel 2. The
    ''' percent and msg274 labels are fixed.
    ''' </summary>
    Sub Tanei()
        LblTs(5).Visible = False
        LblTs(6).Visible = False
        LblTs(7).Visible = False
        LblTs(12).Visible = False
        LblTs(13).Visible = False
        LblTs(14).Visible = False
        LblTs(15).Visible = False
        LblTs(17).Visible = False
        LblTs(18).Visible = False
        LblTs(19).Visible = False
        LblTs(24).Visible = False
        LblTs(25).Visible = False
        LblTs(26).Visible = False
        LblTs(27).Visible = False
        LblTs(28).Visible = False
        LblTs(29).Visible = False
        LblTs(30).Visible = False

        ' setdata(5) selects the rule. With 0, a range of 0 to 14 gives msg091 and any other gives
        ' msg092 (for example 15 gives msg092). With 1, only 0 to 2 give msg091, so 3 gives
        ' msg092. With 2 or 3 the units are blank.
        Select Case setdata(5)
            Case 0
                Select Case setdata(6)
                    Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14
                        LblTani.Text = My.Resources.msg091
                        LblTs(8).Text = My.Resources.msg091
                        LblTs(9).Text = My.Resources.msg091
                        LblTs(11).Text = My.Resources.msg091
                    Case Else
                        LblTani.Text = My.Resources.msg092
                        LblTs(8).Text = My.Resources.msg092
                        LblTs(9).Text = My.Resources.msg092
                        LblTs(11).Text = My.Resources.msg092
                End Select
            Case 1
                Select Case setdata(6)
                    Case 0, 1, 2
                        LblTani.Text = My.Resources.msg091
                        LblTs(8).Text = My.Resources.msg091
                        LblTs(9).Text = My.Resources.msg091
                        LblTs(11).Text = My.Resources.msg091
                    Case Else
                        LblTani.Text = My.Resources.msg092
                        LblTs(8).Text = My.Resources.msg092
                        LblTs(9).Text = My.Resources.msg092
                        LblTs(11).Text = My.Resources.msg092

                End Select
            Case 2, 3
                LblTani.Text = ""
                LblTs(8).Text = ""
                LblTs(9).Text = ""
                LblTs(11).Text = ""

        End Select
        '　単位　CH2 ****************************************************
        Select Case setdata(17)
            Case 0
                Select Case setdata(18)
                    Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14
                        LblTani2.Text = My.Resources.msg091
                        LblTs(20).Text = My.Resources.msg091
                        LblTs(21).Text = My.Resources.msg091
                        LblTs(23).Text = My.Resources.msg091
                    Case Else
                        LblTani2.Text = My.Resources.msg092
                        LblTs(20).Text = My.Resources.msg092
                        LblTs(21).Text = My.Resources.msg092
                        LblTs(23).Text = My.Resources.msg092
                End Select
            Case 1
                Select Case setdata(18)
                    Case 0, 1, 2
                        LblTani2.Text = My.Resources.msg091
                        LblTs(20).Text = My.Resources.msg091
                        LblTs(21).Text = My.Resources.msg091
                        LblTs(23).Text = My.Resources.msg091
                    Case Else
                        LblTani2.Text = My.Resources.msg092
                        LblTs(20).Text = My.Resources.msg092
                        LblTs(21).Text = My.Resources.msg092
                        LblTs(23).Text = My.Resources.msg092
                End Select
            Case 2, 3
                LblTani2.Text = ""
                LblTs(20).Text = ""
                LblTs(21).Text = ""
                LblTs(23).Text = ""
        End Select
        LblTs(1).Text = "%"
        LblTs(2).Text = "%"
        LblTs(3).Text = "%"
        LblTs(4).Text = "%"
        LblTs(16).Text = "%"
        LblTs(10).Text = My.Resources.msg274
        LblTs(22).Text = My.Resources.msg274
    End Sub
End Class
