Public Class Opening
    Private Sub Opening_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '========《Ｖ１０１Ｂ　ＯＳ１１５４対応》========
        Beep()
        ' Saved port name, or "COM1" when none is stored.
        Port = GetSetting(REGNAME1, REGNAME2, "Port", "COM1")
        ' The number after "COM" is read, so "COM3" gives 3 and "COM12" gives 12.
        PortNo = Val(Mid(Port, 4))
        '=================================================()
    End Sub

    Private Sub Opening_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim msg As String
        Dim ResDispMsg As New System.ComponentModel.ComponentResourceManager(GetType(Opening))
        Dim rbuf As String

        Beep()
        msg = My.Resources.msg001
        ResDispMsg.ApplyResources(msg, "msg")
        rbuf = MsgBox(msg, vbYesNo + vbQuestion, My.Resources.msg002)
        If rbuf = vbYes Then
            monitorEnd = True
            ' On Yes the port is closed and End stops the whole process.
            STDComm.PortClose()
            STDComm = Nothing
            End
        Else
            ' No keeps the opening screen, and its timer goes on to the main screen.
            e.Cancel = True
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' With 1000 ms ticks, the third tick hides the screen about three seconds after load;
        ' Opencount is reset for the next use.
        If Opencount = 2 Then
            Timer1.Enabled = False
            Opencount = 0
            StepEnd = True
            Me.Hide()
        Else
            Opencount = Opencount + 1
        End If
    End Sub
End Class
