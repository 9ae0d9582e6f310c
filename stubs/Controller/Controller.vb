' Stand-in for the 1554 two-channel controller: answers the serial protocol over TCP on this machine; no real device here.
' Start: Controller.exe [COMn] [address] [refused items...]   (COMn -> TCP port SHINKOCOMM_PORT_BASE + n, default base 47000)
Module Program

    Const STX As Char = ChrW(2)
    Const ETX As Char = ChrW(3)
    Const ACK As Char = ChrW(6)
    Const NAK As Char = ChrW(21)

    ReadOnly Registers As New Dictionary(Of String, Integer)
    ReadOnly Refused As New List(Of String)
    ReadOnly TableLock As New Object
    Dim AdrChar As Char = " "c

    Sub Main(args As String())
        Dim comName As String = "COM1"
        Dim address As Integer = 0
        For Each a As String In args
            If a.ToUpper().StartsWith("COM") Then
                comName = a.ToUpper()
            ElseIf a.Length <= 2 AndAlso IsDigits(a) Then
                address = CInt(a)
            ElseIf a.Length = 4 AndAlso IsHex(a) Then
                Refused.Add(a.ToUpper())
            Else
                Console.Error.WriteLine("unknown argument: " & a)
            End If
        Next
        AdrChar = ChrW(32 + address)

        Dim portBase As Integer = 47000
        Dim env As String = Environment.GetEnvironmentVariable("SHINKOCOMM_PORT_BASE")
        If Not String.IsNullOrEmpty(env) Then portBase = CInt(env)
        Dim port As Integer = portBase + CInt(comName.Substring(3))

        LoadRegisters(Path.Combine(Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location), "registers.txt"))

        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("listening on 127.0.0.1:" & port & " (" & comName & "), address " & address)
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim t As New Thread(AddressOf Serve)
            t.IsBackground = True
            t.Start(client)
        Loop
    End Sub

    Sub LoadRegisters(fileName As String)
        For Each line As String In File.ReadAllLines(fileName)
            line = line.Trim()
            If line = "" OrElse line.StartsWith("#") OrElse line.StartsWith("'") Then Continue For
            Dim parts As String() = line.Split(New Char() {" "c, ChrW(9)}, StringSplitOptions.RemoveEmptyEntries)
            Registers(parts(0).ToUpper()) = CInt(parts(1))
        Next
    End Sub

    ' One client: read byte by byte, collect STX..ETX, answer each frame.
    Sub Serve(state As Object)
        Dim client As TcpClient = CType(state, TcpClient)
        Try
            Dim stream As NetworkStream = client.GetStream()
            Dim frame As String = Nothing
            Do
                Dim b As Integer = stream.ReadByte()
                If b < 0 Then Exit Do
                Dim c As Char = ChrW(b)
                If c = STX Then
                    frame = ""
                ElseIf c = ETX AndAlso frame IsNot Nothing Then
                    Dim reply As String = Answer(frame)
                    frame = Nothing
                    If reply IsNot Nothing Then
                        Dim bytes(reply.Length - 1) As Byte
                        For i As Integer = 0 To reply.Length - 1
                            bytes(i) = CByte(AscW(reply(i)) And &HFF)
                        Next
                        stream.Write(bytes, 0, bytes.Length)
                    End If
                ElseIf frame IsNot Nothing Then
                    frame &= c
                End If
            Loop
        Catch ex As IOException
        Catch ex As ObjectDisposedException
        Finally
            client.Close()
        End Try
    End Sub

    ' Frame body (without STX/ETX): address, sub-address, command, item(4) [, data(4)].
    ' Returns the reply, or Nothing when the frame is not for this device.
    Function Answer(body As String) As String
        If body.Length < 1 OrElse body(0) <> AdrChar Then Return Nothing
        If body.Length < 3 Then Return Fail("1")
        Dim subAdr As Char = body(1)
        Dim cmd As Char = body(2)
        Dim item As String = body.Substring(3)
        Dim data As String = ""
        If cmd = "P"c Then
            If item.Length <> 8 Then Return Fail("1")
            data = item.Substring(4)
            item = item.Substring(0, 4)
        ElseIf cmd = " "c OrElse cmd = "a"c Then
            If item.Length <> 4 Then Return Fail("1")
        Else
            Return Fail("1")
        End If
        If Not IsHex(item) OrElse (data <> "" AndAlso Not IsHex(data)) Then Return Fail("1")
        item = item.ToUpper()

        Dim value As Integer
        SyncLock TableLock
            If Not Registers.ContainsKey(item) Then Return Fail("2")
            If cmd = "P"c Then
                If Refused.Contains(item) Then Return Fail("5")
                value = Convert.ToInt32(data, 16)
                If value > 32767 Then value -= 65536
                Registers(item) = value
            End If
            value = Registers(item)
        End SyncLock
        Return ACK & AdrChar & subAdr & cmd & item & (value And &HFFFF).ToString("X4") & ETX
    End Function

    Function Fail(code As String) As String
        Return NAK & AdrChar & code & ETX
    End Function

    Function IsHex(s As String) As Boolean
        If s.Length = 0 Then Return False
        For Each c As Char In s
            If "0123456789ABCDEFabcdef".IndexOf(c) < 0 Then Return False
        Next
        Return True
    End Function

    Function IsDigits(s As String) As Boolean
        If s.Length = 0 Then Return False
        For Each c As Char In s
            If "0123456789".IndexOf(c) < 0 Then Return False
        Next
        Return True
    End Function

End Module
