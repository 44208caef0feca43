''' <summary>
''' Sets the label, link and URL globals, calls Notify, and finds the popup by its label. It checks
''' the popup's link text and link data, then waits up to fifteen seconds for it to close itself.
''' </summary>
Public Class NotificationTests
    Inherits AlertTest

    <Fact>
    Public Sub NotifyShowsTheGlobalsAndClosesByItself()
        Main.gLabelText = "Operator message waiting"
        Main.gLinkText = "Read it"
        Main.gURL = "http://127.0.0.1/messages/5"
        Main.Notify()
        Dim notice As Notification = FindNotification("Operator message waiting")
        Assert.NotNull(notice)
        Assert.Equal("Read it", notice.linklblInfo.Text)
        Assert.Equal("http://127.0.0.1/messages/5", notice.linklblInfo.Links(0).LinkData)
        Assert.True(notice.Visible)
        Assert.True(WaitFor(Function() notice.IsDisposed OrElse Not notice.Visible, 15))
    End Sub

End Class
