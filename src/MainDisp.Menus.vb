' Handles the main form's menu and timer events: a download command that moves the form into a
' communication state, a print command, and the help, about, options and communication dialogs.
' Download copies entries of Hedar.setdata into Hedar.setdata2, stops Timer_Main and sets
' Hedar.CommState to DOALLSET; when offline it first opens Hedar.STDComm from the stored port
' settings and marks the form online. While Hedar.onlineflg is set, each Timer_Main tick calls
' ReadPara, then SelectDispItem, then sets STDComm.EventsCheck. A nested TabPageManager hides and
' shows tab pages by rebuilding the tab control's page list from a snapshot taken at construction.
Imports Microsoft.VisualBasic.PowerPacks.Printing

Partial Public Class MainDisp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Download is refused unless Hedar.stanbyflg is True; the message shown depends on
    ''' Hedar.Data_Clicklflg, then it beeps and returns without changing any state.
    ''' </summary>
    Private Sub Menu_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Down.Click

        'オンライン中にDownLoadしない
        If Hedar.stanbyflg = False Then
            'オンラインでもstanbyにしたら可能
            If Hedar.Data_Clicklflg = True Then
                MsgBox(My.Resources.msg069)
            Else
                MsgBox(My.Resources.msg070)

            End If

            Beep()
            Exit Sub

        End If

        ' Answering No beeps and exits with nothing changed.
        If MsgBox(My.Resources.msg073, vbYesNo + vbQuestion) = vbYes Then
            Dim k As Integer

            ' Online, the port is already open, so only entries 5 to 40 of setdata are copied and
            ' setdata2 entries 1 to 4 keep their values; the offline path copies entries 1 to 40.
            If Hedar.onlineflg Then                              'オンラインなら通信を止めstandby Start
                Beep()

                If Hedar.DownLoad_flg = False Then
                    Hedar.DownLoad_flg = True
                End If
                For k = 5 To 40
                    Hedar.setdata2(k) = Hedar.setdata(k)
                Next

                ' The timer is disabled before CommState becomes DOALLSET on both paths; nothing
                ' in these handlers enables it again.
                Timer_Main.Enabled = False
                Hedar.CommState = DOALLSET

            Else                                                 'オフライン
                ' Offline needs a second confirmation because this path opens the port; No beeps
                ' and exits.
                If MsgBox(My.Resources.msg074, vbYesNo + vbQuestion) = vbYes Then
                    Beep()

                    Cmd_ONLINE.Enabled = False

                    ' These flags are only ever set to True here, so the If merely skips rewriting
                    ' a value that is already True.
                    If Hedar.DownLoad_flg = False Then
                        Hedar.DownLoad_flg = True
                    End If
                    If Hedar.SubDownLoad_flg = False Then
                        Hedar.SubDownLoad_flg = True
                    End If

                    For k = 1 To 40
                        Hedar.setdata2(k) = Hedar.setdata(k)
                    Next

                    ' onlineflg is set before the port opens, so Timer_Main_Tick treats the form
                    ' as online once polling resumes.
                    Hedar.onlineflg = True

                    ' An already open port is closed first so PortOpen below starts with the
                    ' settings assigned next.
                    If Hedar.Comopenflg Then
                        Hedar.Comopenflg = False
                        Hedar.STDComm.PortClose()                        'Ver1.0.0.2 20240517 追加
                    End If

                    Hedar.STDComm.Port = Hedar.Port
                    Hedar.STDComm.BaudRate = Hedar.Speed
                    Hedar.STDComm.Pality = Hedar.Parity
                    Hedar.STDComm.DataBit = Hedar.Databit
                    Hedar.STDComm.StopBit = Hedar.Stopbit
                    ' Val reads leading digits only, e.g. "12A" gives 12 and a non-numeric string
                    ' gives 0.
                    Hedar.Comno = Val(Hedar.strAdr)
                    Hedar.STDComm.TimeOut = Hedar.T_out
                    Hedar.STDComm.Sendwait = Hedar.Sendtime
                    Hedar.Com_Cancelflg = True
                    Hedar.STDComm.ComMsgCheck = True
                    Hedar.STDComm.PortOpen()

                    Cmd_ONLINE.Text = My.Resources.msg021           'Ver1.0.0.2 20230502
                    Lbl_ONLINE.Text = My.Resources.msg020
                    Lbl_ONLINE.BackColor = Color.Aqua
                    Lbl_STANDBY.Text = My.Resources.msg022
                    Lbl_STANDBY.BackColor = Color.Aqua

                    Menu_Comm.Enabled = False                            '追加 20210705
                    ' Polling stays off here as on the online path; CommState is set to DOALLSET
                    ' after it, in the same order.
                    Timer_Main.Enabled = False

                    Hedar.CommState = DOALLSET
                    Hedar.datachengeflg2 = False


                Else
                    Beep()
                    Exit Sub
                End If
            End If
        Else
            Beep()
            Exit Sub
        End If
    End Sub
    '
    Private Sub Menu_Comm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Comm.Click
        ' Using disposes the dialog once it closes.
        Using m_SubDisp_Com As New SubDisp_Com
            m_SubDisp_Com.ShowDialog()
        End Using

    End Sub

    Private Sub Menu_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Print.Click
        '//===================================================
        '//　見出し：印刷ボタン処理
        '//===================================================

        'ﾌﾟﾘﾝﾀの設定
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
        PrintDialog1.AllowSelection = True
        Dim result As DialogResult = PrintDialog1.ShowDialog()

        ' //キャンセル以外の場合印刷する
        If result = System.Windows.Forms.DialogResult.OK Then
            '//ユーザーが利用したプリンタ名を文字列にセット
            Dim Printername As String
            ' The printer picked in the dialog is copied to PrintForm1, which prints with its own
            ' settings.
            Printername = PrintDialog1.PrinterSettings.PrinterName

            PrintForm1.PrinterSettings.PrinterName = Printername

            ' Lets queued window messages, such as repaints left by the closed dialog, be
            ' processed before the form is captured.
            WaitTime_2s()

            PrintForm1.PrinterSettings.DefaultPageSettings.Landscape = True
            PrintForm1.Print(Me, CType(3, PrintForm.PrintOption))

        End If


    End Sub
    ''' <summary>
    ''' Clears timflg and pumps messages until it is True again; the loop sets it after 5000 passes,
    ''' and any event handler that sets it sooner ends the wait early, so the length depends on
    ''' message load rather than a clock.
    ''' </summary>
    Public Sub WaitTime_2s()
        Dim i As Short 'TimerタイマーがStByでは機能してないようなのでループで待つ

        Hedar.timflg = False

        Do
            Application.DoEvents()
            i = i + 1
            If i = 5000 Then  'Ver.0.0.2 20240824 2→5000
                Hedar.timflg = True
            End If
        Loop Until Hedar.timflg
    End Sub
    Private Sub Menu_Help2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Help2.Click       'Ver1.0.0.2 20230502

        Dim culture As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentUICulture

        ' Takes the first two letters of the UI culture name, e.g. "ja-JP" gives "ja"; every other
        ' culture selects the second help file.
        Dim strLang As String = Strings.Left(culture.Name, 2)
        If strLang = "ja" Then
            Hedar.HelpPath = My.Application.Info.DirectoryPath & "\ALTALIX-SE001M_J.chm"
        Else
            Hedar.HelpPath = My.Application.Info.DirectoryPath & "\ALTALIX-SE001M_E.chm"
        End If

        'ヘルプファイル名を取得
        HelpProvider1.HelpNamespace = Hedar.HelpPath
        ' ShowHelp needs a parent control, so a new unplaced Control is passed.
        Help.ShowHelp(New Control, Hedar.HelpPath)

    End Sub
    Private Sub Menu_Version_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Version.Click
        Try
            ' The Finally disposes the form after it closes, even if ShowDialog throws.
            SubDisp_About.ShowDialog()
        Finally
            If SubDisp_About IsNot Nothing Then
                SubDisp_About.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Disables itself after hiding GroupBox2, so each enabling gives one tick.
    ''' </summary>
    Private Sub Timer1_Timer(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        GroupBox2.Visible = False   '20240821 追加
        Timer1.Enabled = False
    End Sub
    Private Sub Timer_Main_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Main.Tick
        If Hedar.onlineflg = True Then

            ' Parameters are read before SelectDispItem runs, and EventsCheck is set last.
            ReadPara()

            SelectDispItem()

            Hedar.STDComm.EventsCheck = True

        End If

        Exit Sub

    End Sub


    Private Sub Menu_Change_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Change.Click
        Try
            SubDisp_Opset.ShowDialog()
        Finally
            If SubDisp_Opset IsNot Nothing Then
                SubDisp_Opset.Dispose()
            End If
        End Try
    End Sub

#Region "タブページの表示・非表示処理"
    ''' <summary>
    ''' タブページの表示・非表示処理を行うクラス
    ''' </summary>
    Public Class TabPageManager

        ''' <summary>
        ''' タブページの情報を保持するクラス
        ''' </summary>
        Private Class TabPageInfo
            ''' <summary>
            ''' Keeps the page reference while the page is removed from the control, so it can be
            ''' added back later.
            ''' </summary>
            Public TabPage As TabPage
            Public Visible As Boolean

            Public Sub New(ByVal page As TabPage, ByVal v As Boolean)
                Me.TabPage = page
                Me.Visible = v
            End Sub
        End Class

        Private _tabPageInfos As TabPageInfo() = Nothing
        Private _tabControl As TabControl = Nothing

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="crl">操作対象のタブコントロール</param>
        Public Sub New(ByVal crl As TabControl)
            _tabControl = crl
            ' Sized to the page count at construction; pages added to the control afterwards are
            ' not tracked, and an empty control gives a zero-length array.
            _tabPageInfos = New TabPageInfo(_tabControl.TabPages.Count - 1) {}
            For i As Integer = 0 To _tabControl.TabPages.Count - 1
                _tabPageInfos(i) = New TabPageInfo(_tabControl.TabPages.Item(i), True)
            Next
        End Sub

        ''' <summary>
        ''' タブページの表示・非表示を変更する
        ''' </summary>
        ''' <param name="index">変更対象のタブページインデックス</param>
        ''' <param name="v">設定する表示状態</param>
        Public Sub ChangeTabPageVisible(ByVal index As Integer, ByVal v As Boolean)
            ' An unchanged state returns without a rebuild; an index outside the snapshot throws
            ' IndexOutOfRangeException.
            If _tabPageInfos(index).Visible = v Then
                Return
            End If

            _tabPageInfos(index).Visible = v
            _tabControl.SuspendLayout()
            ' Rebuilding in snapshot order puts a page back at its original position, e.g. pages
            ' A, B, C with B hidden show A, C, and showing B again gives A, B, C.
            _tabControl.TabPages.Clear()
            For i As Integer = 0 To _tabPageInfos.Length - 1
                If _tabPageInfos(i).Visible Then
                    _tabControl.TabPages.Add(_tabPageInfos(i).TabPage)
                End If
            Next
            _tabControl.ResumeLayout()
        End Sub
    End Class
#End Region
End Class
