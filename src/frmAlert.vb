Imports System.IO

''' <summary>
''' Tray-resident settings form: it owns the notify icon and its menu, loads and saves the settings
''' file, and drives login and logout. Two timers keep the icon and the polling in step with the
''' server.
''' </summary>
Public Class frmAlert

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' The numeric values are never stored or sent anywhere; they only choose which icon and
    ''' tooltip SwitchIcon applies.
    ''' </summary>
    Private Enum IconType
        LoggedON = 1
        LoggedOFF = 2
    End Enum

    ''' <summary>
    ''' The settings file sits next to the executable, named by appending ".Settings" to its full
    ''' path, so app.exe reads and writes app.exe.Settings.
    ''' </summary>
    Private ConfigPathname As String = Application.ExecutablePath & ".Settings"

    ''' <summary>
    ''' Loads an embedded icon resource located through this form's type, and sets a tooltip that
    ''' includes the current user name. extraTimer_Tick compares against this exact tooltip text to
    ''' tell which state is displayed, so the wording here must match those comparisons. Failures
    ''' are logged, not rethrown.
    ''' </summary>
    Private Sub SwitchIcon(ByVal iIconType As IconType)
        Try
            ' The old icon is kept so it can be disposed only after the new one is assigned;
            ' disposing it first would leave the tray pointing at a disposed icon.
            Dim oOldIcon As Icon = nfiAlert.Icon
            If iIconType = IconType.LoggedOFF Then
                nfiAlert.Icon = New Icon(Me.GetType, "zazax.ico")
                nfiAlert.Text = "WelbeRioCHAT (" & Main.gUserName & ") - Offline"

            Else
                nfiAlert.Icon = New Icon(Me.GetType, "welberio.ico")
                nfiAlert.Text = "WelbeRioCHAT (" & Main.gUserName & ") - Online"

            End If
            ' Nothing when no icon has been set yet, so there is nothing to release.
            If Not oOldIcon Is Nothing Then oOldIcon.Dispose()
        Catch ex As Exception
            Dim sSource As String = ex.Source.ToString + " | frmAlert.SwitchIcon"
            WebService.LogError("NorbeLia", ex.ToString, ex.Message.ToString, sSource)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the Settings menu and by every LogIn failure path that wants the user to act. It
    ''' restores the window and places it over the tray before showing it.
    ''' </summary>
    Public Sub ShowMe()
        Me.ShowInTaskbar = True
        Me.WindowState = FormWindowState.Normal
        Main.AlignOverTray(Me)
        Me.Show()
    End Sub

#Region "Menu Items"

    Private Sub mnuSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSettings.Click
        ShowMe()
    End Sub

    Private Sub mnuOnline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOnline.Click
        ' LogIn's result only decides whether to exit a Sub that ends anyway; all the visible
        ' effects happen inside LogIn.
        If LogIn() = False Then Exit Sub
    End Sub

    Private Sub mnuOffline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOffline.Click
        If LogOut() = False Then Exit Sub
    End Sub

    ''' <summary>
    ''' The LogOut result is ignored, so exit proceeds even when the server call fails. The icon is
    ''' hidden before End because End stops the process at once, without the usual form closing
    ''' events.
    ''' </summary>
    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        LogOut()
        nfiAlert.Visible = False
        End
    End Sub

#End Region

#Region "Form Related Procedure"

    ''' <summary>
    ''' Reads only the first row of the settings file, and each field overwrites the form and Main
    ''' globals only when it is not null. Credentials are decrypted with Security.UnprotectText so
    ''' LogIn can use them without typing. Any exception is logged and stops the remaining fields
    ''' from loading.
    ''' </summary>
    Private Sub GetSettings()
        Try
            Dim fiInfo As FileInfo = New FileInfo(ConfigPathname)

            If fiInfo.Exists Then

                Dim dsSettings As New Settings

                dsSettings.ReadXml(ConfigPathname, XmlReadMode.IgnoreSchema)

                ' A file with no rows sets nothing, not even the 30-minute default, so
                ' Main.iLogOFFTime keeps its previous value.
                If dsSettings.Main.Rows.Count > 0 Then

                    Dim drSettings As Settings.MainRow
                    drSettings = dsSettings.Main.Rows(0)

                    If drSettings.IsUsernameNull = False Then
                        Me.txtUsername.Text = Security.UnprotectText(drSettings.Username)
                        Main.gUserName = Me.txtUsername.Text
                    End If

                    If drSettings.IsPasswordNull = False Then
                        Me.txtPassword.Text = Security.UnprotectText(drSettings.Password)
                        Main.gPassword = Me.txtPassword.Text
                    End If

                    If drSettings.IsLogOFFTimeNull = False Then
                        Me.cmbLogOFFTime.Text = drSettings.LogOFFTime
                        ' The value is minutes, since mainTimer_Tick multiplies it by 60. A
                        ' non-numeric value makes CInt throw into the Catch, and the remaining
                        ' fields are then skipped.
                        Main.iLogOFFTime = CInt(Me.cmbLogOFFTime.Text)
                    Else
                        Me.cmbLogOFFTime.Text = "30"
                        Main.iLogOFFTime = 30
                    End If

                    If drSettings.IsRememberMENull = False Then
                        Me.chkRemember.Checked = drSettings.RememberME
                    End If

                    'proxy setting
                    If drSettings.IsProxyUserNameNull = False Then Main.gProxyUserName = drSettings.ProxyUserName
                    ' Of the proxy fields, only the password goes through UnprotectText, matching
                    ' btnOk_Click, which protects only that proxy field.
                    If drSettings.IsProxyPasswordNull = False Then Main.gProxyPassword = Security.UnprotectText(drSettings.ProxyPassword)
                    If drSettings.IsProxyDomainNull = False Then Main.gProxyDomain = drSettings.ProxyDomain
                    If drSettings.IsProxyPortNull = False Then Main.gProxyPort = drSettings.ProxyPort
                    If drSettings.IsProxyIP1Null = False Then Main.gProxyIP1 = drSettings.ProxyIP1
                    If drSettings.IsProxyIP2Null = False Then Main.gProxyIP2 = drSettings.ProxyIP2
                    If drSettings.IsProxyIP3Null = False Then Main.gProxyIP3 = drSettings.ProxyIP3
                    If drSettings.IsProxyIP4Null = False Then Main.gProxyIP4 = drSettings.ProxyIP4


                End If

            Else
                'if no settings about log off is saved set to default 30 min
                Me.cmbLogOFFTime.Text = "30"
                Main.iLogOFFTime = 30
            End If
        Catch ex As Exception
            Dim sSource As String = ex.Source.ToString + " | frmAlert.GetSettings"
            WebService.LogError("NorbeLia", ex.ToString, ex.Message.ToString, sSource)
        End Try
    End Sub

    Private Sub frmAlert_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblVersion.Text = Application.ProductVersion
        ' Loading only fills fields and globals; no login happens here.
        Call GetSettings()
    End Sub
#End Region

#Region "Login Related Function"

    ''' <summary>
    ''' Login to WelbeRioCHAT service
    ''' returns true if successful login
    ''' </summary>
    ''' <returns>Boolean: true-success, false-failed</returns>
    Private Function LogIn() As Boolean

        ' The order is a connectivity check, then credential validation (which reports a failure
        ' code through errType), then LogMeOn. Only full success sets bOnline, starts mainTimer
        ' polling and runs the version check.
        If Main.IsConnectionAvailable Then
            Dim errType As Integer
            If WebService.ValidateLogin(errType) Then
                If WebService.LogMeOn Then
                    SwitchIcon(IconType.LoggedON)
                    Main.bOnline = True
                    Me.lblMessage.Text = ""
                    Me.mainTimer.Enabled = True
                    Main.CheckVersion()
                    Return True
                Else
                    Main.bOnline = False
                    Me.mainTimer.Enabled = False
                    SwitchIcon(IconType.LoggedOFF)
                    Return False
                End If
            Else
                Main.bOnline = False
                Me.mainTimer.Enabled = False

                ' Only codes 1, 2 and 4 bring the form up. For example, errType 2 shows "Login
                ' Failed", while an unlisted code such as 3 returns False with the form still
                ' hidden and only the flag and timer cleared.
                Select Case errType
                    Case 1
                        ShowMe()
                    Case 2
                        Me.lblMessage.Text = "Login Failed"
                        ShowMe()
                    Case 4
                        Me.lblMessage.Text = "Can't connect to WelbeRioCHAT Service."
                        ShowMe()
                End Select

                Return False
            End If
        Else
            Me.lblMessage.Text = "You are not connected to the internet"
            Me.ShowMe()
            Me.mainTimer.Enabled = False

            Main.bOnline = False
            Return False
        End If

    End Function

    ''' <summary>
    ''' Logout from WelbeRioCHAT service
    ''' </summary>
    ''' <returns>Boolean: true-success, false-failed</returns>
    Private Function LogOut() As Boolean

        ' Every path stops mainTimer and shows the offline icon, but only a successful LogMeOff
        ' clears bOnline and returns True.
        If Main.IsConnectionAvailable Then
            ' bLoggedIN is set by extraTimer_Tick, not by LogIn, so a logout right after login
            ' still returns False until that timer has confirmed the operator online.
            If Main.bLoggedIN Then
                If WebService.LogMeOff Then
                    SwitchIcon(IconType.LoggedOFF)
                    Main.bOnline = False
                    Me.mainTimer.Enabled = False
                    Return True
                Else
                    SwitchIcon(IconType.LoggedOFF)
                    Me.mainTimer.Enabled = False
                    Return False
                End If
            Else
                SwitchIcon(IconType.LoggedOFF)
                Me.mainTimer.Enabled = False
                Return False
            End If
        Else
            SwitchIcon(IconType.LoggedOFF)
            Me.mainTimer.Enabled = False
            Return False
        End If


    End Function

    ''' <summary>
    ''' Stops polling and shows the offline icon, but leaves bOnline and bLoggedIN untouched.
    ''' </summary>
    Public Sub DisableTimer()
        Me.mainTimer.Enabled = False
        SwitchIcon(IconType.LoggedOFF)
    End Sub

#End Region

#Region "Alert Icon Related Event"
    ''' <summary>
    ''' Double-clicking the icon and the open menu item call the same login routine.
    ''' </summary>
    Private Sub nfiAlert_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles nfiAlert.DoubleClick
        'goto login page
        WebService.WelbeRioCHATLogin()
    End Sub
#End Region


    Private Sub mnuOpenWelbeRioCHAT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenWelbeRioCHAT.Click
        'goto login page
        WebService.WelbeRioCHATLogin()
    End Sub

    Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        WebService.IENavigate1("http://www.chatvendor.example/alerter/")
    End Sub


    ''' <summary>
    ''' The idle check comes first. With iLogOFFTime 30 the limit is 1800 seconds, so 1801 idle
    ''' seconds log out and end the tick. The five checks then run in a fixed order, and the first
    ''' that returns True clears the message and ends the tick, so later checks wait for the next
    ''' tick. The same errType variable is passed to every check.
    ''' </summary>
    Private Sub mainTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mainTimer.Tick
        If clsIdle.IdleTimeInSecs > (Main.iLogOFFTime * 60) Then
            LogOut()
            Exit Sub
        End If

        Dim errType As Integer
        If WebService.HasNewChatters(errType) Then
            Me.lblMessage.Text = ""
            Exit Sub
        Else
            ' The code treats 13 as a connection failure here. After DisableTimer, the remaining
            ' checks still run in this tick, and a later one returning True would clear the
            ' "Connection Failed" message.
            If errType = 13 Then  'connection failed
                DisableTimer()
                Me.lblMessage.Text = "Connection Failed"
            End If
        End If

        If WebService.HasNewChatterMessages(errType) Then
            Me.lblMessage.Text = ""
            Exit Sub
        Else
            If errType = 13 Then  'connection failed
                DisableTimer()
                Me.lblMessage.Text = "Connection Failed"
            End If
        End If

        If WebService.HasCallsRequested(errType) Then
            Me.lblMessage.Text = ""
            Exit Sub
        Else
            If errType = 13 Then  'connection failed
                DisableTimer()
                Me.lblMessage.Text = "Connection Failed"
            End If
        End If

        If WebService.HasNewOperatorMessages(errType) Then
            Me.lblMessage.Text = ""
            Exit Sub
        Else
            If errType = 13 Then  'connection failed
                DisableTimer()
                Me.lblMessage.Text = "Connection Failed"
            End If
        End If

        If WebService.HasNewAnnouncements(errType) Then
            Me.lblMessage.Text = ""
            Exit Sub
        Else
            If errType = 13 Then  'connection failed
                DisableTimer()
                Me.lblMessage.Text = "Connection Failed"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both fields must be non-blank after trimming before anything is stored or sent.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Cursor = Cursors.WaitCursor
        If Trim(Me.txtUsername.Text) = "" Or Trim(Me.txtPassword.Text) = "" Then
            MsgBox("Please make sure that both Username and Password are filled in.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "NorbeLia - Warning")
            Me.Cursor = Cursors.Default
            Exit Sub
        Else
            ' Appending "" guarantees a String even if Text were Nothing. The globals are set
            ' before saving, so LogIn uses the typed values even when the text boxes are cleared
            ' below.
            Main.gUserName = Me.txtUsername.Text & ""
            Main.gPassword = Me.txtPassword.Text & ""
            Main.bRememberME = Me.chkRemember.Checked
            ' Cleared before every login attempt from this button.
            WebService.bProxyAdded = False

            Try
                ' Parsed before the save branch; a non-numeric entry throws into the Catch,
                ' skipping both the save and the login.
                Main.iLogOFFTime = CInt(Me.cmbLogOFFTime.Text)
                ' A fresh dataset holding one new row is written over the whole file, so only the
                ' row built here survives.
                If Me.chkRemember.Checked Then
                    'save in config file
                    Dim dsSettings As New Settings

                    'create new login settings entry
                    Dim drSettings As Settings.MainRow
                    drSettings = dsSettings.Main.NewMainRow

                    drSettings.Username = Security.ProtectText(Me.txtUsername.Text)

                    drSettings.Password = Security.ProtectText(Me.txtPassword.Text)

                    drSettings.RememberME = "1"
                    drSettings.LogOFFTime = CInt(Me.cmbLogOFFTime.Text)

                    'save as well the proxy info
                    drSettings.ProxyDomain = Main.gProxyDomain
                    drSettings.ProxyIP1 = Main.gProxyIP1
                    drSettings.ProxyIP2 = Main.gProxyIP2
                    drSettings.ProxyIP3 = Main.gProxyIP3
                    drSettings.ProxyIP4 = Main.gProxyIP4
                    ' Appending "" passes an empty string rather than Nothing to ProtectText when
                    ' no proxy password was set.
                    drSettings.ProxyPassword = Security.ProtectText(Main.gProxyPassword & "")
                    drSettings.ProxyPort = Main.gProxyPort
                    drSettings.ProxyUserName = Main.gProxyUserName

                    dsSettings.Main.AddMainRow(drSettings)

                    dsSettings.WriteXml(ConfigPathname, XmlWriteMode.IgnoreSchema)
                Else
                    'clear saved settings in config file
                    Dim fiInfo As FileInfo = New FileInfo(ConfigPathname)

                    If fiInfo.Exists Then

                        Dim dsSettings As New Settings

                        dsSettings.ReadXml(ConfigPathname, XmlReadMode.IgnoreSchema)


                        If dsSettings.Main.Rows.Count > 0 Then

                            Dim drSettings As Settings.MainRow
                            drSettings = dsSettings.Main.Rows(0)
                            If drSettings.IsUsernameNull = False Then
                                drSettings.SetUsernameNull()
                            End If

                            If drSettings.IsPasswordNull = False Then
                                drSettings.SetPasswordNull()
                            End If

                            If drSettings.IsRememberMENull = False Then
                                drSettings.SetRememberMENull()
                            End If


                            If drSettings.IsLogOFFTimeNull = False Then
                                drSettings.SetLogOFFTimeNull()
                            End If

                            If drSettings.IsProxyDomainNull = False Then
                                drSettings.SetProxyDomainNull()
                            End If

                            If drSettings.IsProxyUserNameNull = False Then
                                drSettings.SetProxyUserNameNull()
                            End If

                            If drSettings.IsProxyPasswordNull = False Then
                                drSettings.SetProxyPasswordNull()
                            End If

                            If drSettings.IsProxyPortNull = False Then
                                drSettings.SetProxyPortNull()
                            End If

                            If drSettings.IsProxyIP1Null = False Then
                                drSettings.SetProxyIP1Null()
                            End If

                            If drSettings.IsProxyIP2Null = False Then
                                drSettings.SetProxyIP2Null()
                            End If

                            If drSettings.IsProxyIP3Null = False Then
                                drSettings.SetProxyIP3Null()
                            End If

                            If drSettings.IsProxyIP4Null = False Then
                                drSettings.SetProxyIP4Null()
                            End If

                            dsSettings.WriteXml(ConfigPathname, XmlWriteMode.IgnoreSchema)
                        End If


                    End If
                    ' The text boxes are cleared even when no file existed.
                    Me.txtUsername.Text = ""
                    Me.txtPassword.Text = ""
                End If

                ' On failure the form stays visible for correction; on success it hides. Exit Try
                ' falls through to the cursor reset.
                If LogIn() = False Then
                    SwitchIcon(IconType.LoggedOFF)
                    Exit Try
                Else
                    Me.Hide()
                End If
            Catch ex As Exception
                Dim sSource As String = ex.Source.ToString + " | frmAlert.Ok_Click"
                WebService.LogError("NorbeLia", ex.ToString, ex.Message.ToString, sSource)
            End Try
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' The form is hidden rather than closed, so it and the tray icon stay alive.
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Reconciles the displayed state with the server's view of the operator. The tooltip text,
    ''' compared case-insensitively, records which state is shown, so the icon, mainTimer and
    ''' bLoggedIN change only on a transition. A gOperatorID of 0 or less always forces offline.
    ''' </summary>
    Private Sub extraTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles extraTimer.Tick
        If Main.gOperatorID > 0 Then
            Dim iStatus As Integer

            If WebService.IsOperatorOnline(iStatus) Then
                If nfiAlert.Text.ToUpper <> ("WelbeRioCHAT (" & Main.gUserName & ") - Online").ToUpper Then
                    SwitchIcon(IconType.LoggedON)
                    Me.mainTimer.Enabled = True
                    Main.bLoggedIN = True
                End If
            Else
                ' An iStatus of 13 leaves the current display alone, so a failed status query does
                ' not flip the icon to offline.
                If nfiAlert.Text.ToUpper <> ("WelbeRioCHAT (" & Main.gUserName & ") - Offline").ToUpper And iStatus <> 13 Then
                    SwitchIcon(IconType.LoggedOFF)
                    Me.mainTimer.Enabled = False
                    Main.bLoggedIN = False
                End If
            End If
        Else
            If nfiAlert.Text.ToUpper <> ("WelbeRioCHAT (" & Main.gUserName & ") - Offline").ToUpper Then
                SwitchIcon(IconType.LoggedOFF)
                Me.mainTimer.Enabled = False
                Main.bLoggedIN = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' A new window is created on every click and shown modeless, so several can be open at once.
    ''' Proxy values reach the settings file only when btnOk_Click saves the Main globals.
    ''' </summary>
    Private Sub lnkProxy_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkProxy.LinkClicked
        Dim frmProxy As ProxySetup = New ProxySetup
        frmProxy.Show()
    End Sub
End Class
