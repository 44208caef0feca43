' Holds the application-wide state that forms read, plus helpers that show and place notification
' windows. CheckVersion asks WebService for the current version and, on a mismatch, fills the link
' and label globals and then calls Notify. Notify opens a Notification form, which reads those
' globals while it loads, so they must be set before Notify is called. Errors in these helpers are
' passed to WebService.LogError.
Option Explicit On 

Module Main

    Public gUserName As String
    Public gPassword As String
    Public bRememberME As Boolean
    Public iLogOFFTime As Integer
    Public bConnected As Boolean
    Public bLoggedIN As Boolean
    Public bOnline As Boolean
    Public gURL As String
    Public gLinkText As String
    Public gLabelText As String
    Public gOperatorID As Integer
    ''' <summary>
    ''' Selects which WebService navigation call the notification link uses when clicked.
    ''' </summary>
    Public gLinkType As LinkType
    Public gAnnouncementID As Integer


    Public gProxyDomain As String
    Public gProxyIP1 As String
    Public gProxyIP2 As String
    Public gProxyIP3 As String
    Public gProxyIP4 As String
    Public gProxyPassword As String
    Public gProxyPort As String
    Public gProxyUserName As String


    Public Enum LinkType
        WelbeRioCHAT
        Other
    End Enum

    Public Sub CheckVersion()
        ' Appending "" turns a Nothing result into an empty string, so a missing answer skips the
        ' whole check.
        Dim LatestVersion As String = WebService.GetCurrentVersion() & ""
        If LatestVersion <> "" Then
            If LatestVersion = Left(Application.ProductVersion, 3) Then

            Else
                gURL = "http://www.alerter-updates.example/download/setup.msi"
                gLinkText = "Download new version"
                gLinkType = LinkType.Other
                gLabelText = "The version of NorbeLia you are using is out of date and has to be updated."
                Notify()

            End If
        End If
    End Sub

    Public Sub Notify()
        'Objective of this Procedure is to create a new instance of the notification form
        'show it to the user
        'and then it will close after 10sec

        Try

            Dim NotifyForm As New Notification
            NotifyForm.Show()

        Catch ex As Exception
            WebService.LogError("NorbeLia", ex.ToString, ex.Message.ToString, ex.Source.ToString & " | Main.Notify")
        End Try

    End Sub

    Public Function IsConnectionAvailable() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Puts the form flush against the bottom-right of the primary screen's working area, which
    ''' excludes the taskbar; for example, a 1920x1040 area and a 300x100 form give Left 1620 and
    ''' Top 940.
    ''' </summary>
    Public Sub AlignOverTray(ByRef objForm As Form)
        'Objective of this Procedure is to position the Form over
        'the right hand Bottom of the tray

        Try

            Dim iScreenWidth As Integer = Screen.PrimaryScreen.WorkingArea.Width
            Dim iScreenHeight As Integer = Screen.PrimaryScreen.WorkingArea.Height

            objForm.Left = iScreenWidth - objForm.Width
            objForm.Top = iScreenHeight - objForm.Height

        Catch ex As Exception
            WebService.LogError("NorbeLia", ex.ToString, ex.Message.ToString, ex.Source.ToString & " | Main.AlignOverTray")
        End Try

    End Sub

End Module
