''' <summary>
''' Checks that with the log-off time at zero and the main timer ticking every 100 ms, a signed-in
''' operator goes Offline and the service agrees.
''' </summary>
Public Class IdleTests
    Inherits AlertTest

    <Fact>
    Public Sub IdleOperatorIsSignedOffAtTheNextTick()
        StandIn.Start()
        Dim form As frmAlert = NewAlert()
        SignIn(form, StandIn.UserName, StandIn.Password)
        Assert.EndsWith("- Online", form.nfiAlert.Text)
        Main.iLogOFFTime = 0
        form.mainTimer.Interval = 100
        Assert.True(WaitFor(Function() form.nfiAlert.Text.EndsWith("- Offline"), 5))
        Dim iStatus As Integer
        Assert.False(WebService.IsOperatorOnline(iStatus))
    End Sub

End Class
