''' <summary>
''' The second channel's entry dialog: SettingDisp's keys, checks and storing, with the decimals
''' checked against DecimalPoint2 and Setdecmflg2, which init_setdata sets for it.
''' </summary>
Public Class SettingDisp2
    Inherits SettingDisp

    Private Sub SettingDisp2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Setdecmflg = Setdecmflg2
        DecimalPoint = DecimalPoint2
    End Sub
End Class
