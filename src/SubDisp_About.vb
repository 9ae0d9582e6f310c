''' <summary>
''' Form that shows the application version from My.Application.Info in Label6 and closes on OK.
''' </summary>
Public Class SubDisp_About

    Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Label6.Text = My.Application.Info.Version.ToString
    End Sub

    Private Sub Btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Me.Close()
    End Sub
End Class
