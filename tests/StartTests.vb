''' <summary>
''' Checks the alert form that NewAlert returns: its version label, default log-off time and tray
''' text, the settings menu showing it at the bottom-right of the working area, and the two browser
''' menus. Each test starts from a new NewAlert call, and the browser test hides the window instead
''' of closing it.
''' </summary>
Public Class StartTests
    Inherits AlertTest

    <Fact>
    Public Sub StartLoadsVersionAndDefaultLogOffTime()
        Dim form As frmAlert = NewAlert()
        Assert.Equal(FileVersionInfo.GetVersionInfo(GetType(frmAlert).Assembly.Location).ProductVersion, form.lblVersion.Text)
        Assert.Equal("30", form.cmbLogOFFTime.Text)
        ' The default of 30 appears in both the combo box and the shared Main value.
        Assert.Equal(30, Main.iLogOFFTime)
        Assert.StartsWith("NorbeLia for WelbeRioCHAT", form.nfiAlert.Text)
    End Sub

    <Fact>
    Public Sub SettingsMenuShowsOverTrayAndCancelHides()
        Dim form As frmAlert = NewAlert()
        form.Hide()
        form.mnuSettings.PerformClick()
        Assert.True(form.Visible)
        Assert.Equal(Screen.PrimaryScreen.WorkingArea.Width - form.Width, form.Left)
        Assert.Equal(Screen.PrimaryScreen.WorkingArea.Height - form.Height, form.Top)
        form.btnCancel.PerformClick()
        Assert.False(form.Visible)
    End Sub

    ' Mono's WebBrowser has no engine here and forgets the address it is given, so only the
    ' window is checked.
    <Fact>
    Public Sub OpenWelbeRioCHATAndHelpOpenTheBrowserWithMargins()
        Dim form As frmAlert = NewAlert()
        ' On a 1920×1080 screen this is (50, 50, 1820, 980).
        Dim bounds As New Drawing.Rectangle(50, 50, Screen.PrimaryScreen.Bounds.Width - 100, Screen.PrimaryScreen.Bounds.Height - 100)
        form.mnuOpenWelbeRioCHAT.PerformClick()
        Dim browser As frmWebBrowser = Application.OpenForms.OfType(Of frmWebBrowser).Single()
        Assert.Equal(bounds, browser.Bounds)
        browser.Hide()
        form.mnuHelp.PerformClick()
        ' Help shows the same hidden browser window again with the same bounds.
        Assert.True(browser.Visible)
        Assert.Equal(bounds, browser.Bounds)
        browser.Hide()
    End Sub

End Class
