Public Class ServiceTests
    Inherits AlertTest

    Private Shared Function SignedIn(Optional ByVal sVersion As String = "1.0") As frmAlert
        StandIn.Start(sVersion)
        Dim form As frmAlert = NewAlert()
        SignIn(form, StandIn.UserName, StandIn.Password)
        Assert.True(Main.bOnline)
        Return form
    End Function

    <Fact>
    Public Sub SignInReportsEachOutcome()
        StandIn.Start()
        Dim form As frmAlert = NewAlert()
        SignIn(form, StandIn.UserName, "wrong")
        Assert.Equal("Login Failed", form.lblMessage.Text)
        Assert.Equal(0, Main.gOperatorID)
        Assert.False(form.mainTimer.Enabled)

        SignIn(form, StandIn.UserName, StandIn.Password)
        Assert.Equal(StandIn.OperatorID, Main.gOperatorID)
        Assert.EndsWith("- Online", form.nfiAlert.Text)
        Assert.True(form.mainTimer.Enabled)
        Assert.False(form.Visible)
        Dim iStatus As Integer
        Assert.True(WebService.IsOperatorOnline(iStatus))

        Main.gPassword = ""
        Assert.False(WebService.ValidateLogin(iStatus))
        Assert.Equal(1, iStatus)

        StandIn.Stop()
        SignIn(form, StandIn.UserName, StandIn.Password)
        Assert.Equal("Can't connect to WelbeRioCHAT Service.", form.lblMessage.Text)
        Assert.False(WebService.ValidateLogin(iStatus))
        Assert.Equal(4, iStatus)
    End Sub

    <Fact>
    Public Sub OfflineAndOnlineMenuItemsSignOffAndOn()
        Dim form As frmAlert = SignedIn()
        Dim iStatus As Integer
        form.mnuOffline.PerformClick()
        Assert.False(WebService.IsOperatorOnline(iStatus))
        Assert.EndsWith("- Offline", form.nfiAlert.Text)
        Assert.False(form.mainTimer.Enabled)

        form.mnuOnline.PerformClick()
        Assert.True(WebService.IsOperatorOnline(iStatus))
        Assert.EndsWith("- Online", form.nfiAlert.Text)
        Assert.True(form.mainTimer.Enabled)
    End Sub

    <Fact>
    Public Sub PollPopsNotificationOfQueuedChatter()
        Dim form As frmAlert = SignedIn()
        ' A large log-off time, unlike the zero that signs an idle operator off, lets the faster
        ' ticks poll without going Offline.
        Main.iLogOFFTime = 1000
        StandIn.Send("chatter|42|http://127.0.0.1/chat/7|A chatter is waiting|Answer the chatter")
        form.mainTimer.Interval = 100
        Dim notice As Notification = FindNotification("A chatter is waiting")
        Assert.NotNull(notice)
        Assert.Equal("Answer the chatter", notice.linklblInfo.Text)
        Assert.Equal("http://127.0.0.1/chat/7", notice.linklblInfo.Links(0).LinkData)
        Assert.Equal(Main.LinkType.WelbeRioCHAT, Main.gLinkType)
    End Sub

    <Fact>
    Public Sub AnnouncementKeepsLabelAndUrlApart()
        SignedIn()
        StandIn.Send("announcement|42|http://127.0.0.1/news/3|Maintenance tonight|Read the news")
        Dim iStatus As Integer
        Assert.True(WebService.HasNewAnnouncements(iStatus))
        Dim notice As Notification = FindNotification("Maintenance tonight")
        Assert.NotNull(notice)
        Assert.Equal("Read the news", notice.linklblInfo.Text)
        Assert.Equal("http://127.0.0.1/news/3", notice.linklblInfo.Links(0).LinkData)
        Assert.Equal(Main.LinkType.Other, Main.gLinkType)
    End Sub

    <Fact>
    Public Sub OtherServiceVersionPopsTheUpdateNotification()
        Try
            SignedIn("9.9")
            Dim notice As Notification = FindNotification("The version of NorbeLia you are using is out of date and has to be updated.")
            Assert.NotNull(notice)
            Assert.Equal("Download new version", notice.linklblInfo.Text)
            Assert.Equal(Main.LinkType.Other, Main.gLinkType)
        Finally
            StandIn.Start()
        End Try
    End Sub

    <Fact>
    Public Sub StatusFollowsTheService()
        Dim form As frmAlert = SignedIn()
        form.extraTimer.Interval = 100
        WebService.LogMeOff()
        Assert.True(WaitFor(Function() form.nfiAlert.Text.EndsWith("- Offline"), 5))
        Assert.False(form.mainTimer.Enabled)

        Dim iStatus As Integer
        WebService.ValidateLogin(iStatus)
        WebService.LogMeOn()
        Assert.True(WaitFor(Function() form.nfiAlert.Text.EndsWith("- Online"), 5))
        Assert.True(form.mainTimer.Enabled)
    End Sub

    <Fact>
    Public Sub LogErrorReachesTheServiceWithTheOperatorID()
        StandIn.Start()
        Main.gOperatorID = 42
        WebService.LogError("NorbeLia", "error text", "what failed", "mscorlib | Test")
        ' The notes arrive as the operator ID, four underscores, then the notes given: 42 and
        ' "mscorlib | Test" become "42 ____ mscorlib | Test".
        Assert.True(StandIn.Saw("LogError: NorbeLia | error text | what failed | 42 ____ mscorlib | Test"))
    End Sub

End Class
