' A notification window built on TransDialog that moves itself over the tray, fills its link and
' label from the globals Main sets before Notify, plays an embedded sound when activated and
' closes on the first timer tick.
Option Explicit On 

Imports TransDialogs
Public Class Notification
    Inherits TransDialog

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub Notification_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            AlignOverTray(Me)
            ' Close runs on the first tick, so the timer interval sets how long the window stays
            ' open.
            timer1.Enabled = True

            'Fill Label and Link data

            linklblInfo.Links.Clear()
            ' The link spans the first 50 characters and carries gURL as LinkData, which the click
            ' handler reads back.
            linklblInfo.Links.Add(0, 50, gURL)
            linklblInfo.Text = gLinkText
            lblInfo.Text = gLabelText
        Catch ex As Exception
            WebService.LogError("NorbeLia", ex.ToString, ex.Message.ToString, ex.Source.ToString & " | Notification.Notification_Load")
        End Try

    End Sub

    Private Sub timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timer1.Tick
        Close()
    End Sub

    Private Sub linkLblInfo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linklblInfo.LinkClicked
        Dim theUrl As String = e.Link.LinkData.ToString

        ' An empty URL is ignored, and gLinkType picks which navigation call opens the URL.
        If Not (theUrl Is Nothing) And theUrl.Length > 0 Then
            'open link
            If gLinkType = LinkType.WelbeRioCHAT Then
                WebService.IENavigate(theUrl)
            Else
                WebService.IENavigate1(theUrl)
            End If
        End If
    End Sub

    Private Sub Notification_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' PlayWav prefixes the resource name with the root namespace, and Activated can fire again
        ' whenever the window regains focus.
        PlayWav("SPACE.wav")
    End Sub

End Class
