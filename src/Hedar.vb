''' <summary>
''' Starts the program, loads a settings file into setdata and runs Main's CommState loop, which
''' connects to and verifies the device, reads or writes its items, and otherwise idles until other
''' parts of the program set a new state. Each item is a Com_ index that selects its name in
''' CommandNo, its address in CommandAdr and its value in setdata. SetSpeed and PRSCheck open and
''' verify the link; Setdata_read, Option_read, SetPara and AllsetPara move values through Sendcomm,
''' and ReadDataSet stores replies. MakeTextdata, the Limitchk routines and init_setdata turn raw
''' values into text, decimals and ranges.
''' </summary>
Module Hedar
    ''' <summary>
    ''' Upper bound of the per-item arrays below. A VB array declared with upper bound 40 holds
    ''' indexes 0 to 40, which gives one slot to each Com_ constant from Com_0000 (0) to Com_00A2
    ''' (40). The arrays are sized from this initial value when the module starts, so changing AdrNo
    ''' at run time does not resize them. The DOOPEN state in Main reads AdrNo + 1 name and address
    ''' pairs from DataFile, so that file is expected to hold 41 pairs.
    ''' </summary>
    Public AdrNo As Long = 40

    '---変数定数設定
    Public Const REGNAME1 As String = "SHINKO LORBEVIO"
    ''' <summary>
    ''' REGNAME2 has two uses: it names the single-instance mutex created at the start of Main, and
    ''' it is the section under REGNAME1 where GetSetting and SaveSetting keep the port, speed,
    ''' parity, data bits, stop bits, station address, protocol, timeout and send-wait settings
    ''' between runs.
    ''' </summary>
    Public Const REGNAME2 As String = "ALTALIX-SE001M"
    Public Const REGNAME3 As String = "SET_m1"
    Public Const REGNAME4 As String = "SET_m2"
    ''' <summary>
    ''' DataFile is the item table read in the DOOPEN state: for each index from 0 to AdrNo, a
    ''' command name goes into CommandNo and a numeric address into CommandAdr. It is opened by bare
    ''' file name, so it is found through the current directory, which Main moves to the program
    ''' folder before reading it.
    ''' </summary>
    Public Const DataFile As String = "DadrSE.dat"
    ''' <summary>
    ''' DataFile2 is the default settings file, read in Main when no .sdf path is given on the
    ''' command line; its first 40 values become setdata(1) to setdata(40). A missing file ends the
    ''' program after a message.
    ''' </summary>
    Public Const DataFile2 As String = "inifile.sdf"


    ''' <summary>
    ''' B0 to B15 are single-bit masks tested with And, for example (MonOPUSE And B7) = B7. Each
    ''' equals 2 raised to its bit number. B15 is -32768 because a Short cannot hold 32768, and bit
    ''' 15 is the sign bit of a 16-bit value, so the pattern &amp;H8000 read as a Short is -32768.
    ''' </summary>
    Public Const B0 As Short = 1         'Define bit number 0
    Public Const B1 As Short = 2         'Define bit number 1
    Public Const B2 As Short = 4         'Define bit number 2
    Public Const B3 As Short = 8         'Define bit number 3
    Public Const B4 As Short = 16        'Define bit number 4
    Public Const B5 As Short = 32        'Define bit number 5
    Public Const B6 As Short = 64        'Define bit number 6
    Public Const B7 As Short = 128       'Define bit number 7
    Public Const B8 As Short = 256       'Define bit number 8
    Public Const B9 As Short = 512       'Define bit number 9
    Public Const B10 As Short = 1024     'Define bit number 10
    Public Const B11 As Short = 2048     'SWS使用 Define bit number 11
    Public Const B12 As Short = 4096     'Define bit number 12
    Public Const B13 As Short = 8192     'Define bit number 13
    Public Const B14 As Short = 16384    'Define bit number 14
    Public Const B15 As Short = -32768   'Define bit number 15

    Public Const COMMTYPE_R As Short = 32     'Pコマンドのリード定数
    Public Const COMMTYPE_W As Short = 80     'Pコマンドのライト定数

    Public Const Ram_2b_rd As Short = 97     'Q  RAM when read

    '-------ASCII CODE
    Public Const STX As Short = 2
    ''' <summary>
    ''' Replies from Sendcomm are classified by their first character: Chr(ACK) counts as success,
    ''' Chr(NAK) as a refused request, and an empty string as no reply at all. These values are
    ''' compared as single characters built with Chr.
    ''' </summary>
    Public Const ETX As Short = 3
    Public Const ACK As Short = 6
    Public Const NAK As Short = 21
    Public Const ESC As Short = 27

    '-------- offset data
    Public Const addres As Short = 32
    ''' <summary>
    ''' addres is also the base of the station character that Sendcomm sends, Chr(addres +
    ''' Val(strAdr)), so strAdr "01" gives Chr(33). Callers pass addres and subaddres as Sendcomm's
    ''' first two arguments, but Sendcomm builds the station character from addres and strAdr itself
    ''' and replaces the sub-address with a space, so those argument values do not reach the device.
    ''' </summary>
    Public Const subaddres As Short = 32
    ''' <summary>
    ''' The item at CommandAdr(Com_0000), read as hex, must equal this value before the DOPRS state
    ''' in Main or PRSCheck accepts the connected device. Any other value leads to an error prompt,
    ''' or to a return value of 1 from PRSCheck.
    ''' </summary>
    Public Const PRS_number_1 As Short = 1554

    ''' <summary>
    ''' setdata holds the current raw value of each item, indexed by Com_ constant. Several routines
    ''' use plain numbers as indexes: setdata(5), (6) and (7) are Com_0010, Com_0011 and Com_0012;
    ''' setdata(15) and (16) are Com_001E and Com_001F; setdata(17), (18) and (19) are Com_0020,
    ''' Com_0021 and Com_0022. setdata2 holds the value copied back into setdata when a write is
    ''' refused or gets no reply.
    ''' </summary>
    Public setdata(AdrNo) As Short
    Public setdata2(AdrNo) As Short

    ''' <summary>
    ''' CommandNo and CommandAdr are filled from DataFile. CommandAdr supplies the 4-digit hex
    ''' address for every read and for SetPara's writes. AllsetPara instead takes the last four
    ''' characters of each CommandNo string as the address and also uses those strings to decide its
    ''' write order.
    ''' </summary>
    Public CommandNo(AdrNo) As String
    Public CommandAdr(AdrNo) As Long
    Public VisibleSet(AdrNo) As Boolean

    ''' <summary>
    ''' monitorEnd ends Main's loop and is set only by Monitor_end_err. StepEnd must become True
    ''' somewhere else in the program before the DOOPEN state stops waiting. CommState selects the
    ''' branch that Main runs on each pass of its loop.
    ''' </summary>
    Public monitorEnd As Boolean
    Public StepEnd As Boolean
    Public CommState As Short
    '-------ステータスモード------
    Public Const DOOPEN As Short = 0
    Public Const DONONE As Short = 1
    Public Const DOPORT As Short = 2
    Public Const DOSPEED As Short = 3
    Public Const DOPRS As Short = 4
    Public Const DOMONITOR As Short = 5
    Public Const DOREAD As Short = 6
    Public Const DOALLREAD As Short = 7
    Public Const DOSET As Short = 8
    Public Const DOALLSET As Short = 9
    Public Const DOCHEK As Short = 10
    Public Const DOCOMCHECK1 As Short = 11
    Public Const DOCOMCHECK2 As Short = 12
    Public Const DOCONF As Short = 13

    '-------XM-1 command -----
    Public Const Com_0000 As Short = 0
    Public Const Com_0001 As Short = 1
    Public Const Com_0002 As Short = 2
    Public Const Com_0003 As Short = 3
    Public Const Com_0004 As Short = 4
    Public Const Com_0010 As Short = 5
    Public Const Com_0011 As Short = 6
    Public Const Com_0012 As Short = 7
    Public Const Com_0013 As Short = 8
    Public Const Com_0014 As Short = 9
    Public Const Com_0015 As Short = 10
    Public Const Com_0016 As Short = 11
    Public Const Com_0017 As Short = 12
    Public Const Com_0018 As Short = 13
    Public Const Com_0019 As Short = 14
    Public Const Com_001E As Short = 15
    Public Const Com_001F As Short = 16
    Public Const Com_0020 As Short = 17
    Public Const Com_0021 As Short = 18
    Public Const Com_0022 As Short = 19
    Public Const Com_0023 As Short = 20
    Public Const Com_0024 As Short = 21
    Public Const Com_0025 As Short = 22
    Public Const Com_0026 As Short = 23
    Public Const Com_0027 As Short = 24
    Public Const Com_0028 As Short = 25
    Public Const Com_0029 As Short = 26
    Public Const Com_0030 As Short = 27
    Public Const Com_0031 As Short = 28
    Public Const Com_0032 As Short = 29
    Public Const Com_0033 As Short = 30
    Public Const Com_0034 As Short = 31
    Public Const Com_0080 As Short = 32
    Public Const Com_0081 As Short = 33
    Public Const Com_0082 As Short = 34
    Public Const Com_0090 As Short = 35
    Public Const Com_0091 As Short = 36
    Public Const Com_0092 As Short = 37
    Public Const Com_00A0 As Short = 38
    Public Const Com_00A1 As Short = 39
    Public Const Com_00A2 As Short = 40

    Public EIMemory As Short
    ''' <summary>
    ''' Port, Speed, Parity, Databit, Stopbit, strAdr, Protocol, T_out and Sendtime are text loaded
    ''' with GetSetting and written back with SaveSetting. strAdr is saved with at least two digits,
    ''' so 5 becomes "05". T_out is converted to a Short for Timeout and also given to STDComm as
    ''' its timeout. Protocol "0" selects the first-character reply checks in AllsetPara.
    ''' </summary>
    Public Port As String
    Public Speed As String
    Public Parity As String
    Public Databit As String
    Public Stopbit As String
    Public Protocol As String
    Public strAdr As String
    Public strSubAdr As String
    Public Comno As Short
    ''' <summary>
    ''' Comopenflg records whether this module regards the port as open; the open routines test it
    ''' before calling PortOpen, and failed probes clear it. Commstopflg is set after an empty
    ''' reply, which makes the next Sendcomm close and reopen the port before it sends.
    ''' </summary>
    Public Comopenflg As Boolean
    Public Commstopflg As Boolean
    Public T_out As String
    Public Timeout As Short
    Public Sendtime As String
    Public S_Time As Short
    ''' <summary>
    ''' stanbyflg is set once a device has answered or a settings file was loaded, and it controls
    ''' whether SetSpeed saves the settings. When onlineflg is False, Main's idle branch settles on
    ''' DOCONF. datachengeflg asks the idle branch to call MainDisp.SelectDispItem.
    ''' </summary>
    Public stanbyflg As Boolean
    Public onlineflg As Boolean
    Public datachengeflg As Boolean
    Public datachengeflg2 As Boolean
    Public ManualSetFlg As Boolean
    Public PortNo As Short
    ''' <summary>
    ''' Itemdata is the shared 4-character hex address of the item about to be sent, built as
    ''' Right("0000" &amp; Hex(address), 4); an address of 255 becomes "00FF". Because it is shared
    ''' by the whole module, each routine rebuilds it just before its own Sendcomm call.
    ''' </summary>
    Public Itemdata As String

    ''' <summary>
    ''' RD_PRS_number and RD_VER_number keep the identity value and the version digit read while the
    ''' device is being verified.
    ''' </summary>
    Public RD_PRS_number As Short
    Public RD_VER_number As Short
    ''' <summary>
    ''' These fields mirror monitored items: ReadDataSet copies each read of Com_0080 through
    ''' Com_00A2 into the matching field, from MonCH1PV to MonSETTYPE. When bit B7 of MonOPUSE is
    ''' set, SetPara also writes channel-1 edits of Com_0010 to Com_0012 to Com_0020 to Com_0022,
    ''' and init_setdata uses the channel-1 limit table for Com_0023 and Com_0024.
    ''' </summary>
    Public MonCH1PV As Short
    Public MonMV As Short
    Public MonCH2PV As Short
    Public MonMV2 As Short
    Public MonCH1STATUS As Short
    Public MonCH2STATUS As Short
    Public MonVERSION As Short
    Public MonOPUSE As Short
    Public MonSETTYPE As Short
    Public MonKeyuse1 As Short
    ''' <summary>
    ''' The _Old and _Old1 copies are overwritten with the current MonOPUSE and MonKeyuse1 at the
    ''' end of every Setdata_read.
    ''' </summary>
    Public MonOPUSE_Old As Short
    Public MonOPUSE_Old1 As Short
    Public MonKeyuse1_Old As Short
    Public MonKeyuse1_Old1 As Short

    Public Power_flg As Boolean
    Public Dummy_flg As Boolean
    ''' <summary>
    ''' USB_flg is set from bit B0 of the status word read at the start of Setdata_read.
    ''' </summary>
    Public USB_flg As Boolean
    Public Programflg As Boolean
    ''' <summary>
    ''' ProtocolNo is refreshed from Protocol on every Sendcomm call. The DOPRS state in Main uses
    ''' it to decide which character of the reply holds the version digit.
    ''' </summary>
    Public ProtocolNo As Short
    Public OldProtocol As Short

    ''' <summary>
    ''' Setdecmflg and Setdecmflg2 tell init_setdata whether channel-1 or channel-2 values carry one
    ''' decimal place; MakeTextdata also sets Setdecmflg for group 2 and 3 inputs. High_lim and
    ''' Low_lim are bounds in raw units. DecimalPoint and DecimalPoint2 give the number of decimal
    ''' places used to show them, so a bound of 2000 with DecimalPoint 1 reads 200.0.
    ''' </summary>
    Public Setdecmflg As Boolean
    Public Setdecmflg2 As Boolean
    Public ReadTime1 As Short
    Public ReadTime2 As Short
    Public timflg As Boolean
    Public High_lim As Short
    Public Low_lim As Short
    Public Nowsetdata As Short
    Public ReadNo As Short
    ''' <summary>
    ''' ReadNo is set to 4 by SetPara before it calls MainDisp.ReadPara. SetNo is the index of the
    ''' item being edited or written; init_setdata and SetPara read it, and SetPara and AllsetPara
    ''' change it as they work.
    ''' </summary>
    Public SetNo As Short
    Public Opencount As Short
    Public Setcommflg As Boolean
    Public Start_flg As Boolean
    Public DecimalPoint As Short
    Public DecimalPoint2 As Short
    Public DP As Boolean
    Public Mainasu As Boolean
    Public Chengdataflg As Boolean
    Public CommCancelflg As Boolean
    Public DownLoad_flg As Boolean
    Public SubDownLoad_flg As Boolean
    Public PRS_flg As Boolean
    Public Nextadd As Integer

    Public nowtim_H As Integer
    Public nowtim_M As Integer
    Public nowtim_S As Integer
    Public nowtime As Integer
    Public addtim As Integer
    Public timeflg1 As Boolean
    Public timeflg2 As Boolean
    Public ItemNo As Short
    ''' <summary>
    ''' path records the program's startup folder at the start of Main.
    ''' </summary>
    Public path As String
    ''' <summary>
    ''' SetingDATA is the 4-character hex value that AllsetPara sends for the current item.
    ''' </summary>
    Public SetingDATA As String
    Public Typetext As String
    Public Typetext2 As String
    Public TypeNo As Short
    Public HBNo As Short
    Public ContNo As Short
    Public TypeChangeflg As Boolean
    Public Com_Cancelflg As Boolean
    Public Data_Clicklflg As Boolean
    Public GroupBox2flg As Boolean

    ''' <summary>
    ''' Version_No is parsed from the Com_00A0 reply under protocol 0. When it is above 6,
    ''' Setdata_read reads its first status word from a different address.
    ''' </summary>
    Public Version_No As Integer
    ''' <summary>
    ''' inifile_data receives the values read from a settings file. Only indexes 1 to 40 are filled,
    ''' and Main takes MonVERSION and MonOPUSE from entries Com_00A0 and Com_00A1, which are indexes
    ''' 38 and 39.
    ''' </summary>
    Public inifile_data(97) As Integer
    Public title As String
    Public HelpPath As String
    ''' <summary>
    ''' STDComm is created at the start of Main and set to Nothing by Monitor_end_err. Every port,
    ''' buffer and read/write call in this module goes through it.
    ''' </summary>
    Public STDComm As Shinkocomm.STDComm

    Public LoadResString(500) As Object

    ''' <summary>
    ''' objMutex is kept in a module field for the whole run, so the single-instance mutex stays
    ''' held until the process ends.
    ''' </summary>
    Public objMutex As Threading.Mutex

    '********************************************************************
    'プロシージャー名　：　Main
    '
    '機能　　　　　：　メインルーチン
    '
    '引数　　　　　：
    '
    '返り値　　　　：
    '
    '********************************************************************
    Public Sub Main()
        Dim I As Integer = -1
        Dim J As Short
        Dim K As Short
        Dim AdrNum As Short
        Dim lvliFiNum As Integer
        Dim strCmdLine As String
        Dim FileName As String
        Dim strVer As String
        ' Any run-time error in Main jumps to EndError, whose Resume Next continues at the
        ' statement after the one that failed. A failing step inside the state loop is therefore
        ' skipped rather than ending the program.
        On Error GoTo EndError

        '2重起動チェック
        objMutex = New Threading.Mutex(False, REGNAME2)
        ' The mutex is created without initial ownership and then claimed with a zero timeout, so
        ' WaitOne returns at once. False means another running copy already holds it; this copy
        ' then shows a message, releases its handle and ends.
        If objMutex.WaitOne(0, False) = False Then
            MessageBox.Show(My.Resources.msg036)
            objMutex.Close()
            End
        End If

        STDComm = New Shinkocomm.STDCommClass      'Commiconﾌｧｲﾙをｱｸｾｽする場合ｸﾗｽの数だけ必要
        ' The loop begins in DOOPEN with StepEnd False, so it first waits for StepEnd and then
        ' loads the item table.
        monitorEnd = False                                          'Initialize monitor
        StepEnd = False
        CommState = DOOPEN
        datachengeflg = False
        Dim strilst As String = Nothing
        ' The current drive and directory are moved to the program folder because DataFile,
        ' DataFile2 and the Setdata folder are all used by relative name below.
        path = Application.StartupPath
        ChDrive(My.Application.Info.DirectoryPath)
        ChDir(My.Application.Info.DirectoryPath)
        ' セッティングフォルダのチェックおよび作成
        If Dir("Setdata", vbDirectory) = "" Then
            ' The Setdata folder beside the program is created only when Dir finds no directory of
            ' that name.
            MkDir(My.Application.Info.DirectoryPath & "\Setdata")
        End If

        ' コマンドラインを取り出す。
        strCmdLine = Environment.CommandLine

        Do
            ' .exeを検索する。
            I = strCmdLine.IndexOf(".exe", I + 1)
            If I = -1 Then
                Exit Do
            End If
            ' 先頭からexeの手前までの文字数を取得する（先頭を1にする）。
            I = I + 1
            K = CShort(I)
        Loop
        ' 開始文字の手前までは切り落とす
        strCmdLine = Mid(strCmdLine, K + 7)

        ' Mid from K + 7 skips "exe", the closing quote, the space and the opening quote, so in
        ' the example above the remaining text starts at D. A string that sorts between "A" and
        ' "Z" is kept as it is, and any other string loses its first character. A string longer
        ' than four characters then loses its last character, which removes the trailing quote and
        ' leaves D:\x.sdf.
        If strCmdLine <> "" Then
            Select Case strCmdLine
                Case "A" To "Z"
                Case Else
                    strCmdLine = strCmdLine.Remove(0, 1)
            End Select

            lvliFiNum = strCmdLine.Length()

            If lvliFiNum > 4 Then
                strCmdLine = Mid(strCmdLine, 1, lvliFiNum - 1)
            End If

        End If

        Dim strSetFile As String = strCmdLine

        ' 拡張子を取り出す。
        Dim lstrExtension As String = Nothing
        ' A path shorter than seven characters is discarded. Otherwise its last three characters
        ' are taken as the extension, and only the text sdf selects the given file instead of
        ' DataFile2.
        If Len(strCmdLine) > 6 Then
            lstrExtension = Mid(strCmdLine, Len(strCmdLine) - 2, 3)
        Else
            strCmdLine = ""
        End If
        ' Both branches read the same layout: 40 numbers into inifile_data(1..40) and
        ' setdata(1..40), leaving setdata(0) unchanged, and then MonVERSION and MonOPUSE from
        ' entries 38 and 39. A file given on the command line also sets stanbyflg and
        ' Data_Clicklflg; Data_Clicklflg later makes DOOPEN, DOCHEK and DONONE skip every device
        ' access. A missing file ends the program through Monitor_end_err.
        If strCmdLine = "" Or lstrExtension <> "sdf" Then
            FileName = Dir(DataFile2, FileAttribute.Normal)
            ' ファイルの存在のチェック
            If FileName <> "" Then
                lvliFiNum = FreeFile()
                FileOpen(lvliFiNum, DataFile2, OpenMode.Input)
                For J = 1 To 40
                    Input(lvliFiNum, inifile_data(J))
                    setdata(J) = CShort(inifile_data(J))
                Next J
                MonVERSION = CShort(inifile_data(Com_00A0))
                MonOPUSE = CShort(inifile_data(Com_00A1))
                FileClose(lvliFiNum)
            Else
                MsgBox(My.Resources.msg148, MsgBoxStyle.Critical)
                Monitor_end_err()
            End If

        Else
            FileName = Dir(strSetFile, FileAttribute.Normal)
            ' ファイルの存在のチェック
            If FileName <> "" Then
                lvliFiNum = FreeFile()
                FileOpen(lvliFiNum, strSetFile, OpenMode.Input)
                For J = 1 To 40
                    Input(lvliFiNum, inifile_data(J))
                    setdata(J) = CShort(inifile_data(J))
                Next J
                MonVERSION = CShort(inifile_data(Com_00A0))
                MonOPUSE = CShort(inifile_data(Com_00A1))
                FileClose(lvliFiNum)
                stanbyflg = True
            Else
                MsgBox(My.Resources.msg148, MsgBoxStyle.Critical)
                Monitor_end_err()
            End If
            Data_Clicklflg = True
        End If
        '****************************************************************************
        '-------Title form open
        '****************************************************************************

        Opening.Show()
        ' The opening form is shown before the loop starts, and the DOOPEN state does not go on
        ' until StepEnd is set True.
        Opening.Refresh()
        '****************************************************************************
        '-------Main form open
        '****************************************************************************

        Do
            ' Each pass runs one state. Most states set the next CommState themselves; DOMONITOR
            ' and, while the program is offline, the idle Case Else leave it unchanged, so the
            ' loop repeats them until some other part of the program picks a new state.
            Select Case CommState
                Case DOOPEN

                    Do
                        ' Waits while letting window messages run, so the opening form stays
                        ' responsive until StepEnd becomes True.
                        Application.DoEvents()
                    Loop While StepEnd = False

                    ' dadrSE.datﾌｧｲﾙのコマンドアドレスを読む
                    FileName = Dir(DataFile, FileAttribute.Normal)
                    ' ファイルの存在のチェック
                    If FileName <> "" Then
                        ' Pairs are read in index order, so the file's order decides which name
                        ' and address belong to each Com_ constant. When DataFile is missing this
                        ' block is skipped, and CommandAdr keeps its default values.
                        lvliFiNum = FreeFile()
                        FileOpen(lvliFiNum, DataFile, OpenMode.Input)
                        For J = 0 To AdrNo
                            Input(lvliFiNum, CommandNo(J))
                            Input(lvliFiNum, CommandAdr(J))
                        Next J
                        FileClose(lvliFiNum)
                    End If

                    If Data_Clicklflg = False Then
                        ' Without a file argument, the next state is DOSPEED, which opens the port
                        ' and probes the device. With a file argument, the saved link settings are
                        ' loaded only so the main window can show them, and DOCHEK follows without
                        ' any port access.
                        CommState = DOSPEED
                    Else
                        CommState = DOCHEK
                        Port = GetSetting(REGNAME1, REGNAME2, "Port", "COM1")
                        Speed = GetSetting(REGNAME1, REGNAME2, "Speed", "9600")
                        Parity = GetSetting(REGNAME1, REGNAME2, "Parity", "EVEN")
                        Databit = GetSetting(REGNAME1, REGNAME2, "Databit", "7")
                        Stopbit = GetSetting(REGNAME1, REGNAME2, "Stopbit", "1")
                        strAdr = GetSetting(REGNAME1, REGNAME2, "strAdr", "00")
                        Protocol = GetSetting(REGNAME1, REGNAME2, "Protocol", "0")
                        T_out = GetSetting(REGNAME1, REGNAME2, "T_out", "400")
                        Sendtime = GetSetting(REGNAME1, REGNAME2, "Sendtime", "0")
                    End If

                Case DOSPEED
                    ' StepEnd is cleared here, and Start_flg marks this as the first connection so
                    ' that the DOPRS state moves straight on to reading everything without asking
                    ' the user.
                    StepEnd = False
                    STDComm.EventsCheck() = True
                    Start_flg = True
                    Port = GetSetting(REGNAME1, REGNAME2, "Port", "COM1")
                    Speed = GetSetting(REGNAME1, REGNAME2, "Speed", "9600")
                    Parity = GetSetting(REGNAME1, REGNAME2, "Parity", "EVEN")
                    Databit = GetSetting(REGNAME1, REGNAME2, "Databit", "7")
                    Stopbit = GetSetting(REGNAME1, REGNAME2, "Stopbit", "1")
                    strAdr = GetSetting(REGNAME1, REGNAME2, "strAdr", "00")
                    Protocol = GetSetting(REGNAME1, REGNAME2, "Protocol", "0")
                    T_out = GetSetting(REGNAME1, REGNAME2, "T_out", "400")
                    Sendtime = GetSetting(REGNAME1, REGNAME2, "Sendtime", "0")
                    ' SetSpeed configures STDComm from the values just loaded, opens the port and
                    ' probes the device. It leaves Comopenflg True only when the probe reply began
                    ' with ACK.
                    Call SetSpeed(Port, Speed)

                    ' On success the settings are saved back, with strAdr padded to two digits: an
                    ' address of 5 becomes "05", and 12 stays "12". The value name "stradr"
                    ' written here and the name "strAdr" read by GetSetting refer to the same
                    ' value, because registry value names are not case sensitive.
                    If (Comopenflg = True) Then
                        CommState = DOPRS                      'Go to PRS check
                        SaveSetting(REGNAME1, REGNAME2, "Port", Port)
                        SaveSetting(REGNAME1, REGNAME2, "Speed", Speed)
                        SaveSetting(REGNAME1, REGNAME2, "Parity", Parity)
                        SaveSetting(REGNAME1, REGNAME2, "Databit", Databit)
                        SaveSetting(REGNAME1, REGNAME2, "Stopbit", Stopbit)
                        AdrNum = CShort(Val(strAdr))
                        If AdrNum < 10 Then
                            strAdr = "0" & Format(AdrNum, "")
                        Else
                            strAdr = Format(AdrNum, "")
                        End If

                        SaveSetting(REGNAME1, REGNAME2, "stradr", strAdr)
                        SaveSetting(REGNAME1, REGNAME2, "Protocol", Protocol)
                        SaveSetting(REGNAME1, REGNAME2, "T_out", T_out)
                        SaveSetting(REGNAME1, REGNAME2, "Sendtime", Sendtime)
                    Else
                        '---- Com port data not find
                        SubDisp_Com.ShowDialog()
                        ' No device answered, so the port dialog is shown modally and the loop
                        ' moves to DOPORT, which waits until Setcommflg becomes True.
                        SubDisp_Com.Refresh()
                        CommState = DOPORT
                    End If

                Case DOPRS              'Go to PRS check
                    ' Reopens the port if an earlier step closed it, then reads the item at
                    ' CommandAdr(Com_0000) with read command 03 and three tries. GetNData with 1
                    ' gives the first data field of the reply, which is then read as hex.
                    If Comopenflg = False Then
                        STDComm.PortClose()
                        Comopenflg = True
                        STDComm.PortOpen()
                    End If
                    Itemdata = Microsoft.VisualBasic.Right("0000" & Hex(CommandAdr(Com_0000)), 4)
                    strilst = Sendcomm(addres, subaddres, "03", Itemdata, "", 3)

                    RD_PRS_number = CShort(Val("&H" & STDComm.GetNData(strilst, 1)))
                    ' Val of "&H" plus the field turns the hex text into a number, so "01F4" gives
                    ' 500. The result has to equal PRS_number_1 for the device to be accepted.
                    If RD_PRS_number = PRS_number_1 Then
                        'PRS NO check OK
                        Itemdata = Microsoft.VisualBasic.Right("0000" & Hex(CommandAdr(Com_00A0)), 4)
                        ' Next, the item at CommandAdr(Com_00A0) is read. Under protocol 0 the
                        ' version digit is the tenth character of the reply, and Version_No is
                        ' also parsed from its first data field. Under any other protocol the
                        ' ninth character is used and Version_No keeps its earlier value.
                        strilst = Sendcomm(addres, subaddres, "03", Itemdata, "", 3)
                        Select Case ProtocolNo
                            Case 0
                                strVer = Microsoft.VisualBasic.Mid(strilst, 10, 1)
                                Version_No = CInt(Val("&H" & STDComm.GetNData(strilst, 1)))
                            Case Else
                                strVer = Microsoft.VisualBasic.Mid(strilst, 9, 1)
                        End Select

                        RD_VER_number = CShort(Val(strVer))
                        ' Only a version digit of 0 is accepted. If the user reconnected through
                        ' the port dialog (Setcommflg) after startup, they are asked whether to
                        ' read all settings: Yes goes to DOCHEK, while No reads only the option
                        ' items with Option_read and goes to DOCONF. During the first connection,
                        ' or without Setcommflg, DOCHEK follows directly.
                        If RD_VER_number = &H0 Then
                            If Setcommflg = True Then
                                Setcommflg = False
                                stanbyflg = True
                                If Start_flg = False Then
                                    ' The style adds Question (32), Critical (16) and YesNo (4) to
                                    ' make 52. Since 32 Or 16 is 48, the Exclamation icon, the box
                                    ' shows that icon with Yes and No buttons.
                                    strilst = MsgBox(My.Resources.msg060, MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, My.Resources.msg003)
                                    If strilst = vbYes Then
                                        CommState = DOCHEK
                                    Else
                                        Option_read()
                                        CommState = DOCONF
                                    End If
                                    MainDisp.Lbl_Com1.Text = Port
                                    MainDisp.Lbl_Com2.Text = strAdr
                                    MainDisp.Lbl_Com3.Text = Speed
                                    MainDisp.Lbl_Com4.Text = Databit & ", " & Parity & ", " & Stopbit
                                    MainDisp.Lbl_Com5.Text = "Shinko"
                                Else
                                    CommState = DOCHEK
                                End If

                            Else

                                CommState = DOCHEK
                            End If
                        Else
                            Beep()
                            Beep()
                            ' OkCancel (1) Or YesNo (4) gives 5, the RetryCancel button set, which
                            ' is why the result is tested against vbRetry and vbCancel. Retry
                            ' returns to DOSPEED, and Cancel shows a message and ends the program.
                            ' The icon bits combine to 48 as above.
                            strilst = MsgBox(My.Resources.msg010, MsgBoxStyle.Question Or MsgBoxStyle.Critical Or MsgBoxStyle.OkCancel Or MsgBoxStyle.YesNo, My.Resources.msg003)
                            Select Case strilst
                                Case vbRetry
                                    CommState = DOSPEED
                                Case vbCancel
                                    MsgBox(My.Resources.msg006, MsgBoxStyle.Critical, My.Resources.msg002)
                                    Call Monitor_end_err()
                            End Select
                        End If
                    Else
                        '---- PRS NO check NG
                        Beep()
                        Beep()
                        ' A wrong identity value brings up the same Retry/Cancel prompt with a
                        ' different message. Retry also clears the connection labels on the main
                        ' window before the next attempt.
                        strilst = MsgBox(My.Resources.msg009, MsgBoxStyle.Question Or MsgBoxStyle.Critical Or MsgBoxStyle.OkCancel Or MsgBoxStyle.YesNo, My.Resources.msg003)
                        Select Case strilst

                            Case vbRetry
                                CommState = DOSPEED

                                MainDisp.Lbl_Com1.Text = ""
                                MainDisp.Lbl_Com2.Text = ""
                                MainDisp.Lbl_Com3.Text = ""
                                MainDisp.Lbl_Com4.Text = ""
                                MainDisp.Lbl_Com5.Text = ""
                            Case vbCancel
                                MsgBox(My.Resources.msg006, MsgBoxStyle.Critical, My.Resources.msg014)
                                Call Monitor_end_err()

                        End Select
                    End If
                Case DOCHEK
                    ' In offline file mode (Data_Clicklflg) nothing is read. Otherwise the main
                    ' window is disabled and the progress window shown while Setdata_read reads
                    ' every item.
                    If Data_Clicklflg = False Then
                        MainDisp.Enabled = False
                        ReadDisp.Show()
                        ReadDisp.Refresh()
                        datachengeflg = True
                        Call Setdata_read()
                    End If
                    ' Start_flg is cleared here, so later visits to DOPRS after a reconnection ask
                    ' whether to read all settings.
                    CommState = DONONE
                    Start_flg = False

                Case DONONE
                    ' After a device read, this closes the progress window and re-enables the main
                    ' window; in file mode it marks standby instead. It then shows the main
                    ' window, fills it with SelectDispItem and hands over to DOCONF, which the
                    ' loop handles in Case Else.
                    If Data_Clicklflg = False Then
                        ReadDisp.Close()
                        MainDisp.Enabled = True
                    Else
                        stanbyflg = True
                        datachengeflg = True
                    End If
                    MainDisp.Show()
                    MainDisp.Refresh()
                    Application.DoEvents()
                    MainDisp.SelectDispItem()
                    CommState = DOCONF
                Case DOPORT
                    ' Waits, while processing window messages, until Setcommflg becomes True.
                    ' SetSpeed then tries again with the current Port and Speed values.
                    Do
                        System.Windows.Forms.Application.DoEvents()
                    Loop While Setcommflg = False
                    If Setcommflg = True Then
                        Call SetSpeed(Port, Speed)
                        If Comopenflg = True Then
                            CommState = DOPRS              'Go to PRS check
                        Else
                            'OK or cancelﾎﾞﾀﾝ
                            If (Com_Cancelflg = True) Then
                                MsgBox(My.Resources.msg007, MsgBoxStyle.Critical, My.Resources.msg003)
                                MsgBox(My.Resources.msg011, MsgBoxStyle.Information, My.Resources.msg003)
                            Else
                                MsgBox(My.Resources.msg011, MsgBoxStyle.Information, My.Resources.msg003)
                            End If
                            ' The failed attempt is undone: the port is closed, the connection
                            ' flags are cleared and every link setting is reloaded from the saved
                            ' settings, so values entered in the dialog are dropped. The program
                            ' then continues without a device through DONONE.
                            STDComm.PortClose()
                            Comopenflg = False
                            stanbyflg = False
                            onlineflg = False
                            Setcommflg = False
                            Port = GetSetting(REGNAME1, REGNAME2, "Port", "COM1")
                            Speed = GetSetting(REGNAME1, REGNAME2, "Speed", "9600")
                            Parity = GetSetting(REGNAME1, REGNAME2, "Parity", "EVEN")
                            Databit = GetSetting(REGNAME1, REGNAME2, "Databit", "7")
                            Stopbit = GetSetting(REGNAME1, REGNAME2, "Stopbit", "1")
                            strAdr = GetSetting(REGNAME1, REGNAME2, "strAdr", "00")
                            Protocol = GetSetting(REGNAME1, REGNAME2, "Protocol", "0")
                            T_out = GetSetting(REGNAME1, REGNAME2, "T_out", "400")
                            Sendtime = GetSetting(REGNAME1, REGNAME2, "Sendtime", "0")
                            CommState = DONONE
                        End If
                    End If

                Case DOMONITOR
                    ' Shows NG while Commstopflg is set after an empty reply, and OK otherwise.
                    ' This state never changes CommState.
                    If Not (Commstopflg) Then
                        MainDisp.StatusLabel1.Text = "OK"
                    Else
                        MainDisp.StatusLabel1.Text = "NG"
                    End If
                    MainDisp.StatusLabel1.BackColor = Color.Orange
                    Application.DoEvents()

                Case DOREAD
                    ' DOREAD only asks for a display refresh and returns to DOMONITOR.
                    datachengeflg = True
                    CommState = DOMONITOR
                Case DOALLREAD
                    ' The main timer stays off for the whole read and is switched back on at the
                    ' end. The main window is disabled, and the progress window shown, in between.
                    If MainDisp.Timer_Main.Enabled = True Then
                        MainDisp.Timer_Main.Enabled = False
                    End If
                    MainDisp.Enabled = False
                    ReadDisp.Show()
                    ReadDisp.Refresh()
                    MainDisp.WaitTime_2s()              'ﾀｲﾏｰ停止　補正
                    datachengeflg = True        '- read command set.
                    TypeChangeflg = True
                    Call Setdata_read()
                    MainDisp.SelectDispItem()
                    ReadDisp.Close()
                    MainDisp.Enabled = True
                    MainDisp.Timer_Main.Enabled = True
                    CommState = DOMONITOR
                Case DOSET
                    ' SetPara writes setdata(SetNo) and reads it back. After a write of Com_0010,
                    ' Com_0011, Com_0020, Com_0021 or Com_00A2 (setdata 5, 6, 17, 18 and 40), all
                    ' items are read again through DOALLREAD when bit 12 of MonCH1STATUS is clear.
                    ' The first four of these set the scaling and limits used by MakeTextdata and
                    ' init_setdata. When MonCH1STATUS is &H1000, B12 is set and only a refresh
                    ' follows.
                    SetPara()              'setdata parameter setting.
                    If SetNo = Com_0010 Or SetNo = Com_0011 Or SetNo = Com_0020 Or SetNo = Com_0021 Or SetNo = Com_00A2 Then
                        If (MonCH1STATUS And B12) = 0 Then
                            CommState = DOALLREAD
                            GroupBox2flg = False
                            MainDisp.GroupBox2.Visible = False
                        Else
                            CommState = DOMONITOR
                            datachengeflg = True
                        End If

                    Else
                        CommState = DOMONITOR
                    End If
                Case DOALLSET
                    ' DOALLSET writes every setting with AllsetPara, with the same timer stop,
                    ' disabled main window and progress window as DOALLREAD.
                    If MainDisp.Timer_Main.Enabled = True Then
                        MainDisp.Timer_Main.Enabled = False
                    End If
                    MainDisp.Enabled = False
                    ReadDisp.Show()
                    ReadDisp.Refresh()
                    MainDisp.WaitTime_2s()              'ﾀｲﾏｰ停止　補正
                    MainDisp.StatusLabel1.BackColor = Color.Orange
                    MainDisp.StatusLabel1.Text = "OK"
                    AllsetPara()

                    ' When SubDownLoad_flg is set, the session ends after the download: flags are
                    ' cleared, the port is closed, the online and standby labels are reset and the
                    ' loop goes to DOCONF. Otherwise monitoring resumes. In both cases a refresh
                    ' is requested and the main window is re-enabled.
                    If SubDownLoad_flg = True Then
                        DownLoad_flg = False
                        SubDownLoad_flg = False

                        MainDisp.StatusLabel1.Text = ""
                        MainDisp.StatusLabel2.Text = ""
                        MainDisp.StatusLabel2.BackColor = System.Drawing.Color.White
                        MainDisp.Menu_Comm.Enabled = True
                        onlineflg = False
                        PRS_flg = False

                        STDComm.PortClose()
                        MainDisp.Cmd_ONLINE.Enabled = True
                        MainDisp.Cmd_ONLINE.Text = My.Resources.msg020
                        MainDisp.Lbl_ONLINE.Text = My.Resources.msg021
                        MainDisp.Lbl_ONLINE.BackColor = Color.White
                        MainDisp.Lbl_STANDBY.Text = My.Resources.msg023
                        MainDisp.Lbl_STANDBY.BackColor = Color.White
                        CommState = DOCONF
                    Else
                        CommState = DOMONITOR
                        If datachengeflg2 = True Then
                            datachengeflg2 = False
                        End If
                    End If
                    DownLoad_flg = False
                    datachengeflg = True
                    ReadDisp.Close()
                    MainDisp.Enabled = True
                    MainDisp.Timer_Main.Enabled = True
                Case Else
                    ' Idle branch for DOCONF and any other state without its own Case. A pending
                    ' Setcommflg runs PRSCheck once and is then cleared. Otherwise an offline
                    ' program stays in DOCONF, and a port that is open without a verified device
                    ' (PRS_flg False) is closed.
                    Application.DoEvents()
                    MainDisp.StatusLabel1.Text = ""
                    MainDisp.StatusLabel2.Text = ""
                    MainDisp.StatusLabel2.BackColor = System.Drawing.Color.White
                    If Setcommflg = True Then
                        Call PRSCheck()
                        Setcommflg = False
                    Else
                        If onlineflg = False Then                 '通信以外の処理
                            CommState = DOCONF
                        End If
                        If (Comopenflg = True) Then
                            If (PRS_flg = False) Then
                                Comopenflg = False
                                STDComm.PortClose()
                            End If
                        End If
                        ' While datachengeflg stays True, SelectDispItem runs on every idle pass.
                        If datachengeflg = True Then
                            MainDisp.SelectDispItem()
                        End If
                    End If
            End Select
        Loop While monitorEnd = False


        'Going to program end.

EndError:
        ' Resume Next sends control back to the statement after the one that raised the error,
        ' which keeps the state loop running.
        Resume Next
    End Sub

    '********************************************************************
    'プロシージャー名　：　PRSCheck
    '
    '機能　　　　　：　通信PRSチェック
    '
    '引数　　　　　：　無
    '
    '返り値　　　　：　ＯＫ：０、　ＥＲＲＯＲ：１
    '
    '********************************************************************
    Public Function PRSCheck() As Integer
        Dim strlst As String
        Dim Setupnumber As Short
        ' The port is opened only when this module has marked it closed, and it is closed first so
        ' that the open starts from a closed port.
        If Comopenflg = False Then
            STDComm.PortClose()
            Comopenflg = True
            STDComm.PortOpen()
        End If


        ' The value returned by STDComm.PortOpen decides the branch. If it is False, the link is
        ' marked offline, an error message is shown and 1 is returned.
        If (STDComm.PortOpen) Then
            Itemdata = Microsoft.VisualBasic.Right("0000" & Hex(CommandAdr(Com_0000)), 4)
            ' Reads the identity item. A reply that does not begin with ACK, including an empty
            ' one, closes the port, clears onlineflg and PRS_flg and returns 1.
            strlst = Sendcomm(addres, subaddres, "03", Itemdata, "", 3)
            Commstopflg = False
            Select Case Microsoft.VisualBasic.Left(strlst, 1)
                Case Chr(ACK)
                    ' Option_read1 reads Com_00A1 and Com_00A2 into MonOPUSE and MonSETTYPE before
                    ' the identity check. It uses its own reply variable, so strlst still holds
                    ' the identity reply that is parsed below.
                    Option_read1()
                Case Else
                    Beep()
                    Beep()
                    onlineflg = False
                    STDComm.PortClose()
                    Comopenflg = False
                    MsgBox(My.Resources.msg008 & Chr(13) & Chr(10) & My.Resources.msg007, MsgBoxStyle.Critical)
                    PRS_flg = False
                    PRSCheck = 1
                    Exit Function
            End Select

            RD_PRS_number = CShort(Val("&H" & STDComm.GetNData(strlst, 1)))
            If RD_PRS_number = PRS_number_1 Then
                ' A matching identity sets PRS_flg, which stops Main's idle branch from closing
                ' the port. It also fills the connection labels and saves the link settings.
                PRS_flg = True
                MainDisp.Lbl_Com1.Text = Port

                MainDisp.Lbl_Com2.Text = strAdr


                MainDisp.Lbl_Com3.Text = Speed


                MainDisp.Lbl_Com4.Text = Databit & ", " & Parity & ", " & Stopbit
                MainDisp.Lbl_Com5.Text = "Shinko"

                ' Saves the values that STDComm holds, not the module's text fields, for port,
                ' speed, parity, data bits and stop bits. strAdr is padded to two digits as in
                ' Main, so 7 becomes "07".
                SaveSetting(REGNAME1, REGNAME2, "Port", STDComm.Port)
                SaveSetting(REGNAME1, REGNAME2, "Speed", STDComm.BaudRate)
                SaveSetting(REGNAME1, REGNAME2, "Parity", STDComm.Pality)
                SaveSetting(REGNAME1, REGNAME2, "Databit", STDComm.DataBit)
                SaveSetting(REGNAME1, REGNAME2, "Stopbit", STDComm.StopBit)
                Setupnumber = CShort(Val(strAdr))
                If Setupnumber < 10 Then
                    strAdr = "0" & Format(Setupnumber, "")
                Else
                    strAdr = Format(Setupnumber, "")
                End If

                SaveSetting(REGNAME1, REGNAME2, "stradr", strAdr)
                SaveSetting(REGNAME1, REGNAME2, "Protocol", Protocol)
                SaveSetting(REGNAME1, REGNAME2, "T_out", T_out)
                SaveSetting(REGNAME1, REGNAME2, "Sendtime", Sendtime)
                ' An accepted device always leaves stanbyflg True, and PRSCheck then returns 0.
                If stanbyflg = False Then       '-------ｽﾀﾝﾊﾞｲ状態にする.
                    stanbyflg = True
                End If
                PRSCheck = 0
            Else
                '======== PRS error
                Beep()
                Beep()
                ' The box result is not used, so this path returns 1 whichever button is pressed.
                ' The connection labels are cleared and PRS_flg is reset.
                Call MsgBox(My.Resources.msg009, MsgBoxStyle.Question Or MsgBoxStyle.Critical Or MsgBoxStyle.OkCancel Or MsgBoxStyle.YesNo, My.Resources.msg003)
                PRS_flg = False
                MainDisp.Lbl_Com1.Text = ""
                MainDisp.Lbl_Com2.Text = ""
                MainDisp.Lbl_Com3.Text = ""
                MainDisp.Lbl_Com4.Text = ""
                MainDisp.Lbl_Com5.Text = ""
                PRSCheck = 1
            End If
        Else
            onlineflg = False
            STDComm.PortClose()
            Comopenflg = False
            Beep()
            Beep()
            MsgBox(My.Resources.msg008 & Chr(13) & Chr(10) & My.Resources.msg007, MsgBoxStyle.Critical)
            PRSCheck = 1
        End If
    End Function
    '*************************************************************
    '　プロシージャー名  ：　Monitor_end_err
    '
    '　機能              ：　全体の終了処理
    '
    '　引数　            :  なし
    '
    '　返り値            :　なし
    '
    '*************************************************************
    Public Sub Monitor_end_err()
        ' Ends the whole process. End stops execution at once, so no code after a call to this
        ' routine runs and the forms do not run their closing code. It is called when a settings
        ' file is missing, when the user cancels a failed device check, and when SetSpeed meets
        ' error number 8018.
        monitorEnd = True
        STDComm.PortClose()                                       '通信ポートのクローズ処理
        STDComm = Nothing
        End
    End Sub
    '*************************************************************
    '　プロシージャー名  ：　Sendcomm
    '
    '　機能              ：　子機への通信処理(データの送受信)
    '
    '　引数　            :  in  stAdr        通信のアドレス
    '                    :  in  Subadr       通信のSUBアドレス
    '                    :  in  Commod       通信のコマンド
    '                    :  in  CommNo       通信のコマンドNO.(16 進カードで指定)
    '                    :  in  Commdata     通信のデータ
    '                    :  in  retn         リトライ回数
    '
    '　返り値            :　成功の場合は受信する文字列
    '
    '*************************************************************
    Public Function Sendcomm(ByVal stAdr As String, ByVal Subadr As String, ByVal Commod As String, ByVal CommNo As String, ByVal Commdata As String, ByVal retn As Integer) As String
        ' Errors inside Sendcomm resume at the next statement. If RWcomm fails, Sendcomm returns
        ' Nothing; callers then take the empty-reply branch, because Left(Nothing, 1) is "".
        On Error GoTo Sendcomm_err

        '---- com port close flag ﾁｪｯｸ
        If Commstopflg Then
            ' An earlier empty reply set Commstopflg, so the port is closed and reopened and the
            ' flag is cleared before this request. Every request after a lost reply therefore
            ' starts on a freshly opened port.
            STDComm.PortClose()                                       '通信ポートのクローズ処理
            STDComm.PortOpen()                                           '通信ポートのオープン処理
            Commstopflg = False
        End If

        ' Both buffers are emptied so that bytes left from an earlier exchange are not read back
        ' as this request's reply.
        STDComm.RecvBufClear()                                    'STDCommコントロールの受信バッファクリア
        STDComm.SendBufClear()
        'set eventcheck for default
        STDComm.EventsCheck() = True
        '********************  プロトコルの選択  *********************
        Dim SendBufferText As String = Nothing
        Dim SendtxT As String = Nothing
        ' ProtocolNo is refreshed from Protocol here, but the protocol selected in STDComm is
        ' always 0.
        ProtocolNo = CShort(Val(Protocol))
        STDComm.SelectProtocol() = 0

        '********************  通信アドレスチェック *********************
        SendBufferText = Chr(addres + Val(strAdr))
        '********************  サブアドレスチェック *********************
        '******  通信コマンドチェック ******
        Subadr = " "
        ' The station character is Chr(32 + station number), so strAdr "01" sends "!" and "15"
        ' sends "/", and the sub-address is always a space. Command 03 is sent as a space. The
        ' commands q, r, backquote, a and b pass through unchanged, and anything else becomes P,
        ' including the 06 that callers use for writes.
        Select Case Commod
            Case "03"
                Commod = " "
            Case "q", "r"
            Case "`", "a", "b"
            Case Else
                Commod = "P"
        End Select


        ' CommNo is the 4-digit hex item address, Commdata is the hex value for a write or empty
        ' for a read, and retn is passed through as the last argument. The raw reply string is
        ' returned without changes.
        SendtxT = STDComm.RWcomm(SendBufferText, Subadr, Commod, CommNo, Commdata, retn)
        Sendcomm = SendtxT
        Exit Function
Sendcomm_err:
        Resume Next
    End Function

    '********************************************************************
    'プロシージャー名　：　SetSpeed
    '
    '機能　　　　　：　通信設定
    '
    '引数　　　　　：　無
    '
    '返り値　　　　：　ＯＫ  or 　ＮＵＬＬ文字列
    '
    '********************************************************************
    Public Function SetSpeed(ByVal IniPort As String, ByVal IniSpeed As String) As String
        ' Returns "ok" when the probe reply begins with ACK and Nothing otherwise; Main ignores
        ' the return value and checks Comopenflg instead. Errors resume at the next statement,
        ' except error number 8018, which shows a message and ends the program through
        ' Monitor_end_err.
        On Error GoTo SetSpeed_err
        Dim strcom As String
        Dim Adr As Integer
        ' ｱﾄﾞﾚｽのセット.
        SetSpeed = Nothing
        Comno = CShort(Val(strAdr))
        ' The port is always closed and Comopenflg cleared first, so the If below always opens the
        ' port again with the new settings.
        STDComm.PortClose()
        Comopenflg = False

        '---- set timeout
        Timeout = CShort(Val(T_out))

        '---- set com port initial data
        STDComm.TimeOut() = T_out
        ' Every port property is set before the port is opened. Sendtime is converted with CShort,
        ' so non-numeric text raises an error that the handler skips, and the send wait keeps its
        ' earlier value.
        STDComm.Port() = IniPort
        STDComm.BaudRate() = IniSpeed
        STDComm.Pality() = Parity
        STDComm.DataBit() = Databit
        STDComm.StopBit() = Stopbit
        STDComm.Sendwait() = CShort(Sendtime)
        STDComm.ComMsgCheck() = True
        If Not (Comopenflg = True) Then
            Comopenflg = True
            STDComm.PortOpen()                                           '通信ポートのオープン処理
        End If

        '****************************************************************************
        '-------通信ポートオープン
        '****************************************************************************
        If (STDComm.PortOpen) Then

            '--- PRSの読み込み.
            Itemdata = Microsoft.VisualBasic.Right("0000" & Hex(CommandAdr(Com_0000)), 4)
            ' Probes the device with a read of the identity item. Any reply that begins with ACK
            ' counts as an open link, whatever value it carries, and anything else closes the
            ' port. The identity value itself is checked later, in DOPRS or PRSCheck.
            strcom = Sendcomm(addres, subaddres, "03", Itemdata, "", 3)

            '正常ｺｰﾄﾞが無いときﾌｧｲﾙを閉じる.
            Select Case Microsoft.VisualBasic.Left(strcom, 1)
                Case Chr(ACK)
                    '正常の返事受信していればｵｰﾌﾟﾝOK
                    SetSpeed = "ok"
                    If stanbyflg = False Then       '-------ｽﾀﾝﾊﾞｲ状態にする.
                        stanbyflg = True
                    End If
                    '正常の返事受信していなければｵｰﾌﾟﾝNGとする
                Case Else
                    Comopenflg = False
                    STDComm.PortClose()
            End Select

            ' Settings are saved only while stanbyflg is True, with strAdr padded to two digits as
            ' elsewhere. The value name "stradr" is the same registry value as "strAdr".
            If (stanbyflg = True) Then
                SaveSetting(REGNAME1, REGNAME2, "Port", Port)
                SaveSetting(REGNAME1, REGNAME2, "Speed", Speed)
                SaveSetting(REGNAME1, REGNAME2, "Parity", Parity)
                SaveSetting(REGNAME1, REGNAME2, "Databit", Databit)
                SaveSetting(REGNAME1, REGNAME2, "Stopbit", Stopbit)
                Adr = CInt(Val(strAdr))
                If Adr < 10 Then
                    strAdr = "0" & Format(Adr, "")
                Else
                    strAdr = Format(Adr, "")
                End If
                SaveSetting(REGNAME1, REGNAME2, "stradr", strAdr)
                SaveSetting(REGNAME1, REGNAME2, "Protocol", Protocol)
                SaveSetting(REGNAME1, REGNAME2, "T_out", T_out)
                SaveSetting(REGNAME1, REGNAME2, "Sendtime", Sendtime)
            End If
        Else

            '通信ポートのオープンがNG
            Comopenflg = False
            STDComm.PortClose()

        End If
        Exit Function

SetSpeed_err:

        If Err.Number = 8018 Then
            Beep()
            Beep()
            Adr = MsgBox(My.Resources.msg005, MsgBoxStyle.Critical, My.Resources.msg006)
            Call Monitor_end_err()
            Exit Function
        End If
        Resume Next
    End Function
    '********************************************************************
    'プロシージャー名　：　Option_read
    '
    '機能　　　　　：　オプション確認
    '
    '引数　　　　　：　無
    '
    '返り値　　　　：　
    '
    '********************************************************************
    Public Sub Option_read()
        Dim strlst As String
        Dim itemadd As Short
        ' Reads the nine monitor and option items from Com_0080 to Com_00A2 one by one. Each ACK
        ' reply is stored through ReadDataSet, which also updates the matching Mon field. A NAK or
        ' other reply only shows NG, and an empty reply also sets Commstopflg so that the next
        ' item's Sendcomm reopens the port first.
        If Comopenflg = False Then
            Comopenflg = True
            STDComm.PortOpen()
        End If
        For itemadd = Com_0080 To Com_00A2
            Itemdata = Microsoft.VisualBasic.Right("0000" & Hex(CommandAdr(itemadd)), 4)
            strlst = Sendcomm(addres, subaddres, "03", Itemdata, "", 3)
            ' Commstopflg is cleared right after every Sendcomm and set again only on an empty
            ' reply, so a reopen applies only to the request that follows that reply.
            Commstopflg = False
            Select Case Microsoft.VisualBasic.Left(strlst, 1)
                Case Chr(ACK)
                    MainDisp.StatusLabel2.Text = ""
                    MainDisp.StatusLabel2.BackColor = System.Drawing.Color.White
                    MainDisp.StatusLabel1.Text = "OK"
                    Call ReadDataSet(strlst, itemadd)
                Case Chr(NAK)
                    MainDisp.StatusLabel2.Text = ""
                    MainDisp.StatusLabel2.BackColor = System.Drawing.Color.White
                    MainDisp.StatusLabel1.Text = "NG"
                Case ""
                    MainDisp.StatusLabel1.Text = "NG"
                    MainDisp.StatusLabel2.BackColor = System.Drawing.Color.Red
                    MainDisp.StatusLabel2.Text = (My.Resources.msg008)
                    Commstopflg = True
                Case Else
                    MainDisp.StatusLabel2.Text = ""
                    MainDisp.StatusLabel2.BackColor = System.Drawing.Color.White
                    MainDisp.StatusLabel1.Text = "NG"
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Same handling as Option_read, but limited to Com_00A1 and Com_00A2, which ReadDataSet stores
    ''' in MonOPUSE and MonSETTYPE. PRSCheck calls it once the identity item has answered with ACK.
    ''' </summary>
    Public Sub Option_read1()
        Dim strlst As String
        Dim itemadd As Short
        If Comopenflg = False Then
            Comopenflg = True
            STDComm.PortOpen()
        End If
        For itemadd = Com_00A1 To Com_00A2
            Itemdata = Microsoft.VisualBasic.Right("0000" & Hex(CommandAdr(itemadd)), 4)
            strlst = Sendcomm(addres, subaddres, "03", Itemdata, "", 3)
            Commstopflg = False
            Select Case Microsoft.VisualBasic.Left(strlst, 1)
                Case Chr(ACK)
                    MainDisp.StatusLabel2.Text = ""
                    MainDisp.StatusLabel2.BackColor = System.Drawing.Color.White
                    MainDisp.StatusLabel1.Text = "OK"
                    Call ReadDataSet(strlst, itemadd)
                Case Chr(NAK)
                    MainDisp.StatusLabel2.Text = ""
                    MainDisp.StatusLabel2.BackColor = System.Drawing.Color.White
                    MainDisp.StatusLabel1.Text = "NG"
                Case ""
                    MainDisp.StatusLabel1.Text = "NG"
                    MainDisp.StatusLabel2.BackColor = System.Drawing.Color.Red
                    MainDisp.StatusLabel2.Text = (My.Resources.msg008)
                    Commstopflg = True
                Case Else
                    MainDisp.StatusLabel2.Text = ""
                    MainDisp.StatusLabel2.BackColor = System.Drawing.Color.White
                    MainDisp.StatusLabel1.Text = "NG"
            End Select
        Next
    End Sub
    '********************************************************************
    'プロシージャー名　：　Setdata_read
    '
    '機能　　　　　：　設定データ読み込み
    '
    '引数　　　　　：　無
    '
    '返り値　　　　：　
    '
    '********************************************************************
    Public Sub Setdata_read()
        Dim strlst As String
        Dim wk As Long
        Dim WaitCount As Short, wait2 As Short

        ' Opens the port if needed, reads one status word, then every item from Com_0001 to
        ' Com_00A1 (indexes 1 to 39), and finally a second status word into MonKeyuse1.
        If Comopenflg = False Then
            Comopenflg = True
            STDComm.PortOpen()
        End If

        '---------- setting conditions all read.
        If (Version_No > 6) Then
            ' These status reads call STDComm.RWcomm directly, with command a, a space for both
            ' station and sub-address and 1 as the retry count, so they skip Sendcomm's buffer
            ' clearing and port reopen. A Version_No above 6 selects the first address, and any
            ' other value selects the second.
            strlst = STDComm.RWcomm(" ", " ", "a", "075A", "", 1)          'check USP,PC-LINK
        Else
            strlst = STDComm.RWcomm(" ", " ", "a", "0756", "", 1)          'check USP,PC-LINK
        End If

        ' Bit B0 of the first data field sets USB_flg: a value of 3 has B0 set, while 2 does not.
        wk = CLng(Val("&H" & STDComm.GetNData(strlst, 1)))
        If (wk And B0) = B0 Then
            USB_flg = True
        Else
            USB_flg = False
        End If
        ' DoEvents keeps the progress window repainting during the long read. Only ACK replies
        ' change setdata, so an item that fails keeps its previous value, such as one loaded from
        ' a settings file. wait2 counts the items and drives the progress bar, reaching 39 at the
        ' end, so WaitBar's Maximum has to allow that value.
        For WaitCount = Com_0001 To Com_00A1
            System.Windows.Forms.Application.DoEvents()
            STDComm.EventsCheck() = True
            If WaitCount = Com_00A2 Then
                WaitCount = WaitCount + 1
                wait2 = wait2 + 1
            End If
            Itemdata = Microsoft.VisualBasic.Right("0000" & Hex(CommandAdr(WaitCount)), 4)
            strlst = Sendcomm(addres, subaddres, "03", Itemdata, "", 3)
            Commstopflg = False
            Select Case Microsoft.VisualBasic.Left(strlst, 1)
                Case Chr(ACK)
                    Call ReadDataSet(strlst, WaitCount)
            End Select
            wait2 = wait2 + 1
            ReadDisp.WaitBar.Value = wait2
        Next WaitCount

        strlst = STDComm.RWcomm(" ", " ", "a", "0572", "", 1)          'check ONOFF STATUS
        ' MonKeyuse1 comes from this second status read. It and MonOPUSE are then copied into
        ' their _Old and _Old1 fields, so those copies equal the values just read.
        MonKeyuse1 = CShort(Val("&H" & STDComm.GetNData(strlst, 1)))

        'monitor Bit status
        MonOPUSE_Old = MonOPUSE     '- 監視用オプション１ (2004/01/20)
        MonOPUSE_Old1 = MonOPUSE    '- オプション１ (2004/01/20) 
        MonKeyuse1_Old = MonKeyuse1 '- 監視用オプション１ (2004/01/20) 
        MonKeyuse1_Old1 = MonKeyuse1 '- 監視用オプション１ (2004/01/20) 


    End Sub
    '********************************************************************
    'プロシージャー名　：　ReadDataSet
    '
    '機能　　　　　：　データセット
    '
    '引数　　　　　：　res:文字列，com:ｱﾄﾞﾚｽ番号
    '
    '返り値　　　　：　
    '
    '********************************************************************
    Public Sub ReadDataSet(ByVal res As String, ByVal com As Short)
        ' Parses the first data field of the reply res as hex into setdata(com), so a field of
        ' "01F4" stores 500. For the monitor indexes Com_0080 to Com_00A2, the same value is also
        ' copied into the matching Mon field, which is how MonCH1STATUS, MonOPUSE and the others
        ' stay current; any other index updates only setdata.
        setdata(com) = CShort(Val("&H" & STDComm.GetNData(res, 1)))
        Select Case com
            Case Com_0080
                MonCH1PV = setdata(com)
            Case Com_0081
                MonMV = setdata(com)
            Case Com_0082
                MonCH1STATUS = setdata(com)
            Case Com_0090
                MonCH2PV = setdata(com)
            Case Com_0091
                MonMV2 = setdata(com)
            Case Com_0092
                MonCH2STATUS = setdata(com)
            Case Com_00A0
                MonVERSION = setdata(com)
            Case Com_00A1
                MonOPUSE = setdata(com)
            Case Com_00A2
                MonSETTYPE = setdata(com)

        End Select
    End Sub
    '********************************************************************
    'プロシージャー名　：　MakeTextdata
    '               
    '起動条件　　　　：　
    '
    '機能　　　　　：　データの文字列化
    '
    '引数　　　　　：　n:ｱﾄﾞﾚｽ[in]
    '
    '返り値　　　　：　文字列
    '********************************************************************
    Public Function MakeTextdata(ByVal n As Integer) As String
        Dim wk2 As Integer

        ' The raw value comes from the matching Mon field for monitor items and from setdata for
        ' every other item. The second Select then scales it or turns it into a name. A
        ' combination with no matching Case, such as input group 4, leaves the result as Nothing.
        Select Case n
            Case Com_0080
                wk2 = MonCH1PV
            Case Com_0081
                wk2 = MonMV
            Case Com_0082
                wk2 = MonCH1STATUS
            Case Com_0090
                wk2 = MonCH2PV
            Case Com_0091
                wk2 = MonMV2
            Case Com_0092
                wk2 = MonCH2STATUS
            Case Com_00A0
                wk2 = MonVERSION
            Case Com_00A1
                wk2 = MonOPUSE
            Case Else
                wk2 = setdata(n)
        End Select
        ' Fixed scalings: Com_0000 and Com_001F are shown as whole numbers, Com_0015 and Com_0025
        ' with one decimal (123 shows 12.3), and Com_0001 to Com_0004 with two decimals (250 shows
        ' 2.50 and -5 shows -0.05).
        Select Case n
            Case Com_0000, Com_001F
                MakeTextdata = Format(wk2, "0")
            Case Com_0015, Com_0025
                MakeTextdata = Format(wk2 / 10, "0.0")
            Case Com_0001, Com_0002, Com_0003, Com_0004
                MakeTextdata = Format(wk2 / 100, "0.00")
                'LK
            Case Com_0016

                ' setdata(5) is Com_0010 and setdata(7) is Com_0012. For groups 0 and 1 this item
                ' always has one decimal. For groups 2 and 3, setdata(7) gives 0 to 4 decimals, so
                ' 1234 with setdata(7) = 2 shows 12.34.
                Select Case setdata(5)
                    Case 0, 1
                        MakeTextdata = Format(wk2 / 10, "0.0")
                    Case 2, 3
                        Select Case setdata(7)
                            Case 0      'mode0
                                MakeTextdata = Format(wk2, "0")
                            Case 1      'mode1
                                MakeTextdata = Format(wk2 / 10, "0.0")
                            Case 2      'mode2
                                MakeTextdata = Format(wk2 / 100, "0.00")
                            Case 3      'mode3
                                MakeTextdata = Format(wk2 / 1000, "0.000")
                            Case 4      'mode4
                                MakeTextdata = Format(wk2 / 10000, "0.0000")
                        End Select
                    Case 4
                        '----> not program
                End Select
            Case Com_0026                                   'LK2
                ' Channel-2 copy of the case above, using setdata(17) and setdata(19), which are
                ' Com_0020 and Com_0022.
                Select Case setdata(17)
                    Case 0, 1
                        MakeTextdata = Format(wk2 / 10, "0.0")
                    Case 2, 3
                        Select Case setdata(19)
                            Case 0      'mode0
                                MakeTextdata = Format(wk2, "0")
                            Case 1      'mode1
                                MakeTextdata = Format(wk2 / 10, "0.0")
                            Case 2      'mode2
                                MakeTextdata = Format(wk2 / 100, "0.00")
                            Case 3      'mode3
                                MakeTextdata = Format(wk2 / 1000, "0.000")
                            Case 4      'mode4
                                MakeTextdata = Format(wk2 / 10000, "0.0000")
                        End Select
                    Case 4
                        '----> not program
                End Select
            Case Com_0010, Com_0020
                ' Codes 0 to 3 map to resource texts, and any other value returns Nothing.
                Select Case wk2
                    Case 0
                        MakeTextdata = My.Resources.msg418
                    Case 1
                        MakeTextdata = My.Resources.msg419
                    Case 2
                        MakeTextdata = My.Resources.msg420
                    Case 3
                        MakeTextdata = My.Resources.msg421
                End Select
                'sr
            Case Com_0011
                ' The range text comes from resources named srenge followed by a number: the code
                ' in setdata(6) is offset by 0, 30, 36 or 43 for groups 0 to 3. Group 1 with code
                ' 2 therefore reads srenge32. These offsets have to match the numbering of those
                ' resources.
                Select Case setdata(5)
                    Case 0
                        With My.Resources.ResourceManager
                            MakeTextdata = .GetString("srenge" & CStr(CInt(setdata(6))))
                        End With
                    Case 1
                        With My.Resources.ResourceManager
                            MakeTextdata = .GetString("srenge" & CStr(setdata(6) + 30))
                        End With
                    Case 2
                        With My.Resources.ResourceManager
                            MakeTextdata = .GetString("srenge" & CStr(setdata(6) + 36))
                        End With
                    Case 3
                        With My.Resources.ResourceManager
                            MakeTextdata = .GetString("srenge" & CStr(setdata(6) + 43))
                        End With
                    Case 4
                        '----> not program
                End Select
                'sr2
            Case Com_0021
                ' Same lookup for channel 2, with setdata(17) as the group and setdata(18) as the
                ' code.
                Select Case setdata(17)
                    Case 0
                        With My.Resources.ResourceManager
                            MakeTextdata = .GetString("srenge" & CStr(CInt(setdata(18))))
                        End With
                    Case 1
                        With My.Resources.ResourceManager
                            MakeTextdata = .GetString("srenge" & CStr(setdata(18) + 30))
                        End With
                    Case 2
                        With My.Resources.ResourceManager
                            MakeTextdata = .GetString("srenge" & CStr(setdata(18) + 36))
                        End With
                    Case 3
                        With My.Resources.ResourceManager
                            MakeTextdata = .GetString("srenge" & CStr(setdata(18) + 43))
                        End With
                    Case 4
                        '----> not program
                End Select
                'RL,RL2
            Case Com_0012, Com_0022
                ' Decimal-position patterns for values 0 to 3, from no decimal places to three.
                Select Case wk2
                    Case 0
                        MakeTextdata = "XXXX"
                    Case 1
                        MakeTextdata = "XXX. X"
                    Case 2
                        MakeTextdata = "XX. XX"
                    Case 3
                        MakeTextdata = "X. XXX"
                End Select
            Case Com_0017, Com_0027
                ' Values 0 to 8 select resource texts, and anything else returns Nothing; the
                ' channel-1 and channel-2 items share this list.
                Select Case wk2
                    Case 0
                        MakeTextdata = My.Resources.msg422
                    Case 1
                        MakeTextdata = My.Resources.msg423
                    Case 2
                        MakeTextdata = My.Resources.msg424
                    Case 3
                        MakeTextdata = My.Resources.msg425
                    Case 4
                        MakeTextdata = My.Resources.msg426
                    Case 5
                        MakeTextdata = My.Resources.msg427
                    Case 6
                        MakeTextdata = My.Resources.msg428
                    Case 7
                        MakeTextdata = My.Resources.msg429
                    Case 8
                        MakeTextdata = My.Resources.msg430
                End Select
            Case Com_0018, Com_0028
                Select Case wk2
                    Case 0
                        MakeTextdata = My.Resources.msg431
                    Case 1
                        MakeTextdata = My.Resources.msg432
                End Select
            Case Com_0019, Com_0029
                Select Case wk2
                    Case 0
                        MakeTextdata = My.Resources.msg433
                    Case 1
                        MakeTextdata = My.Resources.msg434
                End Select
                'OT
            Case Com_0032
                Select Case wk2
                    Case 0
                        MakeTextdata = My.Resources.msg231
                    Case Else
                        MakeTextdata = My.Resources.msg232
                End Select
                'OP
            Case Com_0033
                ' Bit B2 of MonOPUSE decides which text set applies: with the bit clear, values 0
                ' to 4 are valid; with it set, values 0 to 3 are valid.
                If (MonOPUSE And B2) = 0 Then
                    Select Case wk2
                        Case 0
                            MakeTextdata = My.Resources.msg357
                        Case 1
                            MakeTextdata = My.Resources.msg358
                        Case 2
                            MakeTextdata = My.Resources.msg359
                        Case 3
                            MakeTextdata = My.Resources.msg360
                        Case 4
                            MakeTextdata = My.Resources.msg361
                    End Select
                Else
                    Select Case wk2
                        Case 0
                            MakeTextdata = My.Resources.msg362
                        Case 1
                            MakeTextdata = My.Resources.msg363
                        Case 2
                            MakeTextdata = My.Resources.msg364
                        Case 3
                            MakeTextdata = My.Resources.msg365
                    End Select
                End If
                'TM
            Case Com_0034
                Dim wk3, wk1 As Short
                Dim lstrL, lstrS As String
                ' The value is split by 60 into a quotient and a remainder, each shown with at
                ' least two digits: 125 shows 02:05, and 3600 shows 60:00.
                wk3 = wk2 \ 60
                Select Case wk3
                    Case 0
                        lstrL = "00"
                    Case 1, 2, 3, 4, 5, 6, 7, 8, 9
                        lstrL = "0" & Format(wk3, "")
                    Case Else
                        lstrL = Format(wk3, "")
                End Select
                wk1 = wk2 Mod 60
                Select Case wk1
                    Case 0
                        lstrS = "00"
                    Case 1, 2, 3, 4, 5, 6, 7, 8, 9
                        lstrS = "0" & Format(wk1, "")
                    Case Else
                        lstrS = Format(wk1, "")
                End Select
                MakeTextdata = lstrL & ":" & lstrS
                'PV
            Case Com_0031
                Select Case wk2
                    Case 0
                        MakeTextdata = My.Resources.msg302
                    Case 1
                        MakeTextdata = My.Resources.msg303
                    Case 2
                        MakeTextdata = My.Resources.msg304
                End Select
                'KEY
            Case Com_0030
                Select Case wk2
                    Case 0
                        MakeTextdata = My.Resources.msg249
                    Case 1
                        MakeTextdata = My.Resources.msg250
                End Select

                'ZN
            Case Com_001E
                Select Case wk2
                    Case 0
                        MakeTextdata = My.Resources.msg254
                    Case Else
                        MakeTextdata = My.Resources.msg255
                End Select
            Case Com_0080
                Select Case setdata(5)
                    ' Channel-1 monitor values use setdata(7) for their decimal places. Groups 0
                    ' and 1 handle only modes 0 and 1, and groups 2 and 3 handle modes up to 4.
                    Case 0, 1
                        Select Case setdata(7)
                            Case 0      'mode0
                                MakeTextdata = Format(wk2, "0")
                            Case 1      'mode1
                                MakeTextdata = Format(wk2 / 10, "0.0")
                        End Select
                    Case 2, 3
                        Select Case setdata(7)
                            Case 0      'mode0
                                MakeTextdata = Format(wk2, "0")
                            Case 1      'mode1
                                MakeTextdata = Format(wk2 / 10, "0.0")
                            Case 2      'mode2
                                MakeTextdata = Format(wk2 / 100, "0.00")
                            Case 3      'mode3
                                MakeTextdata = Format(wk2 / 1000, "0.000")
                            Case 4      'mode4
                                MakeTextdata = Format(wk2 / 10000, "0.0000")
                        End Select
                    Case 4
                        '----> not program
                End Select
            Case Com_0090
                Select Case setdata(17)
                    Case 0, 1
                        Select Case setdata(19)
                            Case 0      'mode0
                                MakeTextdata = Format(wk2, "0")
                            Case 1      'mode1
                                MakeTextdata = Format(wk2 / 10, "0.0")
                        End Select
                    Case 2, 3
                        Select Case setdata(19)
                            Case 0      'mode0
                                MakeTextdata = Format(wk2, "0")
                            Case 1      'mode1
                                MakeTextdata = Format(wk2 / 10, "0.0")
                            Case 2      'mode2
                                MakeTextdata = Format(wk2 / 100, "0.00")
                            Case 3      'mode3
                                MakeTextdata = Format(wk2 / 1000, "0.000")
                            Case 4      'mode4
                                MakeTextdata = Format(wk2 / 10000, "0.0000")
                        End Select
                    Case 4
                        '----> not program
                End Select

                'MV1,MV2
            Case Com_0081, Com_0091
                ' Output values carry two implied decimals but are shown with one, so 1234 becomes
                ' 12.34 and is displayed as 12.3.
                MakeTextdata = Format(wk2 / 100, "0.0")
            Case Else
                'Manual output sensor
                If n < Com_0020 Then
                    Select Case setdata(5)
                        Case 0
                            Select Case setdata(6)
                                Case 1, 2, 4, 5, 10, 16, 17, 19, 20, 25
                                    Select Case setdata(7)
                                        Case 0
                                            MakeTextdata = Format(wk2, "0")
                                        Case 1
                                            MakeTextdata = Format(wk2 / 10, "0.0")
                                    End Select
                                Case Else
                                    MakeTextdata = Format(wk2, "0")
                            End Select

                        Case 1
                            Select Case setdata(6)
                                Case 1, 4
                                    Select Case setdata(7)
                                        Case 0
                                            MakeTextdata = Format(wk2, "0")
                                        Case 1
                                            MakeTextdata = Format(wk2 / 10, "0.0")
                                    End Select
                                Case Else
                                    MakeTextdata = Format(wk2, "0")
                            End Select
                        Case 2, 3
                            ' Group 2 and 3 inputs also set Setdecmflg as a side effect of
                            ' producing the text.
                            Setdecmflg = True
                            Select Case setdata(7)
                                Case 0      'mode0
                                    MakeTextdata = Format(wk2, "0")
                                Case 1      'mode1
                                    MakeTextdata = Format(wk2 / 10, "0.0")
                                Case 2      'mode2
                                    MakeTextdata = Format(wk2 / 100, "0.00")
                                Case 3      'mode3
                                    MakeTextdata = Format(wk2 / 1000, "0.000")
                                Case 4      'mode4
                                    MakeTextdata = Format(wk2 / 10000, "0.0000")
                            End Select
                    End Select
                End If
                'Sub output sensor
                If n > Com_001F Then
                    Select Case setdata(17)
                        Case 0
                            Select Case setdata(18)
                                Case 1, 2, 4, 5, 10, 16, 17, 19, 20, 25
                                    Select Case setdata(19)
                                        Case 0
                                            MakeTextdata = Format(wk2, "0")
                                        Case 1
                                            MakeTextdata = Format(wk2 / 10, "0.0")
                                    End Select
                                Case Else
                                    MakeTextdata = Format(wk2, "0")
                            End Select

                        Case 1
                            Select Case setdata(18)
                                Case 1, 4
                                    Select Case setdata(19)
                                        Case 0
                                            MakeTextdata = Format(wk2, "0")
                                        Case 1
                                            MakeTextdata = Format(wk2 / 10, "0.0")
                                    End Select
                                Case Else
                                    MakeTextdata = Format(wk2, "0")
                            End Select
                        Case 2, 3
                            Setdecmflg = True
                            Select Case setdata(19)
                                Case 0      'mode0
                                    MakeTextdata = Format(wk2, "0")
                                Case 1      'mode1
                                    MakeTextdata = Format(wk2 / 10, "0.0")
                                Case 2      'mode2
                                    MakeTextdata = Format(wk2 / 100, "0.00")
                                Case 3      'mode3
                                    MakeTextdata = Format(wk2 / 1000, "0.000")
                                Case 4      'mode4
                                    MakeTextdata = Format(wk2 / 10000, "0.0000")
                            End Select
                    End Select
                End If
        End Select
    End Function
    '********************************************************************
    'プロシージャー名　：　Limitchk_sensor
    '
    '機能　　　　　：　センサーの種類によるリミットのチェック１
    '
    '引数　　　　　：　無
    '
    '返り値　　　　：　
    '
    '********************************************************************
    Public Sub Limitchk_sensor()
        ' Sets High_lim and Low_lim in raw units from the group in setdata(5), the sensor code in
        ' setdata(6) and, for some codes, the decimal mode in setdata(7). Low_lim is reset to 0
        ' first but High_lim is not, so a combination with no matching Case keeps the previous
        ' High_lim with a Low_lim of 0.
        Low_lim = 0            'haba-atai
        Select Case setdata(5)
            Case 0
                Select Case setdata(6)
                    Case 0      'mode0
                        High_lim = 1370
                        Low_lim = -200
                    Case 1      'mode1
                        ' With setdata(7) = 1 the raw value carries one decimal, so the limits are
                        ' ten times larger. Code 1 gives -200 to 200 in mode 0 and -2000 to 2000
                        ' in mode 1, and both are displayed as a span of -200 to 200 once scaled.
                        Select Case setdata(7)
                            Case 0      'mode0
                                High_lim = 200
                                Low_lim = -200
                            Case 1      'mode1
                                High_lim = 2000
                                Low_lim = -2000
                        End Select
                    Case 2      'mode2
                        Select Case setdata(7)
                            Case 0      'mode0
                                High_lim = 400
                                Low_lim = 0
                            Case 1      'mode1
                                High_lim = 4000
                                Low_lim = 0
                        End Select
                    Case 3      'mode3
                        High_lim = 1000
                        Low_lim = -200
                    Case 4      'mode4
                        Select Case setdata(7)
                            Case 0      'mode0
                                High_lim = 200
                                Low_lim = -200
                            Case 1      'mode1
                                High_lim = 2000
                                Low_lim = -2000
                        End Select
                    Case 5      'mode4
                        Select Case setdata(7)
                            Case 0      'mode0
                                High_lim = 400
                                Low_lim = 0
                            Case 1      'mode1
                                High_lim = 4000
                                Low_lim = 0
                        End Select
                    Case 6      'mode4
                        High_lim = 1760
                        Low_lim = -50
                    Case 7      'mode4
                        High_lim = 1760
                        Low_lim = -50
                    Case 8      'mode4
                        High_lim = 1820
                        Low_lim = 0
                    Case 9      'mode4
                        High_lim = 800
                        Low_lim = -200

                    Case 10      'mode1
                        Select Case setdata(7)
                            Case 0      'mode0
                                High_lim = 400
                                Low_lim = -200
                            Case 1      'mode1
                                High_lim = 4000
                                Low_lim = -2000
                        End Select
                    Case 11      'mode4
                        High_lim = 1300
                        Low_lim = -200
                    Case 12      'mode4
                        High_lim = 1390
                        Low_lim = 0
                    Case 13      'mode4
                        High_lim = 2315
                        Low_lim = 0
                    Case 14      'mode4
                        High_lim = 2315
                        Low_lim = 0
                    Case 15      'mode4
                        High_lim = 2498
                        Low_lim = -328
                    Case 16      'mode1
                        Select Case setdata(7)
                            Case 0      'mode0
                                High_lim = 392
                                Low_lim = -328
                            Case 1      'mode1
                                High_lim = 3920
                                Low_lim = -3280
                        End Select
                    Case 17      'mode1
                        Select Case setdata(7)
                            Case 0      'mode0
                                High_lim = 752
                                Low_lim = -32
                            Case 1      'mode1
                                High_lim = 7520
                                Low_lim = -320
                        End Select
                    Case 18      'mode4
                        High_lim = 1832
                        Low_lim = -328
                    Case 19      'mode1
                        Select Case setdata(7)
                            Case 0      'mode0
                                High_lim = 392
                                Low_lim = -328
                            Case 1      'mode1
                                High_lim = 3920
                                Low_lim = -3280
                        End Select
                    Case 20      'mode1
                        Select Case setdata(7)
                            Case 0      'mode0
                                High_lim = 752
                                Low_lim = -32
                            Case 1      'mode1
                                High_lim = 7520
                                Low_lim = -320
                        End Select
                    Case 21      'mode4
                        High_lim = 3200
                        Low_lim = -58
                    Case 22      'mode4
                        High_lim = 3200
                        Low_lim = -58
                    Case 23      'mode4
                        High_lim = 3308
                        Low_lim = 32
                    Case 24      'mode4
                        High_lim = 1472
                        Low_lim = -328
                    Case 25      'mode1
                        Select Case setdata(7)
                            Case 0      'mode0
                                High_lim = 752
                                Low_lim = -328
                            Case 1      'mode1
                                High_lim = 7520
                                Low_lim = -3280
                        End Select
                    Case 26      'mode4
                        High_lim = 2372
                        Low_lim = -328
                    Case 27      'mode4
                        High_lim = 2534
                        Low_lim = -32
                    Case 28      'mode4
                        High_lim = 4199
                        Low_lim = 32
                    Case 29      'mode4
                        High_lim = 4199
                        Low_lim = 32

                End Select
            Case 1
                ' Group 1 uses its own table of codes 0 to 5, where only codes 1 and 4 depend on
                ' the decimal mode.
                Select Case setdata(6)
                    Case 0      'mode0
                        High_lim = 850
                        Low_lim = -200
                    Case 1      'mode1
                        Select Case setdata(7)
                            Case 0      'mode0
                                High_lim = 100
                                Low_lim = -100
                            Case 1      'mode1
                                High_lim = 1000
                                Low_lim = -1000
                        End Select
                    Case 2      'mode2
                        High_lim = 500
                        Low_lim = -200
                    Case 3      'mode3
                        High_lim = 1562
                        Low_lim = -328
                    Case 4      'mode4
                        Select Case setdata(7)
                            Case 0      'mode0
                                High_lim = 212
                                Low_lim = -148
                            Case 1      'mode1
                                High_lim = 2120
                                Low_lim = -1480
                        End Select
                    Case 5      'mode0
                        High_lim = 932
                        Low_lim = -328
                End Select
            Case 2
                ' Groups 2 and 3 use the same -1999 to 9999 raw range for every listed code. The
                ' decimal mode changes only how init_setdata displays it, so 9999 with three
                ' decimals reads 9.999.
                Select Case setdata(6)
                    Case 0      'mode0
                        High_lim = 9999
                        Low_lim = -1999
                    Case 1      'mode1
                        High_lim = 9999
                        Low_lim = -1999
                    Case 2      'mode2
                        High_lim = 9999
                        Low_lim = -1999
                    Case 3      'mode3
                        High_lim = 9999
                        Low_lim = -1999
                    Case 4      'mode4
                        High_lim = 9999
                        Low_lim = -1999
                    Case 5      'mode0
                        High_lim = 9999
                        Low_lim = -1999
                    Case 6      'mode0
                        High_lim = 9999
                        Low_lim = -1999
                End Select
            Case 3
                Select Case setdata(6)
                    Case 0      'mode0
                        High_lim = 9999
                        Low_lim = -1999
                    Case 1      'mode1
                        High_lim = 9999
                        Low_lim = -1999
                    Case 2      'mode2
                        High_lim = 9999
                        Low_lim = -1999
                    Case 3      'mode3
                        High_lim = 9999
                        Low_lim = -1999
                    Case 4      'mode4
                        High_lim = 9999
                        Low_lim = -1999
                    Case 5      'mode0
                        High_lim = 9999
                        Low_lim = -1999
                    Case 6      'mode0
                        High_lim = 9999
                        Low_lim = -1999
                    Case 7      'mode4
                        High_lim = 9999
                        Low_lim = -1999
                    Case 8      'mode4
                        High_lim = 9999
                        Low_lim = -1999
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Same table as Limitchk_sensor, read from the channel-2 settings setdata(17), (18) and (19).
    ''' init_setdata uses this version for Com_0023 and Com_0024 unless bit B7 of MonOPUSE is set.
    ''' </summary>
    Public Sub Limitchk_sensor2()
        Low_lim = 0            'haba-atai
        Select Case setdata(17)
            Case 0
                Select Case setdata(18)
                    Case 0      'mode0
                        High_lim = 1370
                        Low_lim = -200
                    Case 1      'mode1
                        Select Case setdata(19)
                            Case 0      'mode0
                                High_lim = 200
                                Low_lim = -200
                            Case 1      'mode1
                                High_lim = 2000
                                Low_lim = -2000
                        End Select
                    Case 2      'mode2
                        Select Case setdata(19)
                            Case 0      'mode0
                                High_lim = 400
                                Low_lim = 0
                            Case 1      'mode1
                                High_lim = 4000
                                Low_lim = 0
                        End Select
                    Case 3      'mode3
                        High_lim = 1000
                        Low_lim = -200
                    Case 4      'mode4
                        Select Case setdata(19)
                            Case 0      'mode0
                                High_lim = 200
                                Low_lim = -200
                            Case 1      'mode1
                                High_lim = 2000
                                Low_lim = -2000
                        End Select
                    Case 5      'mode4
                        Select Case setdata(19)
                            Case 0      'mode0
                                High_lim = 400
                                Low_lim = 0
                            Case 1      'mode1
                                High_lim = 4000
                                Low_lim = 0
                        End Select
                    Case 6      'mode4
                        High_lim = 1760
                        Low_lim = -50
                    Case 7      'mode4
                        High_lim = 1760
                        Low_lim = -50
                    Case 8      'mode4
                        High_lim = 1820
                        Low_lim = 0
                    Case 9      'mode4
                        High_lim = 800
                        Low_lim = -200

                    Case 10      'mode1
                        Select Case setdata(19)
                            Case 0      'mode0
                                High_lim = 400
                                Low_lim = -200
                            Case 1      'mode1
                                High_lim = 4000
                                Low_lim = -2000
                        End Select
                    Case 11      'mode4
                        High_lim = 1300
                        Low_lim = -200
                    Case 12      'mode4
                        High_lim = 1390
                        Low_lim = 0
                    Case 13      'mode4
                        High_lim = 2315
                        Low_lim = 0
                    Case 14      'mode4
                        High_lim = 2315
                        Low_lim = 0
                    Case 15      'mode4
                        High_lim = 2498
                        Low_lim = -328
                    Case 16      'mode1
                        Select Case setdata(19)
                            Case 0      'mode0
                                High_lim = 392
                                Low_lim = -328
                            Case 1      'mode1
                                High_lim = 3920
                                Low_lim = -3280
                        End Select
                    Case 17      'mode1
                        Select Case setdata(19)
                            Case 0      'mode0
                                High_lim = 752
                                Low_lim = -32
                            Case 1      'mode1
                                High_lim = 7520
                                Low_lim = -320
                        End Select
                    Case 18      'mode4
                        High_lim = 1832
                        Low_lim = -328
                    Case 19      'mode1
                        Select Case setdata(19)
                            Case 0      'mode0
                                High_lim = 392
                                Low_lim = -328
                            Case 1      'mode1
                                High_lim = 3920
                                Low_lim = -3280
                        End Select
                    Case 20      'mode1
                        Select Case setdata(19)
                            Case 0      'mode0
                                High_lim = 752
                                Low_lim = -32
                            Case 1      'mode1
                                High_lim = 7520
                                Low_lim = -320
                        End Select
                    Case 21      'mode4
                        High_lim = 3200
                        Low_lim = -58
                    Case 22      'mode4
                        High_lim = 3200
                        Low_lim = -58
                    Case 23      'mode4
                        High_lim = 3308
                        Low_lim = 32
                    Case 24      'mode4
                        High_lim = 1472
                        Low_lim = -328
                    Case 25      'mode1
                        Select Case setdata(19)
                            Case 0      'mode0
                                High_lim = 752
                                Low_lim = -328
                            Case 1      'mode1
                                High_lim = 7520
                                Low_lim = -3280
                        End Select
                    Case 26      'mode4
                        High_lim = 2372
                        Low_lim = -328
                    Case 27      'mode4
                        High_lim = 2534
                        Low_lim = -32
                    Case 28      'mode4
                        High_lim = 4199
                        Low_lim = 32
                    Case 29      'mode4
                        High_lim = 4199
                        Low_lim = 32

                End Select
            Case 1
                Select Case setdata(18)
                    Case 0      'mode0
                        High_lim = 850
                        Low_lim = -200
                    Case 1      'mode1
                        Select Case setdata(19)
                            Case 0      'mode0
                                High_lim = 100
                                Low_lim = -100
                            Case 1      'mode1
                                High_lim = 1000
                                Low_lim = -1000
                        End Select
                    Case 2      'mode2
                        High_lim = 500
                        Low_lim = -200
                    Case 3      'mode3
                        High_lim = 1562
                        Low_lim = -328
                    Case 4      'mode4
                        Select Case setdata(19)
                            Case 0      'mode0
                                High_lim = 212
                                Low_lim = -148
                            Case 1      'mode1
                                High_lim = 2120
                                Low_lim = -1480
                        End Select
                    Case 5      'mode0
                        High_lim = 932
                        Low_lim = -328
                End Select
            Case 2
                Select Case setdata(18)
                    Case 0      'mode0
                        High_lim = 9999
                        Low_lim = -1999
                    Case 1      'mode1
                        High_lim = 9999
                        Low_lim = -1999
                    Case 2      'mode2
                        High_lim = 9999
                        Low_lim = -1999
                    Case 3      'mode3
                        High_lim = 9999
                        Low_lim = -1999
                    Case 4      'mode4
                        High_lim = 9999
                        Low_lim = -1999
                    Case 5      'mode0
                        High_lim = 9999
                        Low_lim = -1999
                    Case 6      'mode0
                        High_lim = 9999
                        Low_lim = -1999
                End Select
            Case 3
                Select Case setdata(18)
                    Case 0      'mode0
                        High_lim = 9999
                        Low_lim = -1999
                    Case 1      'mode1
                        High_lim = 9999
                        Low_lim = -1999
                    Case 2      'mode2
                        High_lim = 9999
                        Low_lim = -1999
                    Case 3      'mode3
                        High_lim = 9999
                        Low_lim = -1999
                    Case 4      'mode4
                        High_lim = 9999
                        Low_lim = -1999
                    Case 5      'mode0
                        High_lim = 9999
                        Low_lim = -1999
                    Case 6      'mode0
                        High_lim = 9999
                        Low_lim = -1999
                    Case 7      'mode4
                        High_lim = 9999
                        Low_lim = -1999
                    Case 8      'mode4
                        High_lim = 9999
                        Low_lim = -1999
                End Select
        End Select

    End Sub
    '********************************************************************
    'プロシージャー名　：　init_setdata
    '
    '機能　　　　　：　データの設定
    '
    '引数　　　　　：　表示アイテム名
    '
    '返り値　　　　：　
    '
    '********************************************************************
    Public Sub init_setdata(ByVal Para As String)
        ' Prepares item SetNo for editing, so SetNo must be set before the call: it decides
        ' whether the values carry a decimal, sets High_lim and Low_lim, and writes the caption
        ' Para and the allowed range into the setting windows. Both SettingDisp and SettingDisp2
        ' labels, and both DecimalPoint and DecimalPoint2, are written on every call, whichever
        ' item is being edited.
        Setdecmflg = False
        Setdecmflg2 = False
        '****************************************************************************
        'sesno
        '****************************************************************************
        Select Case SetNo
            ' input sensor
            Case Com_0013, Com_0014       'Input sensor
                ' Uses the same sensor-code lists as MakeTextdata: the listed codes in group 0,
                ' codes 1 and 4 in group 1, and every code in groups 2 and 3 allow a decimal.
                Select Case setdata(5)
                    Case 0
                        Select Case setdata(6)
                            Case 1, 2, 4, 5, 10, 16, 17, 19, 20, 25
                                Setdecmflg = True
                            Case Else
                                Setdecmflg = False
                        End Select
                    Case 1
                        Select Case setdata(6)
                            Case 1, 4
                                Setdecmflg = True
                            Case Else
                                Setdecmflg = False
                        End Select
                    Case 2, 3
                        Setdecmflg = True
                End Select
        End Select
        Select Case SetNo
            Case Com_0023, Com_0024       'output sensor
                Select Case setdata(17)
                    Case 0
                        Select Case setdata(18)
                            Case 1, 2, 4, 5, 10, 16, 17, 19, 20, 25
                                Setdecmflg2 = True
                            Case Else
                                Setdecmflg2 = False
                        End Select
                    Case 1
                        Select Case setdata(18)
                            Case 1, 4
                                Setdecmflg2 = True
                            Case Else
                                Setdecmflg2 = False
                        End Select
                    Case 2, 3
                        Setdecmflg2 = True
                End Select
        End Select

        ' Limits for each item. Items not listed here, such as Com_0010, keep whatever High_lim
        ' and Low_lim held from earlier calls.
        Select Case SetNo
            Case Com_0001, Com_0002
                High_lim = 500
                Low_lim = -500
                Setdecmflg = True
            Case Com_0003, Com_0004
                High_lim = 500
                Low_lim = -500
                Setdecmflg2 = True

            Case Com_0014
                ' The two bounds of an input range limit each other. Editing Com_0014 takes the
                ' sensor maximum as High_lim and the current Com_0013 value as Low_lim; editing
                ' Com_0013 takes the sensor minimum as Low_lim and the current Com_0014 value as
                ' High_lim. With sensor limits of -2000 to 2000 and Com_0013 at 0, Com_0014 may
                ' range from 0 to 2000.
                Nowsetdata = setdata(SetNo)
                Call Limitchk_sensor()
                Low_lim = setdata(Com_0013)               'Input sensor

            Case Com_0013
                Nowsetdata = setdata(SetNo)
                Call Limitchk_sensor()
                High_lim = setdata(Com_0014)               'Input sensor

            Case Com_0024
                ' For the second channel, bit B7 of MonOPUSE selects the channel-1 sensor table,
                ' and otherwise the channel-2 table is used; MonOPUSE = &H80 has B7 set. The
                ' paired bound is then taken from Com_0023 or Com_0024, as for channel 1.
                Nowsetdata = setdata(SetNo)
                If (MonOPUSE And B7) = B7 Then
                    Call Limitchk_sensor()
                Else
                    Call Limitchk_sensor2()
                End If
                Low_lim = setdata(Com_0023)

            Case Com_0023
                Nowsetdata = setdata(SetNo)
                If (MonOPUSE And B7) = B7 Then
                    Call Limitchk_sensor()
                Else
                    Call Limitchk_sensor2()
                End If
                High_lim = setdata(Com_0024)

            Case Com_0015
                Nowsetdata = setdata(SetNo)
                Setdecmflg = True
                High_lim = 100
                Low_lim = 0

            Case Com_0025
                Nowsetdata = setdata(SetNo)
                Setdecmflg2 = True
                High_lim = 100
                Low_lim = 0
                '****************************************************************************
                'LK
                '****************************************************************************
            Case Com_0016      'Lk
                Nowsetdata = setdata(SetNo)
                Setdecmflg = True
                High_lim = 1000
                Low_lim = -1000
                '****************************************************************************
                'LK2
                '****************************************************************************
            Case Com_0026      'Lk2
                Nowsetdata = setdata(SetNo)
                Setdecmflg2 = True
                High_lim = 1000
                Low_lim = -1000

            Case Com_001F
                ' Com_001F allows 0 to 1000 raw, which ManualSetting shows as 0.0 to 100.0.
                Setdecmflg = True
                Nowsetdata = setdata(SetNo)
                Low_lim = 0
                High_lim = 1000

            Case Com_0034
                ' Com_0034 allows 0 to 3600 raw, which MakeTextdata shows as 00:00 to 60:00.
                Nowsetdata = setdata(SetNo)
                High_lim = 3600
                Low_lim = 0
        End Select
        '****************************************************************************
        'set message and scale
        '****************************************************************************
        If SetNo <> Com_001F Then       '(manual setting)
            ' Com_001F shows its current value as text in ManualSetting, and every other item
            ' shows Para in SettingDisp.
            SettingDisp.Label2.Text = Para
        Else
            ManualSetting.Label2.Text = MakeTextdata(Com_001F)
        End If

        Select Case SetNo
            Case Com_0013, Com_0014       'Input sensor
                ' Input range bounds are shown with setdata(7) decimals. With Low_lim -2000,
                ' High_lim 2000 and setdata(7) = 1, the label reads -200.0 to 200.0 and
                ' DecimalPoint is 1. Modes above 3 fall through to four decimals.
                Select Case setdata(7)
                    Case 0
                        SettingDisp.Label4.Text = Format(Low_lim, "0") & " to " & Format(High_lim, "0")
                        DecimalPoint = 0
                    Case 1
                        SettingDisp.Label4.Text = Format(Low_lim / 10, "0.0") & " to " & Format(High_lim / 10, "0.0")
                        DecimalPoint = 1
                    Case 2
                        SettingDisp.Label4.Text = Format(Low_lim / 100, "0.00") & " to " & Format(High_lim / 100, "0.00")
                        DecimalPoint = 2
                    Case 3
                        SettingDisp.Label4.Text = Format(Low_lim / 1000, "0.000") & " to " & Format(High_lim / 1000, "0.000")
                        DecimalPoint = 3
                    Case Else
                        SettingDisp.Label4.Text = Format(Low_lim / 10000, "0.0000") & " to " & Format(High_lim / 10000, "0.0000")
                        DecimalPoint = 4
                End Select
            Case Com_0016     'Lk
                ' Com_0016's range is -1000 to 1000 raw. Groups 0 and 1 always show it as -100.0
                ' to 100.0, and groups 2 and 3 follow setdata(7), so mode 3 gives -1.000 to 1.000.
                Select Case setdata(5)
                    Case 0, 1
                        SettingDisp.Label4.Text = Format(Low_lim / 10, "0.0") & " to " & Format(High_lim / 10, "0.0")
                        DecimalPoint = 1
                    Case 2, 3
                        Select Case setdata(7)
                            Case 0      'mode0
                                SettingDisp.Label4.Text = Format(Low_lim, "0") & " to " & Format(High_lim, "0")
                                DecimalPoint = 0
                            Case 1      'mode1
                                SettingDisp.Label4.Text = Format(Low_lim / 10, "0.0") & " to " & Format(High_lim / 10, "0.0")
                                DecimalPoint = 1
                            Case 2      'mode2
                                SettingDisp.Label4.Text = Format(Low_lim / 100, "0.00") & " to " & Format(High_lim / 100, "0.00")
                                DecimalPoint = 2
                            Case 3      'mode3
                                SettingDisp.Label4.Text = Format(Low_lim / 1000, "0.000") & " to " & Format(High_lim / 1000, "0.000")
                                DecimalPoint = 3
                            Case Else
                                SettingDisp.Label4.Text = Format(Low_lim / 10000, "0.0000") & " to " & Format(High_lim / 10000, "0.0000")
                                DecimalPoint = 4
                        End Select
                End Select
            Case Else
                ' Every other item uses one decimal when Setdecmflg is set and none otherwise;
                ' Com_001F writes its range to ManualSetting instead of SettingDisp.
                If Setdecmflg = True Then
                    If (SetNo = Com_001F) Then       'Range adjust of manual control setting
                        ManualSetting.Label4.Text = Format(Low_lim / 10, "0.0") & " to " & Format(High_lim / 10, "0.0")
                        DecimalPoint = 1
                    Else
                        SettingDisp.Label4.Text = Format(Low_lim / 10, "0.0") & " to " & Format(High_lim / 10, "0.0")
                        DecimalPoint = 1
                    End If
                Else
                    SettingDisp.Label4.Text = Format(Low_lim, "0") & " to " & Format(High_lim, "0")
                    DecimalPoint = 0
                End If
        End Select

        ' Com_0001 and Com_0002 override the result above with two decimals, so their raw range of
        ' -500 to 500 reads -5.00 to 5.00.
        If SetNo = Com_0001 Or SetNo = Com_0002 Then
            SettingDisp.Label4.Text = Format(Low_lim / 100, "0.00") & " to " & Format(High_lim / 100, "0.00")
            DecimalPoint = 2
        End If
        ' The same steps repeat for the second setting window, using Setdecmflg2, setdata(17),
        ' setdata(19) and DecimalPoint2.
        SettingDisp2.Label2.Text = Para
        Select Case SetNo
            Case Com_0023, Com_0024       'Input sensor
                Select Case setdata(19)
                    Case 0
                        SettingDisp2.Label4.Text = Format(Low_lim, "0") & " to " & Format(High_lim, "0")
                        DecimalPoint2 = 0
                    Case 1
                        SettingDisp2.Label4.Text = Format(Low_lim / 10, "0.0") & " to " & Format(High_lim / 10, "0.0")
                        DecimalPoint2 = 1
                    Case 2
                        SettingDisp2.Label4.Text = Format(Low_lim / 100, "0.00") & " to " & Format(High_lim / 100, "0.00")
                        DecimalPoint2 = 2
                    Case 3
                        SettingDisp2.Label4.Text = Format(Low_lim / 1000, "0.000") & " to " & Format(High_lim / 1000, "0.000")
                        DecimalPoint2 = 3
                    Case Else
                        SettingDisp2.Label4.Text = Format(Low_lim / 10000, "0.0000") & " to " & Format(High_lim / 10000, "0.0000")
                        DecimalPoint2 = 4
                End Select
            Case Com_0026     'Lk
                Select Case setdata(17)
                    Case 0, 1
                        SettingDisp2.Label4.Text = Format(Low_lim / 10, "0.0") & " to " & Format(High_lim / 10, "0.0")
                        DecimalPoint2 = 1
                    Case 2, 3
                        Select Case setdata(19)
                            Case 0      'mode0
                                SettingDisp2.Label4.Text = Format(Low_lim, "0") & " to " & Format(High_lim, "0")
                                DecimalPoint2 = 0
                            Case 1      'mode1
                                SettingDisp2.Label4.Text = Format(Low_lim / 10, "0.0") & " to " & Format(High_lim / 10, "0.0")
                                DecimalPoint2 = 1
                            Case 2      'mode2
                                SettingDisp2.Label4.Text = Format(Low_lim / 100, "0.00") & " to " & Format(High_lim / 100, "0.00")
                                DecimalPoint2 = 2
                            Case 3      'mode3
                                SettingDisp2.Label4.Text = Format(Low_lim / 1000, "0.000") & " to " & Format(High_lim / 1000, "0.000")
                                DecimalPoint2 = 3
                            Case Else
                                SettingDisp2.Label4.Text = Format(Low_lim / 10000, "0.0000") & " to " & Format(High_lim / 10000, "0.0000")
                                DecimalPoint2 = 4
                        End Select
                End Select
            Case Else
                If Setdecmflg2 = True Then
                    SettingDisp2.Label4.Text = Format(Low_lim / 10, "0.0") & " to " & Format(High_lim / 10, "0.0")
                    DecimalPoint2 = 1
                Else
                    SettingDisp2.Label4.Text = Format(Low_lim, "0") & " to " & Format(High_lim, "0")
                    DecimalPoint2 = 0
                End If
        End Select
        ' Com_0003 and Com_0004 are shown with two decimals in the second window, so their range
        ' reads -5.00 to 5.00.
        If SetNo = Com_0003 Or SetNo = Com_0004 Then
            SettingDisp2.Label4.Text = Format(Low_lim / 100, "0.00") & " to " & Format(High_lim / 100, "0.00")
            DecimalPoint2 = 2
        End If
    End Sub
    '********************************************************************
    'プロシージャー名　：　SetPara
    '                   
    '機能　　　　　：　データの設定
    '
    '引数　　　　　：　無
    '
    '返り値　　　　：　
    '********************************************************************
    Public Sub SetPara()
        Dim strlst As String
        Dim monsub As Integer
        Dim strSetData As String
        '****************************************************************************
        If SetNo = Com_0010 Or SetNo = Com_0020 Or SetNo = Com_0011 Or SetNo = Com_0021 Then
            ' Writes setdata(SetNo) with command 06 and reads it back with 03. Writes of Com_0010,
            ' Com_0020, Com_0011 and Com_0021 use a 2500 timeout, which the completed paths set
            ' back to T_out.
            STDComm.TimeOut() = 2500
        Else
            STDComm.TimeOut() = T_out
        End If

        Itemdata = Microsoft.VisualBasic.Right("0000" & Hex(CommandAdr(SetNo)), 4)
        ' Address and value are both sent as 4-digit hex: a value of 500 goes out as 01F4. Because
        ' Hex of a Short gives its 16-bit pattern, -500 goes out as FE0C.
        strSetData = Microsoft.VisualBasic.Right("0000" & Hex(setdata(SetNo)), 4)
        ' With bit B7 of MonOPUSE set, a channel-1 edit of Com_0010, Com_0011 or Com_0012 is
        ' written twice: first to its own address, then with the same strSetData to the address of
        ' Com_0020, Com_0021 or Com_0022. SetNo is switched for the second pass and set back to
        ' the channel-1 index at the end. The three branches differ only in these indexes.
        If SetNo = Com_0010 And ((MonOPUSE And B7) = B7) Then
            For monsub = 0 To 1
                If monsub <> 0 Then
                    SetNo = Com_0020
                    Itemdata = Microsoft.VisualBasic.Right("0000" & Hex(CommandAdr(SetNo)), 4)
                End If
                strlst = Sendcomm(addres, subaddres, "06", Itemdata, strSetData, 3)
                Commstopflg = False
                Select Case Microsoft.VisualBasic.Left(strlst, 1)
                    Case Chr(ACK)
                        MainDisp.StatusLabel1.Text = "OK"
                        datachengeflg = True
                    Case Chr(NAK)
                        MainDisp.StatusLabel2.Text = ""
                        MainDisp.StatusLabel2.BackColor = System.Drawing.Color.White
                        MainDisp.StatusLabel1.Text = "NG"
                        ' A NAK whose third character is 5 counts as a refused setting: a notice
                        ' is shown unless GroupBox2flg is set, setdata(SetNo) is restored from
                        ' setdata2, and the routine returns at once without the read-back or any
                        ' remaining pass. A NAK with any other code only shows NG and goes on to
                        ' the read-back.
                        If Microsoft.VisualBasic.Mid(strlst, 3, 1) = "5" Then

                            If GroupBox2flg = False Then
                                MainDisp.Label5.Text = My.Resources.msg077
                                MainDisp.GroupBox2.Visible = True
                                MainDisp.Timer1.Enabled = True
                            End If
                            setdata(SetNo) = setdata2(SetNo)
                            datachengeflg = True
                            Beep()
                            Exit Sub
                        End If
                    Case ""
                        ' An empty or unexpected reply also restores the previous value from
                        ' setdata2. An empty reply additionally sets Commstopflg, so the read-back
                        ' reopens the port first.
                        MainDisp.StatusLabel1.Text = "NG"
                        MainDisp.StatusLabel2.BackColor = System.Drawing.Color.Red
                        MainDisp.StatusLabel2.Text = (My.Resources.msg008)
                        Commstopflg = True
                        setdata(SetNo) = setdata2(SetNo)
                    Case Else
                        MainDisp.StatusLabel2.Text = ""
                        MainDisp.StatusLabel2.BackColor = System.Drawing.Color.White
                        MainDisp.StatusLabel1.Text = "NG"
                        setdata(SetNo) = setdata2(SetNo)
                End Select

                '----read data
                strlst = Sendcomm(addres, subaddres, "03", Itemdata, "", 3)
                ' The read-back stores the device's value through ReadDataSet, so after an ACK
                ' setdata holds what the device reports rather than what was sent.
                Commstopflg = False
                Select Case Microsoft.VisualBasic.Left(strlst, 1)
                    Case Chr(ACK)
                        MainDisp.StatusLabel2.Text = ""
                        MainDisp.StatusLabel2.BackColor = System.Drawing.Color.White
                        MainDisp.StatusLabel1.Text = "OK"
                        Call ReadDataSet(strlst, SetNo)
                    Case Chr(NAK)
                        MainDisp.StatusLabel2.Text = ""
                        MainDisp.StatusLabel2.BackColor = System.Drawing.Color.White
                        MainDisp.StatusLabel1.Text = "NG"
                    Case ""
                        MainDisp.StatusLabel1.Text = "NG"
                        MainDisp.StatusLabel2.BackColor = System.Drawing.Color.Red
                        MainDisp.StatusLabel2.Text = (My.Resources.msg008)
                        Commstopflg = True
                    Case Else
                        MainDisp.StatusLabel2.Text = ""
                        MainDisp.StatusLabel2.BackColor = System.Drawing.Color.White
                        MainDisp.StatusLabel1.Text = "NG"
                End Select
                ' When setdata(15), the Com_001E item, is 1, MainDisp.ReadPara runs with ReadNo 4,
                ' and setdata(16), the Com_001F item, is then set from MonMV.
                If setdata(15) = 1 Then
                    ReadNo = 4              'Master read
                    MainDisp.ReadPara()
                    setdata(16) = MonMV
                End If

            Next
            If SetNo = Com_0010 Or SetNo = Com_0020 Then
                STDComm.TimeOut() = T_out 'initial time set
            End If

            SetNo = Com_0010
        ElseIf SetNo = Com_0011 And ((MonOPUSE And B7) = B7) Then

            For monsub = 0 To 1
                If monsub <> 0 Then
                    SetNo = Com_0021
                    Itemdata = Microsoft.VisualBasic.Right("0000" & Hex(CommandAdr(SetNo)), 4)
                End If
                strlst = Sendcomm(addres, subaddres, "06", Itemdata, strSetData, 3)
                Commstopflg = False
                Select Case Microsoft.VisualBasic.Left(strlst, 1)
                    Case Chr(ACK)
                        MainDisp.StatusLabel1.Text = "OK"
                        datachengeflg = True
                    Case Chr(NAK)
                        MainDisp.StatusLabel2.Text = ""
                        MainDisp.StatusLabel2.BackColor = System.Drawing.Color.White
                        MainDisp.StatusLabel1.Text = "NG"
                        If Microsoft.VisualBasic.Mid(strlst, 3, 1) = "5" Then
                            If GroupBox2flg = False Then
                                MainDisp.Label5.Text = My.Resources.msg077
                                MainDisp.GroupBox2.Visible = True
                                MainDisp.Timer1.Enabled = True
                            End If
                            setdata(SetNo) = setdata2(SetNo)
                            datachengeflg = True
                            Beep()
                            Exit Sub
                        End If
                    Case ""
                        MainDisp.StatusLabel1.Text = "NG"
                        MainDisp.StatusLabel2.BackColor = System.Drawing.Color.Red
                        MainDisp.StatusLabel2.Text = (My.Resources.msg008)
                        Commstopflg = True
                        setdata(SetNo) = setdata2(SetNo)
                    Case Else
                        MainDisp.StatusLabel2.Text = ""
                        MainDisp.StatusLabel2.BackColor = System.Drawing.Color.White
                        MainDisp.StatusLabel1.Text = "NG"
                        setdata(SetNo) = setdata2(SetNo)
                End Select

                '----read data
                strlst = Sendcomm(addres, subaddres, "03", Itemdata, "", 3)
                Commstopflg = False
                Select Case Microsoft.VisualBasic.Left(strlst, 1)
                    Case Chr(ACK)
                        MainDisp.StatusLabel2.Text = ""
                        MainDisp.StatusLabel2.BackColor = System.Drawing.Color.White
                        MainDisp.StatusLabel1.Text = "OK"
                        Call ReadDataSet(strlst, SetNo)
                    Case Chr(NAK)
                        MainDisp.StatusLabel2.Text = ""
                        MainDisp.StatusLabel2.BackColor = System.Drawing.Color.White
                        MainDisp.StatusLabel1.Text = "NG"
                    Case ""
                        MainDisp.StatusLabel1.Text = "NG"
                        MainDisp.StatusLabel2.BackColor = System.Drawing.Color.Red
                        MainDisp.StatusLabel2.Text = (My.Resources.msg008)
                        Commstopflg = True
                    Case Else
                        MainDisp.StatusLabel2.Text = ""
                        MainDisp.StatusLabel2.BackColor = System.Drawing.Color.White
                        MainDisp.StatusLabel1.Text = "NG"
                End Select
                If setdata(15) = 1 Then
                    ReadNo = 4              'Master read
                    MainDisp.ReadPara()
                    setdata(16) = MonMV
                End If

            Next monsub

            If SetNo = Com_0011 Or SetNo = Com_0021 Then
                STDComm.TimeOut() = T_out 'initial time set
            End If

            SetNo = Com_0011
        ElseIf SetNo = Com_0012 And ((MonOPUSE And B7) = B7) Then
            For monsub = 0 To 1
                If monsub <> 0 Then
                    SetNo = Com_0022
                    Itemdata = Microsoft.VisualBasic.Right("0000" & Hex(CommandAdr(SetNo)), 4)
                End If
                strlst = Sendcomm(addres, subaddres, "06", Itemdata, strSetData, 3)
                Commstopflg = False
                Select Case Microsoft.VisualBasic.Left(strlst, 1)
                    Case Chr(ACK)
                        MainDisp.StatusLabel1.Text = "OK"
                        datachengeflg = True
                    Case Chr(NAK)
                        MainDisp.StatusLabel2.Text = ""
                        MainDisp.StatusLabel2.BackColor = System.Drawing.Color.White
                        MainDisp.StatusLabel1.Text = "NG"
                        If Microsoft.VisualBasic.Mid(strlst, 3, 1) = "5" Then
                            If GroupBox2flg = False Then
                                MainDisp.Label5.Text = My.Resources.msg077
                                MainDisp.GroupBox2.Visible = True
                                MainDisp.Timer1.Enabled = True
                            End If
                            setdata(SetNo) = setdata2(SetNo)
                            datachengeflg = True
                            Beep()
                            Exit Sub
                        End If
                    Case ""
                        MainDisp.StatusLabel1.Text = "NG"
                        MainDisp.StatusLabel2.BackColor = System.Drawing.Color.Red
                        MainDisp.StatusLabel2.Text = (My.Resources.msg008)
                        Commstopflg = True
                        setdata(SetNo) = setdata2(SetNo)
                    Case Else
                        MainDisp.StatusLabel2.Text = ""
                        MainDisp.StatusLabel2.BackColor = System.Drawing.Color.White
                        MainDisp.StatusLabel1.Text = "NG"
                        setdata(SetNo) = setdata2(SetNo)
                End Select

                '----read data
                strlst = Sendcomm(addres, subaddres, "03", Itemdata, "", 3)
                Commstopflg = False
                Select Case Microsoft.VisualBasic.Left(strlst, 1)
                    Case Chr(ACK)
                        MainDisp.StatusLabel2.Text = ""
                        MainDisp.StatusLabel2.BackColor = System.Drawing.Color.White
                        MainDisp.StatusLabel1.Text = "OK"
                        Call ReadDataSet(strlst, SetNo)
                    Case Chr(NAK)
                        MainDisp.StatusLabel2.Text = ""
                        MainDisp.StatusLabel2.BackColor = System.Drawing.Color.White
                        MainDisp.StatusLabel1.Text = "NG"
                    Case ""
                        MainDisp.StatusLabel1.Text = "NG"
                        MainDisp.StatusLabel2.BackColor = System.Drawing.Color.Red
                        MainDisp.StatusLabel2.Text = (My.Resources.msg008)
                        Commstopflg = True
                    Case Else
                        MainDisp.StatusLabel2.Text = ""
                        MainDisp.StatusLabel2.BackColor = System.Drawing.Color.White
                        MainDisp.StatusLabel1.Text = "NG"
                End Select
                If setdata(15) = 1 Then
                    ReadNo = 4              'Master read
                    MainDisp.ReadPara()
                    setdata(16) = MonMV
                End If
            Next monsub

            SetNo = Com_0012
        Else
            '----other data.
            strlst = Sendcomm(addres, subaddres, "06", Itemdata, strSetData, 3)
            ' Single write for every other item, and for Com_0010 to Com_0012 when bit B7 of
            ' MonOPUSE is clear, with the same refusal, restore and read-back handling as the
            ' paired writes above.
            Commstopflg = False
            Select Case Microsoft.VisualBasic.Left(strlst, 1)
                Case Chr(ACK)
                    MainDisp.StatusLabel1.Text = "OK"
                    datachengeflg = True
                Case Chr(NAK)
                    MainDisp.StatusLabel2.Text = ""
                    MainDisp.StatusLabel2.BackColor = System.Drawing.Color.White
                    MainDisp.StatusLabel1.Text = "NG"
                    If Microsoft.VisualBasic.Mid(strlst, 3, 1) = "5" Then

                        If GroupBox2flg = False Then
                            MainDisp.Label5.Text = My.Resources.msg077
                            MainDisp.GroupBox2.Visible = True
                            MainDisp.Timer1.Enabled = True
                        End If
                        setdata(SetNo) = setdata2(SetNo)
                        datachengeflg = True
                        Beep()
                        Exit Sub
                    End If
                Case ""
                    MainDisp.StatusLabel1.Text = "NG"
                    MainDisp.StatusLabel2.BackColor = System.Drawing.Color.Red
                    MainDisp.StatusLabel2.Text = (My.Resources.msg008)
                    Commstopflg = True
                    setdata(SetNo) = setdata2(SetNo)
                Case Else
                    MainDisp.StatusLabel2.Text = ""
                    MainDisp.StatusLabel2.BackColor = System.Drawing.Color.White
                    MainDisp.StatusLabel1.Text = "NG"
                    setdata(SetNo) = setdata2(SetNo)
            End Select

            '----read data
            strlst = Sendcomm(addres, subaddres, "03", Itemdata, "", 3)
            Commstopflg = False
            Select Case Microsoft.VisualBasic.Left(strlst, 1)
                Case Chr(ACK)
                    MainDisp.StatusLabel2.Text = ""
                    MainDisp.StatusLabel2.BackColor = System.Drawing.Color.White
                    MainDisp.StatusLabel1.Text = "OK"
                    Call ReadDataSet(strlst, SetNo)
                Case Chr(NAK)
                    MainDisp.StatusLabel2.Text = ""
                    MainDisp.StatusLabel2.BackColor = System.Drawing.Color.White
                    MainDisp.StatusLabel1.Text = "NG"
                Case ""
                    MainDisp.StatusLabel1.Text = "NG"
                    MainDisp.StatusLabel2.BackColor = System.Drawing.Color.Red
                    MainDisp.StatusLabel2.Text = (My.Resources.msg008)
                    Commstopflg = True
                Case Else
                    MainDisp.StatusLabel2.Text = ""
                    MainDisp.StatusLabel2.BackColor = System.Drawing.Color.White
                    MainDisp.StatusLabel1.Text = "NG"
            End Select


            If setdata(15) = 1 Then
                ReadNo = 4              'Master read
                MainDisp.ReadPara()
                setdata(16) = MonMV
            End If
            ' Sets the normal timeout back after the longer one chosen at the top for these four
            ' items.
            If SetNo = Com_0010 Or SetNo = Com_0020 Or SetNo = Com_0011 Or SetNo = Com_0021 Then
                STDComm.TimeOut() = T_out 'initial time set
            End If
        End If
    End Sub
    '********************************************************************
    'プロシージャー名　：　AllsetPara
    '                   
    '機能　　　　　：　データの設定
    '
    '引数　　　　　：　
    '返り値　　　　：　
    '********************************************************************
    Public Sub AllsetPara()

        Dim strlst As String
        Dim cmpd As String
        Dim nextname As String = Nothing
        Dim wk As Short
        Dim barno As Short
        ' Writes 29 items, each followed by a read-back, in this order: Com_0001 to Com_0004,
        ' Com_0010 to Com_0012, Com_0014, Com_0013, Com_0016, Com_0015, Com_0017 to Com_0019,
        ' Com_0032, Com_0033, Com_0034, Com_0031, Com_0030, Com_0020, Com_0021, Com_0022,
        ' Com_0024, Com_0023, Com_0025, Com_0027 to Com_0029, and Com_0026. Com_0000, Com_001E,
        ' Com_001F and the monitor items are not written.
        cmpd = CommandNo(Com_0001)

        For wk = 0 To 28

            ' The order works as a chain: cmpd holds the current item's CommandNo string, and each
            ' Case puts the next item's name in nextname. Because the Cases compare names, two
            ' items with the same CommandNo string would always match the first such Case, so
            ' every name in DataFile needs to be distinct for the chain to reach each item.
            Select Case cmpd
                Case CommandNo(Com_0001)
                    SetingDATA = Microsoft.VisualBasic.Right("0000" & Hex(setdata(Com_0001)), 4)
                    nextname = CommandNo(Com_0002)
                    SetNo = Com_0001
                Case CommandNo(Com_0002)
                    SetingDATA = Microsoft.VisualBasic.Right("0000" & Hex(setdata(Com_0002)), 4)
                    nextname = CommandNo(Com_0003)
                    SetNo = Com_0002
                Case CommandNo(Com_0003)
                    SetingDATA = Microsoft.VisualBasic.Right("0000" & Hex(setdata(Com_0003)), 4)
                    nextname = CommandNo(Com_0004)
                    SetNo = Com_0003
                Case CommandNo(Com_0004)
                    SetingDATA = Microsoft.VisualBasic.Right("0000" & Hex(setdata(Com_0004)), 4)
                    nextname = CommandNo(Com_0010)
                    SetNo = Com_0004
                Case CommandNo(Com_0010)
                    SetingDATA = Microsoft.VisualBasic.Right("0000" & Hex(setdata(Com_0010)), 4)
                    nextname = CommandNo(Com_0011)
                    SetNo = Com_0010
                Case CommandNo(Com_0011)
                    SetingDATA = Microsoft.VisualBasic.Right("0000" & Hex(setdata(Com_0011)), 4)
                    nextname = CommandNo(Com_0012)
                    SetNo = Com_0011
                Case CommandNo(Com_0012)
                    SetingDATA = Microsoft.VisualBasic.Right("0000" & Hex(setdata(Com_0012)), 4)
                    nextname = CommandNo(Com_0014)
                    SetNo = Com_0012
                Case CommandNo(Com_0014)
                    SetingDATA = Microsoft.VisualBasic.Right("0000" & Hex(setdata(Com_0014)), 4)
                    nextname = CommandNo(Com_0013)
                    SetNo = Com_0014
                Case CommandNo(Com_0013)
                    SetingDATA = Microsoft.VisualBasic.Right("0000" & Hex(setdata(Com_0013)), 4)
                    nextname = CommandNo(Com_0016)
                    SetNo = Com_0013
                Case CommandNo(Com_0016)
                    SetingDATA = Microsoft.VisualBasic.Right("0000" & Hex(setdata(Com_0016)), 4)
                    nextname = CommandNo(Com_0015)
                    SetNo = Com_0016
                Case CommandNo(Com_0015)
                    SetingDATA = Microsoft.VisualBasic.Right("0000" & Hex(setdata(Com_0015)), 4)
                    nextname = CommandNo(Com_0017)
                    SetNo = Com_0015
                Case CommandNo(Com_0017)
                    SetingDATA = Microsoft.VisualBasic.Right("0000" & Hex(setdata(Com_0017)), 4)
                    nextname = CommandNo(Com_0018)
                    SetNo = Com_0017
                Case CommandNo(Com_0018)
                    SetingDATA = Microsoft.VisualBasic.Right("0000" & Hex(setdata(Com_0018)), 4)
                    nextname = CommandNo(Com_0019)
                    SetNo = Com_0018
                Case CommandNo(Com_0019)
                    SetingDATA = Microsoft.VisualBasic.Right("0000" & Hex(setdata(Com_0019)), 4)
                    nextname = CommandNo(Com_0032)
                    SetNo = Com_0019
                Case CommandNo(Com_0032)
                    SetingDATA = Microsoft.VisualBasic.Right("0000" & Hex(setdata(Com_0032)), 4)
                    nextname = CommandNo(Com_0033)
                    SetNo = Com_0032
                Case CommandNo(Com_0033)
                    SetingDATA = Microsoft.VisualBasic.Right("0000" & Hex(setdata(Com_0033)), 4)
                    nextname = CommandNo(Com_0034)
                    SetNo = Com_0033
                Case CommandNo(Com_0034)
                    SetingDATA = Microsoft.VisualBasic.Right("0000" & Hex(setdata(Com_0034)), 4)
                    nextname = CommandNo(Com_0031)
                    SetNo = Com_0034
                Case CommandNo(Com_0031)
                    SetingDATA = Microsoft.VisualBasic.Right("0000" & Hex(setdata(Com_0031)), 4)
                    nextname = CommandNo(Com_0030)
                    SetNo = Com_0031
                Case CommandNo(Com_0030)
                    SetingDATA = Microsoft.VisualBasic.Right("0000" & Hex(setdata(Com_0030)), 4)
                    nextname = CommandNo(Com_0020)
                    SetNo = Com_0030
                Case CommandNo(Com_0020)
                    SetingDATA = Microsoft.VisualBasic.Right("0000" & Hex(setdata(Com_0020)), 4)
                    nextname = CommandNo(Com_0021)
                    SetNo = Com_0020
                Case CommandNo(Com_0021)
                    SetingDATA = Microsoft.VisualBasic.Right("0000" & Hex(setdata(Com_0021)), 4)
                    nextname = CommandNo(Com_0022)
                    SetNo = Com_0021
                Case CommandNo(Com_0022)
                    SetingDATA = Microsoft.VisualBasic.Right("0000" & Hex(setdata(Com_0022)), 4)
                    nextname = CommandNo(Com_0024)
                    SetNo = Com_0022
                Case CommandNo(Com_0024)
                    SetingDATA = Microsoft.VisualBasic.Right("0000" & Hex(setdata(Com_0024)), 4)
                    nextname = CommandNo(Com_0023)
                    SetNo = Com_0024
                Case CommandNo(Com_0023)
                    SetingDATA = Microsoft.VisualBasic.Right("0000" & Hex(setdata(Com_0023)), 4)
                    nextname = CommandNo(Com_0025)
                    SetNo = Com_0023
                Case CommandNo(Com_0025)
                    SetingDATA = Microsoft.VisualBasic.Right("0000" & Hex(setdata(Com_0025)), 4)
                    nextname = CommandNo(Com_0027)
                    SetNo = Com_0025
                Case CommandNo(Com_0027)
                    SetingDATA = Microsoft.VisualBasic.Right("0000" & Hex(setdata(Com_0027)), 4)
                    nextname = CommandNo(Com_0028)
                    SetNo = Com_0027
                Case CommandNo(Com_0028)
                    SetingDATA = Microsoft.VisualBasic.Right("0000" & Hex(setdata(Com_0028)), 4)
                    nextname = CommandNo(Com_0029)
                    SetNo = Com_0028
                Case CommandNo(Com_0029)
                    SetingDATA = Microsoft.VisualBasic.Right("0000" & Hex(setdata(Com_0029)), 4)
                    nextname = CommandNo(Com_0026)
                    SetNo = Com_0029
                Case CommandNo(Com_0026)
                    SetingDATA = Microsoft.VisualBasic.Right("0000" & Hex(setdata(Com_0026)), 4)
                    SetNo = Com_0026
            End Select

            If cmpd = CommandNo(Com_0010) Then
                ' Only the write of Com_0010 uses a 4000 timeout, which is set back to T_out right
                ' after the write.
                STDComm.TimeOut() = 4000
            End If

            ' The address sent is the last four characters of the CommandNo name, not CommandAdr
            ' as in SetPara, so each name in DataFile has to end with its item's 4-digit hex
            ' address.
            Itemdata = Microsoft.VisualBasic.Right(cmpd, 4)
            strlst = Sendcomm(addres, subaddres, "06", Itemdata, SetingDATA, 3)
            Commstopflg = False

            If cmpd = CommandNo(Com_0010) Then
                STDComm.TimeOut() = T_out 'initial time set
            End If
            ' Under protocol 0, replies are judged by their first character. Under other protocols
            ' they are judged by the two characters starting at position 4: 06 marks an accepted
            ' write and 86 a refused one, and the code at position 6 decides whether the refusal
            ' is a configuration error.
            If Protocol = "0" Then
                Select Case Microsoft.VisualBasic.Left(strlst, 1)
                    Case Chr(ACK)
                        MainDisp.StatusLabel2.Text = ""
                        MainDisp.StatusLabel1.BackColor = System.Drawing.Color.Orange
                        MainDisp.StatusLabel1.Text = "OK"
                    Case Chr(NAK)
                        MainDisp.StatusLabel2.Text = ""
                        MainDisp.StatusLabel1.BackColor = System.Drawing.Color.Orange
                        MainDisp.StatusLabel1.Text = "NG"
                        ' configulation error
                        If Microsoft.VisualBasic.Mid(strlst, 3, 1) = "5" Then
                            ' A configuration error stops the whole download: the progress window
                            ' is closed, the main window re-enabled, a notice shown and
                            ' setdata(SetNo) restored from setdata2. The items later in the chain
                            ' are not written.
                            ReadDisp.Close()
                            MainDisp.Enabled = True
                            MainDisp.Label5.Text = My.Resources.msg076
                            MainDisp.GroupBox2.Visible = True
                            MainDisp.Timer1.Enabled = True
                            setdata(SetNo) = setdata2(SetNo)
                            Beep()
                            Exit Sub
                        End If
                    Case ""
                        MainDisp.StatusLabel1.BackColor = System.Drawing.Color.Orange
                        MainDisp.StatusLabel1.Text = "NG"
                        MainDisp.StatusLabel2.BackColor = System.Drawing.Color.Red
                        MainDisp.StatusLabel2.Text = (My.Resources.msg008)
                        Commstopflg = True
                    Case Else
                        MainDisp.StatusLabel2.Text = ""
                        MainDisp.StatusLabel1.BackColor = System.Drawing.Color.Orange
                        MainDisp.StatusLabel1.Text = "NG"
                End Select

            Else
                Select Case Microsoft.VisualBasic.Mid(strlst, 4, 2)
                    Case "06"
                        MainDisp.StatusLabel2.Text = ""
                        MainDisp.StatusLabel1.BackColor = System.Drawing.Color.Orange
                        MainDisp.StatusLabel1.Text = "OK"
                    Case "86"
                        MainDisp.StatusLabel2.Text = ""
                        MainDisp.StatusLabel1.BackColor = System.Drawing.Color.Orange
                        MainDisp.StatusLabel1.Text = "NG"
                        ' configulation error
                        If Microsoft.VisualBasic.Mid(strlst, 6, 2) = "12" Then
                            ReadDisp.Close()
                            MainDisp.Enabled = True
                            MainDisp.Label5.Text = My.Resources.msg076
                            MainDisp.GroupBox2.Visible = True
                            MainDisp.Timer1.Enabled = True
                            setdata(SetNo) = setdata2(SetNo)
                            Beep()
                            Exit Sub
                        End If
                    Case ""
                        MainDisp.StatusLabel1.BackColor = System.Drawing.Color.Orange
                        MainDisp.StatusLabel1.Text = "NG"
                        MainDisp.StatusLabel2.BackColor = System.Drawing.Color.Red
                        MainDisp.StatusLabel2.Text = (My.Resources.msg008)
                        Commstopflg = True
                    Case Else
                        MainDisp.StatusLabel2.Text = ""
                        MainDisp.StatusLabel1.BackColor = System.Drawing.Color.Orange
                        MainDisp.StatusLabel2.BackColor = System.Drawing.Color.White
                        MainDisp.StatusLabel1.Text = "NG"
                End Select
            End If
            '----read data
            strlst = Sendcomm(addres, subaddres, "03", Itemdata, "", 3)
            ' The read-back is judged the same way, with 03 and 83 as the codes under other
            ' protocols. An accepted read overwrites setdata(SetNo) with the device's value.
            Commstopflg = False
            If Protocol = "0" Then
                Select Case Microsoft.VisualBasic.Left(strlst, 1)
                    Case Chr(ACK)
                        MainDisp.StatusLabel2.Text = ""
                        MainDisp.StatusLabel2.BackColor = System.Drawing.Color.White
                        MainDisp.StatusLabel1.BackColor = System.Drawing.Color.Orange
                        MainDisp.StatusLabel1.Text = "OK"
                        Call ReadDataSet(strlst, SetNo)
                    Case Chr(NAK)
                        MainDisp.StatusLabel2.Text = ""
                        MainDisp.StatusLabel2.BackColor = System.Drawing.Color.White
                        MainDisp.StatusLabel1.BackColor = System.Drawing.Color.Orange
                        MainDisp.StatusLabel1.Text = "NG"
                    Case ""
                        MainDisp.StatusLabel1.BackColor = System.Drawing.Color.Orange
                        MainDisp.StatusLabel1.Text = "NG"
                        MainDisp.StatusLabel2.BackColor = System.Drawing.Color.Red
                        MainDisp.StatusLabel2.Text = (My.Resources.msg008)
                        Commstopflg = True
                    Case Else
                        MainDisp.StatusLabel2.Text = ""
                        MainDisp.StatusLabel2.BackColor = System.Drawing.Color.White
                        MainDisp.StatusLabel1.BackColor = System.Drawing.Color.Orange
                        MainDisp.StatusLabel1.Text = "NG"
                End Select
            Else
                Select Case Microsoft.VisualBasic.Mid(strlst, 4, 2)
                    Case "03"
                        MainDisp.StatusLabel2.Text = ""
                        MainDisp.StatusLabel2.BackColor = System.Drawing.Color.White
                        MainDisp.StatusLabel1.BackColor = System.Drawing.Color.Orange
                        MainDisp.StatusLabel1.Text = "OK"
                        Call ReadDataSet(strlst, SetNo)
                    Case "83"
                        MainDisp.StatusLabel2.Text = ""
                        MainDisp.StatusLabel2.BackColor = System.Drawing.Color.White
                        MainDisp.StatusLabel1.BackColor = System.Drawing.Color.Orange
                        MainDisp.StatusLabel1.Text = "NG"
                    Case ""
                        MainDisp.StatusLabel1.BackColor = System.Drawing.Color.Orange
                        MainDisp.StatusLabel1.Text = "NG"
                        MainDisp.StatusLabel2.BackColor = System.Drawing.Color.Red
                        MainDisp.StatusLabel2.Text = (My.Resources.msg008)
                        Commstopflg = True
                    Case Else
                        MainDisp.StatusLabel2.Text = ""
                        MainDisp.StatusLabel2.BackColor = System.Drawing.Color.White
                        MainDisp.StatusLabel1.BackColor = System.Drawing.Color.Orange
                        MainDisp.StatusLabel1.Text = "NG"
                End Select
            End If
            ' Moves on to the next item. After the last item nextname is not changed, which does
            ' not matter because the loop ends when wk reaches 28.
            cmpd = nextname

            ' Progress Bar
            barno = barno + 1
            ' barno counts from 1 to 29, so the progress bar's Maximum has to allow 29.
            ReadDisp.WaitBar.Value = barno
        Next wk
    End Sub

End Module
