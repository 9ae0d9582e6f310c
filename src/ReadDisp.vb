Public Class ReadDisp

    ''' <summary>
    ''' The designer maximum of 360 is always replaced here: 40 when DownLoad_flg is False, 29
    ''' otherwise.
    ''' </summary>
    Private Sub ReadDisp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        WaitBar.Value = 0
        If DownLoad_flg = False Then
            Label3.Text = My.Resources.msg013
            WaitBar.Maximum = 40
        Else
            Label3.Text = My.Resources.msg075
            'UPLOAD時間　150,ﾊﾟﾗﾒｰﾀ数93個　３２Ｂ
            WaitBar.Maximum = 29
            If datachengeflg2 Then DownLoad_flg = False 'ダウンロード中の電源断時、この画面が表示されない為対応
        End If
    End Sub

End Class
