''' <summary>Hedar.Sendcomm through the communication stand-in to the controller stand-in.</summary>
<TestFixture>
Public Class CommunicationTests
    Inherits ProgramTest

    <SetUp>
    Public Sub OpenLine()
        Driver.Reset()
        ' The "0013" argument is the item whose writes the controller refuses, which
        ' RefusedSettingGivesNakWithCodeFive relies on.
        Controller = StartController("COM1", "0013")
        ' Each test starts with the line open, so NoControllerGivesNoReply has to close it itself
        ' before it checks that opening fails.
        STDComm.PortOpen()
    End Sub

    <Test>
    Public Sub ReadOfTheModelAddressGivesTheModelNumber()
        Dim reply As String = Sendcomm(addres, subaddres, "03", "0000", "", 3)
        Assert.AreEqual(CStr(Chr(ACK)), Left(reply, 1))
        Assert.AreEqual(PRS_number_1, CInt(Val("&H" & STDComm.GetNData(reply, 1))))
    End Sub

    <Test>
    Public Sub WriteIsReadBack()
        Assert.AreEqual(CStr(Chr(ACK)), Left(Sendcomm(addres, subaddres, "06", "0001", "FF38", 3), 1))
        ' "FF38" is -200 as a 16-bit two's-complement word (0xFF38 = 65336, and 65336 - 65536 =
        ' -200), so the read-back is converted to Short before it is compared.
        Assert.AreEqual(-200, CShort(Val("&H" & STDComm.GetNData(Sendcomm(addres, subaddres, "03", "0001", "", 3), 1))))
    End Sub

    <Test>
    Public Sub RefusedSettingGivesNakWithCodeFive()
        Dim reply As String = Sendcomm(addres, subaddres, "06", "0013", "0000", 3)
        Assert.AreEqual(CStr(Chr(NAK)), Left(reply, 1))
        ' In a NAK reply the error code is the third character, after the NAK and the address
        ' character.
        Assert.AreEqual("5", Mid(reply, 3, 1))
    End Sub

    <Test>
    Public Sub NoControllerGivesNoReply()
        ' With no listener the connect fails, PortOpen gives False, and RWcomm returns "" because
        ' no stream is open.
        StopTheController()
        STDComm.PortClose()
        Assert.IsFalse(STDComm.PortOpen())
        Assert.AreEqual("", Sendcomm(addres, subaddres, "03", "0000", "", 3))
    End Sub
End Class
