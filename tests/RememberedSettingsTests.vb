Public Class RememberedSettingsTests
    Inherits AlertTest

    <Fact>
    Public Sub RememberMeKeepsEncryptedSettingsForTheNextStartAndOffClearsThem()
        StandIn.Start()
        Dim form As frmAlert = NewAlert()
        form.cmbLogOFFTime.Text = "60"
        Main.gProxyDomain = "CORP"
        SignIn(form, StandIn.UserName, StandIn.Password)
        Dim sSaved As String = File.ReadAllText(Application.ExecutablePath & ".Settings")
        Assert.DoesNotContain(StandIn.Password, sSaved)
        Assert.DoesNotContain(StandIn.UserName, sSaved)

        Main.gProxyDomain = Nothing
        Main.iLogOFFTime = 0
        Dim again As New frmAlert
        again.Show()
        Assert.Equal(StandIn.UserName, again.txtUsername.Text)
        Assert.Equal(StandIn.Password, again.txtPassword.Text)
        Assert.Equal("60", again.cmbLogOFFTime.Text)
        Assert.Equal(60, Main.iLogOFFTime)
        Assert.Equal("CORP", Main.gProxyDomain)

        again.chkRemember.Checked = False
        SignIn(again, StandIn.UserName, StandIn.Password)
        Dim cleared As New frmAlert
        cleared.Show()
        Assert.Equal("", cleared.txtUsername.Text)
        Assert.Equal("", cleared.txtPassword.Text)
        Assert.Equal("30", cleared.cmbLogOFFTime.Text)
        again.Dispose()
        cleared.Dispose()
    End Sub

End Class
