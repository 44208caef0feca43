''' <summary>
''' Signs in with a log-off time of 60 and a proxy domain and password set. It then checks that the
''' settings file holds neither the user name, the password, the password's EncryptText form nor the
''' proxy password as text. A new alert form must load them all back into its boxes and globals.
''' Unchecking Remember me and signing in again must clear the file, so a third form shows empty
''' boxes and a log-off time of 30.
''' </summary>
Public Class RememberedSettingsTests
    Inherits AlertTest

    <Fact>
    Public Sub RememberMeKeepsSettingsProtectedForTheNextStartAndOffClearsThem()
        StandIn.Start()
        Dim form As frmAlert = NewAlert()
        form.cmbLogOFFTime.Text = "60"
        Main.gProxyDomain = "CORP"
        Main.gProxyPassword = "proxy word"
        SignIn(form, StandIn.UserName, StandIn.Password)
        Dim sSaved As String = File.ReadAllText(Application.ExecutablePath & ".Settings")
        Assert.DoesNotContain(StandIn.Password, sSaved)
        Assert.DoesNotContain(StandIn.UserName, sSaved)
        Assert.DoesNotContain(Security.EncryptText(StandIn.Password, "NorbeLia"), sSaved)
        Assert.DoesNotContain("proxy word", sSaved)

        ' Clearing these first shows that the next form reads them from the file rather than
        ' finding them left over.
        Main.gProxyDomain = Nothing
        Main.gProxyPassword = Nothing
        Main.iLogOFFTime = 0
        Dim again As New frmAlert
        again.Show()
        Assert.Equal(StandIn.UserName, again.txtUsername.Text)
        Assert.Equal(StandIn.Password, again.txtPassword.Text)
        Assert.Equal("60", again.cmbLogOFFTime.Text)
        Assert.Equal(60, Main.iLogOFFTime)
        Assert.Equal("CORP", Main.gProxyDomain)
        Assert.Equal("proxy word", Main.gProxyPassword)

        again.chkRemember.Checked = False
        again.cmbLogOFFTime.Text = "90"
        SignIn(again, StandIn.UserName, StandIn.Password)
        Assert.Equal(90, Main.iLogOFFTime)
        Dim cleared As New frmAlert
        cleared.Show()
        Assert.Equal("", cleared.txtUsername.Text)
        Assert.Equal("", cleared.txtPassword.Text)
        Assert.Equal("30", cleared.cmbLogOFFTime.Text)
        again.Dispose()
        cleared.Dispose()
    End Sub

End Class
