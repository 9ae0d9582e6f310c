''' <summary>Each test starts with no saved port settings and ends with its controller stopped.</summary>
Public MustInherit Class ProgramTest
    Protected Controller As Process

    <SetUp>
    Public Sub ForgetPortSettings()
        Try
            DeleteSetting(REGNAME1)
        Catch ex As ArgumentException
        End Try
    End Sub

    <TearDown>
    Public Sub StopTheController()
        If Controller IsNot Nothing Then StopController(Controller)
        Controller = Nothing
    End Sub
End Class
