' Stand-in for the maker's serial communication component, which is not to be had here: only the
' members the program calls. Mono's SerialPort cannot drive a pseudo-terminal and no controller is
' attached, so the frames go over TCP on this machine: COMn is port SHINKOCOMM_PORT_BASE + n on
' 127.0.0.1 (base 47000 unless the environment variable says otherwise), where the controller
' stand-in (stubs/Controller) listens.
Imports System.Net.Sockets
Imports System.Text

Public Interface STDComm
    Property Port As String
    Property BaudRate As String
    Property Pality As String
    Property DataBit As String
    Property StopBit As String
    Property TimeOut As Integer
    Property Sendwait As Short
    Property ComMsgCheck As Boolean
    Property EventsCheck As Boolean
    Property SelectProtocol As Integer
    Function PortOpen() As Boolean
    Sub PortClose()
    Sub RecvBufClear()
    Sub SendBufClear()
    Function RWcomm(ByVal Address As String, ByVal SubAddress As String, ByVal Command As String, ByVal Item As String, ByVal Data As String, ByVal Retries As Integer) As String
    Function GetNData(ByVal Reply As String, ByVal N As Integer) As String
End Interface

Public Class STDCommClass
    Implements STDComm

    Private Const STX As Char = ChrW(2)
    Private Const ETX As Char = ChrW(3)
    ' One character per byte, as on the serial line.
    Private ReadOnly Latin1 As Encoding = Encoding.GetEncoding(28591)
    Private Client As TcpClient
    Private Stream As NetworkStream

    Public Property Port As String = "COM1" Implements STDComm.Port
    Public Property BaudRate As String = "9600" Implements STDComm.BaudRate
    Public Property Pality As String = "EVEN" Implements STDComm.Pality
    Public Property DataBit As String = "7" Implements STDComm.DataBit
    Public Property StopBit As String = "1" Implements STDComm.StopBit
    Public Property TimeOut As Integer = 400 Implements STDComm.TimeOut
    Public Property Sendwait As Short Implements STDComm.Sendwait
    Public Property ComMsgCheck As Boolean Implements STDComm.ComMsgCheck
    Public Property EventsCheck As Boolean Implements STDComm.EventsCheck
    Public Property SelectProtocol As Integer Implements STDComm.SelectProtocol

    ''' <summary>Opens the port named by Port unless it is open; returns whether it is open.</summary>
    Public Function PortOpen() As Boolean Implements STDComm.PortOpen
        If Client Is Nothing Then
            Dim base As String = Environment.GetEnvironmentVariable("SHINKOCOMM_PORT_BASE")
            Try
                Client = New TcpClient()
                Client.NoDelay = True
                Client.Connect("127.0.0.1", CInt(If(String.IsNullOrEmpty(base), "47000", base)) + CInt(Val(Mid(Port, 4))))
                Stream = Client.GetStream()
            Catch ex As SocketException
                PortClose()
            End Try
        End If
        Return Client IsNot Nothing
    End Function

    Public Sub PortClose() Implements STDComm.PortClose
        If Client IsNot Nothing Then Client.Close()
        Client = Nothing
        Stream = Nothing
    End Sub

    Public Sub RecvBufClear() Implements STDComm.RecvBufClear
        If Stream Is Nothing Then Exit Sub
        Dim buffer(255) As Byte
        Do While Stream.DataAvailable
            Stream.Read(buffer, 0, buffer.Length)
        Loop
    End Sub

    ''' <summary>Every frame is written out at once, so nothing waits in a send buffer.</summary>
    Public Sub SendBufClear() Implements STDComm.SendBufClear
    End Sub

    ''' <summary>
    ''' Sends one frame (STX, address, sub-address, command, item, data, ETX) after Sendwait ms and
    ''' waits up to TimeOut ms for a reply ending in ETX, Retries times at most. Returns the reply
    ''' without its ETX, or "" when none came.
    ''' </summary>
    Public Function RWcomm(ByVal Address As String, ByVal SubAddress As String, ByVal Command As String, ByVal Item As String, ByVal Data As String, ByVal Retries As Integer) As String Implements STDComm.RWcomm
        Dim frame As Byte() = Latin1.GetBytes(STX & Address & SubAddress & Command & Item & Data & ETX)
        For attempt As Integer = 1 To Math.Max(Retries, 1)
            If Stream Is Nothing Then Return ""
            Threading.Thread.Sleep(Sendwait)
            Try
                RecvBufClear()
                Stream.Write(frame, 0, frame.Length)
                Dim reply As New StringBuilder
                Dim deadline As Date = Date.Now.AddMilliseconds(TimeOut)
                Do While Date.Now < deadline
                    If Stream.DataAvailable Then
                        Dim c As Char = ChrW(Stream.ReadByte())
                        If c = ETX Then Return reply.ToString()
                        reply.Append(c)
                    Else
                        Threading.Thread.Sleep(1)
                    End If
                Loop
            Catch ex As IO.IOException
                PortClose()
            End Try
        Next
        Return ""
    End Function

    ''' <summary>The reply's Nth 4-hex-digit data field; the first starts at character 9.</summary>
    Public Function GetNData(ByVal Reply As String, ByVal N As Integer) As String Implements STDComm.GetNData
        Return Mid(Reply, 9 + (N - 1) * 4, 4)
    End Function
End Class
