' Handles the chat client's remote service calls and shows the operator page in the embedded
' browser. Each service call first checks IsConnectionAvailable, then calls AddProxy on the shared
' oService, then sends the encrypted user name and password, with gOperatorID in most calls.
' ValidateLogin stores gOperatorID and sets bLoggedIN. Until bLoggedIN is True, the polling
' functions and LogMeOn/LogMeOff return at once. When a poll gets a positive count, it sets
' gLinkType and calls Notify. Each caught exception is passed to LogError, which reports it back
' to the same service.
Option Strict Off
Option Explicit On

Imports System.Net

Module WebService

    '-----> THIS IS THE BASIC +DEEP+ PROXY CONFIGURATION!
    Private oService As New zazachat.talvator.NorbeLia
    ''' <summary>
    ''' Set once a proxy has been attached. After that AddProxy does nothing, so changing the gProxy
    ''' settings later has no effect on oService unless this public flag is cleared first.
    ''' </summary>
    Public bProxyAdded As Boolean = False
    ''' <summary>
    ''' The service is taken as Object, so the Proxy assignment is bound at run time under Option
    ''' Strict Off. When gProxyIP1 is empty, nothing is set up; the &amp; "" makes a Nothing value
    ''' measure as an empty string.
    ''' </summary>
    Public Sub AddProxy(ByRef oZService As Object)
        If Len(gProxyIP1 & "") > 0 Then
            If bProxyAdded = False Then
                '----> FOR ADVANCED PROXIES ONLY OUTSIDE PROXY!
                Dim proxyCredentials As System.Net.NetworkCredential = _
                   New System.Net.NetworkCredential(gProxyUserName, gProxyPassword, gProxyDomain)

                Dim myProxy As System.Net.WebProxy
                Dim mySurfProxy As String = gProxyIP1 & "." & gProxyIP2 & "." & gProxyIP3 & "." & gProxyIP4
                ' A port such as "" or "abc" falls back to "80", and that fallback is written back
                ' into gProxyPort. A numeric text such as "8080" goes to CInt as it stands.
                If IsNumeric(gProxyPort) = False Then gProxyPort = "80"
                myProxy = New System.Net.WebProxy(mySurfProxy, CInt(gProxyPort))

                ' Credentials are attached only when the user name, password and domain are all
                ' non-empty. If any one of them is empty, the proxy is used without credentials.
                ' And evaluates all three comparisons.
                If Not gProxyUserName = "" And Not gProxyPassword = "" And Not gProxyDomain = "" Then
                    myProxy.Credentials = proxyCredentials
                End If
                oZService.Proxy = myProxy

                ' Clearing these locals does not remove the proxy, because oZService.Proxy still
                ' holds the WebProxy.
                proxyCredentials = Nothing
                myProxy = Nothing
                bProxyAdded = True
            End If
        End If
    End Sub
    '==================================================================================================================================
    '==================================================================================================================================
    '==================================================================================================================================
    '==================================================================================================================================
    '==================================================================================================================================
    '==================================================================================================================================
    '==================================================================================================================================
    '==================================================================================================================================
    '==================================================================================================================================
    '==================================================================================================================================
    '==================================================================================================================================
    '==================================================================================================================================
    '==================================================================================================================================
    '==================================================================================================================================
    '==================================================================================================================================
    '==================================================================================================================================
    '==================================================================================================================================
    '==================================================================================================================================
    '==================================================================================================================================
    '               WEB SERVICES CALLS
    '==================================================================================================================================
    '==================================================================================================================================
    '==================================================================================================================================
    '==================================================================================================================================
    '==================================================================================================================================
    '==================================================================================================================================
    '==================================================================================================================================
    '==================================================================================================================================
    Public Function ValidateLogin(ByRef iStatus As Integer) As Boolean
        ' Reports the outcome through iStatus: 1 when the user name or password is empty, 2 when
        ' the service returns an ID of zero or less, 3 on success, 4 when the call throws, and 5
        ' when no connection is available. The empty check comes first, so no request is sent
        ' without both values.
        If gUserName = "" Or gPassword = "" Then
            ValidateLogin = False
            iStatus = 1
            Exit Function
        End If
        If IsConnectionAvailable() Then
            Try
                AddProxy(oService)
                ' The returned operator ID is kept in gOperatorID and sent by the later calls.
                ' Both credentials are encrypted with the same seed text before sending.
                gOperatorID = oService.ValidateLogin(Security.EncryptText(gUserName, "ENCRYPTION_SEED"), Security.EncryptText(gPassword, "ENCRYPTION_SEED"))
                If gOperatorID > 0 Then
                    iStatus = 3
                    ValidateLogin = True
                    ' bLoggedIN gates the polling functions and LogMeOn/LogMeOff. A later rejected
                    ' login clears it again.
                    bLoggedIN = True
                Else
                    iStatus = 2
                    ValidateLogin = False
                    bLoggedIN = False
                    Exit Function
                End If
            Catch ex As Exception
                ' Every catch in this module builds the same note: the exception's Source, then
                ' the module and method name. That note is passed to LogError together with the
                ' full exception text and the message.
                Dim sSource As String = ex.Source.ToString & " | WebService.ValidateLogin"
                LogError("NorbeLia", ex.ToString, ex.Message.ToString, sSource)
                ' On an exception, bLoggedIN and gOperatorID keep whatever values they had before,
                ' unlike the rejected case.
                ValidateLogin = False
                iStatus = 4
                Exit Function
            End Try
        Else
            iStatus = 5
            ValidateLogin = False
            Exit Function
        End If
    End Function
    '==================================================================================================================================
    '==================================================================================================================================
    '==================================================================================================================================
    '==================================================================================================================================
    '==================================================================================================================================
    '==================================================================================================================================
    '==================================================================================================================================
    '==================================================================================================================================
    '==================================================================================================================================
    '==================================================================================================================================
    '==================================================================================================================================
    Public Function WelbeRioCHATLogin() As Boolean
        ' Returns whether the browser form is visible after the attempt. Without a connection
        ' IENavigate does nothing, so the result is just the visibility the form already had.
        IENavigate("http://livechat.example/livechatclient/livechatoperator/")
        WelbeRioCHATLogin = frmWebBrowser.Visible
    End Function
    ''' <summary>
    ''' Declared without an As clause, so under Option Strict Off it returns Object. It never
    ''' assigns a result, so callers get Nothing. It sets the browser URL and then shows the form
    ''' sized to the primary screen minus 100 pixels, 50 pixels from the top and left. For example,
    ''' a 1920 x 1080 screen gives 1820 x 980 at (50, 50).
    ''' </summary>
    Public Function IENavigate(ByVal sUrl As String)
        If IsConnectionAvailable() = True Then
            ' Built outside the Try, so a text that UriBuilder rejects raises to the caller
            ' instead of reaching LogError. A text without a scheme is given one by UriBuilder.
            Dim url = New UriBuilder(sUrl)
            Try
                frmWebBrowser.wbOperator.Url = url.Uri
                frmWebBrowser.Show()
                frmWebBrowser.Width = Screen.PrimaryScreen.Bounds.Width - 100
                frmWebBrowser.Height = Screen.PrimaryScreen.Bounds.Height - 100
                frmWebBrowser.Top = 50
                frmWebBrowser.Left = 50
            Catch ex As Exception
                Dim sSource As String = ex.Source.ToString & " | WebService.IENavigate"
                LogError("NorbeLia", ex.ToString, ex.Message.ToString, sSource)
            Finally
                ' This only drops the local reference; the browser keeps the Uri it was given.
                If Not url Is Nothing Then
                    url = Nothing
                End If
            End Try
        End If
    End Function
    ''' <summary>
    ''' Same steps and sizing as IENavigate; only the source name written to the log differs.
    ''' </summary>
    Public Function IENavigate1(ByVal sUrl As String)
        If IsConnectionAvailable() = True Then
            Dim url = New UriBuilder(sUrl)
            Try
                frmWebBrowser.wbOperator.Url = url.Uri
                frmWebBrowser.Show()
                frmWebBrowser.Width = Screen.PrimaryScreen.Bounds.Width - 100
                frmWebBrowser.Height = Screen.PrimaryScreen.Bounds.Height - 100
                frmWebBrowser.Top = 50
                frmWebBrowser.Left = 50
            Catch ex As Exception
                Dim sSource As String = ex.Source.ToString & " | WebService.IENavigate1"
                LogError("NorbeLia", ex.ToString, ex.Message.ToString, sSource)
            Finally
                If Not url Is Nothing Then
                    url = Nothing
                End If
            End Try
        End If
    End Function
    '»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»
    '  IF CONNECTION IS NOT AVAILABLE CAUSING EXCEPTION ERROR
    '  "AN ERROR OCCURRED WHEN TRYING TO CONNECT TO WEBSERVICE..."
    '»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»
    Public Function IsOperatorOnline(ByRef iStatus As Integer) As Boolean
        ' Returns the service's answer as it comes. iStatus is written only when the call throws,
        ' with 13. A missing connection gives False and leaves iStatus untouched.
        If IsConnectionAvailable() = True Then
            Try
                AddProxy(oService)
                ' bLoggedIN is not checked here, so before login this sends whatever gOperatorID
                ' holds.
                IsOperatorOnline = oService.IsOperatorOnline(gOperatorID, Security.EncryptText(gUserName, "ENCRYPTION_SEED"), Security.EncryptText(gPassword, "ENCRYPTION_SEED"))
            Catch ex As Exception
                IsOperatorOnline = False
                iStatus = 13
                Dim sSource As String = ex.Source.ToString & " | WebService.IsOperatorOnline"
                LogError("NorbeLia", ex.ToString, ex.Message.ToString, sSource)
            End Try
        Else
            IsOperatorOnline = False
        End If
    End Function
    '»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»
    '  IF CONNECTION IS NOT AVAILABLE CAUSING EXCEPTION ERROR
    '  "AN ERROR OCCURRED WHEN TRYING TO CONNECT TO WEBSERVICE..."
    '»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»
    Public Function HasNewChatters(ByRef iSpecialStatus As Integer) As Boolean
        ' Returns False at once, without a request, until ValidateLogin has set bLoggedIN. In that
        ' case iSpecialStatus stays untouched.
        If bLoggedIN = False Then
            HasNewChatters = False
            Exit Function
        End If
        If IsConnectionAvailable() = True Then
            ' Reset to 0 before the request, so a 13 left by an earlier missed connection is
            ' cleared once the connection is back.
            iSpecialStatus = 0
            Try
                AddProxy(oService)
                ' Any count above zero counts as new chatters; zero or less gives False. gURL,
                ' gLabelText and gLinkText are passed in this order, with the encrypted
                ' credentials last.
                If oService.HasNewChatters(gOperatorID, gURL, gLabelText, gLinkText, Security.EncryptText(gUserName, "ENCRYPTION_SEED"), Security.EncryptText(gPassword, "ENCRYPTION_SEED")) > 0 Then
                    ' gLinkType is set first, so it already holds the chat link type when Notify
                    ' runs.
                    gLinkType = LinkType.WelbeRioCHAT
                    Notify()
                    HasNewChatters = True
                    Exit Function
                Else
                    HasNewChatters = False
                    Exit Function
                End If
            Catch ex As Exception
                ' After a logged exception the function ends with its default False, and
                ' iSpecialStatus stays at 0.
                Dim sSource As String = ex.Source.ToString & " | WebService.HasNewChatters"
                LogError("NorbeLia", ex.ToString, ex.Message.ToString, sSource)
            End Try
        Else
            ' 13 means no connection for the polling functions. IsOperatorOnline uses the same
            ' value for a failed call.
            iSpecialStatus = 13
            Exit Function
        End If
    End Function
    '»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»
    '  IF CONNECTION IS NOT AVAILABLE CAUSING EXCEPTION ERROR
    '  "AN ERROR OCCURRED WHEN TRYING TO CONNECT TO WEBSERVICE..."
    '»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»
    Public Function HasNewChatterMessages(ByRef iSpecialStatus As Integer) As Boolean
        ' Same login gate, status reset and error handling as HasNewChatters.
        If bLoggedIN = False Then
            HasNewChatterMessages = False
            Exit Function
        End If
        If IsConnectionAvailable() = True Then
            iSpecialStatus = 0
            Try
                AddProxy(oService)
                ' Same argument order as HasNewChatters; a count above zero means new messages.
                If oService.HasNewChatterMessages(gOperatorID, gURL, gLabelText, gLinkText, Security.EncryptText(gUserName, "ENCRYPTION_SEED"), Security.EncryptText(gPassword, "ENCRYPTION_SEED")) > 0 Then
                    gLinkType = LinkType.WelbeRioCHAT
                    ' Notify is skipped while any window title contains "WelbeRio Chat |". With
                    ' both flags False the lookup neither focuses nor closes that window. The
                    ' function still returns True.
                    If IsWelbeRioWEBOpen("WelbeRio Chat |", False, False) = False Then
                        Notify()
                    End If
                    HasNewChatterMessages = True
                    Exit Function
                Else
                    HasNewChatterMessages = False
                    Exit Function
                End If
            Catch ex As Exception
                Dim sSource As String = ex.Source.ToString & " | WebService.HasNewChatterMessages"
                LogError("NorbeLia", ex.ToString, ex.Message.ToString, sSource)
            End Try
        Else
            iSpecialStatus = 13
            Exit Function
        End If
    End Function
    '»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»
    '  IF CONNECTION IS NOT AVAILABLE CAUSING EXCEPTION ERROR
    '  "AN ERROR OCCURRED WHEN TRYING TO CONNECT TO WEBSERVICE..."
    '»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»
    Public Function HasNewOperatorMessages(ByRef iSpecialStatus As Integer) As Boolean
        ' Same gate and status handling as HasNewChatters. Unlike HasNewChatterMessages, it calls
        ' Notify on every positive count, whatever windows are open.
        If bLoggedIN = False Then
            HasNewOperatorMessages = False
            Exit Function
        End If
        If IsConnectionAvailable() = True Then
            iSpecialStatus = 0
            Try
                AddProxy(oService)
                ' The count from the service is compared only against zero; its size is not used.
                If oService.HasNewOperatorMessages(gOperatorID, gURL, gLabelText, gLinkText, Security.EncryptText(gUserName, "ENCRYPTION_SEED"), Security.EncryptText(gPassword, "ENCRYPTION_SEED")) > 0 Then
                    gLinkType = LinkType.WelbeRioCHAT
                    Notify()
                    HasNewOperatorMessages = True
                    Exit Function
                Else
                    HasNewOperatorMessages = False
                    Exit Function
                End If
            Catch ex As Exception
                Dim sSource As String = ex.Source.ToString & " | WebService.HasNewOperatorMessages"
                LogError("NorbeLia", ex.ToString, ex.Message.ToString, sSource)
            End Try
        Else
            iSpecialStatus = 13
            Exit Function
        End If
    End Function
    '»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»
    '  IF CONNECTION IS NOT AVAILABLE CAUSING EXCEPTION ERROR
    '  "AN ERROR OCCURRED WHEN TRYING TO CONNECT TO WEBSERVICE..."
    '»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»
    Public Function HasNewAnnouncements(ByRef iSpecialStatus As Integer) As Boolean
        ' Same login gate and status reset as the other polls.
        If bLoggedIN = False Then
            HasNewAnnouncements = False
            Exit Function
        End If
        If IsConnectionAvailable() = True Then
            iSpecialStatus = 0
            Try
                AddProxy(oService)
                ' Here gLabelText is passed before gURL, unlike the other polls, and a positive
                ' count sets gLinkType to Other instead of the chat link type.
                If oService.HasNewAnnouncements(gOperatorID, gLabelText, gURL, gLinkText, Security.EncryptText(gUserName, "ENCRYPTION_SEED"), Security.EncryptText(gPassword, "ENCRYPTION_SEED")) > 0 Then
                    gLinkType = LinkType.Other
                    Notify()
                    HasNewAnnouncements = True
                    Exit Function
                Else
                    HasNewAnnouncements = False
                    Exit Function
                End If
            Catch ex As Exception
                Dim sSource As String = ex.Source.ToString & " | WebService.HasNewAnnouncements"
                LogError("NorbeLia", ex.ToString, ex.Message.ToString, sSource)
            End Try
        Else
            iSpecialStatus = 13
            Exit Function
        End If
    End Function
    '»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»
    '  IF CONNECTION IS NOT AVAILABLE CAUSING EXCEPTION ERROR
    '  "AN ERROR OCCURRED WHEN TRYING TO CONNECT TO WEBSERVICE..."
    '»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»
    Public Function HasCallsRequested(ByRef iSpecialStatus As Integer) As Boolean
        ' Same gate, status codes and notification as HasNewChatters.
        If bLoggedIN = False Then
            HasCallsRequested = False
            Exit Function
        End If
        If IsConnectionAvailable() = True Then
            iSpecialStatus = 0
            Try
                AddProxy(oService)
                ' A count above zero means at least one requested call; the count itself is
                ' discarded.
                If oService.HasCallsRequested(gOperatorID, gURL, gLabelText, gLinkText, Security.EncryptText(gUserName, "ENCRYPTION_SEED"), Security.EncryptText(gPassword, "ENCRYPTION_SEED")) > 0 Then
                    gLinkType = LinkType.WelbeRioCHAT
                    Notify()
                    HasCallsRequested = True
                    Exit Function
                Else
                    HasCallsRequested = False
                    Exit Function
                End If
            Catch ex As Exception
                Dim sSource As String = ex.Source.ToString & " | WebService.HasCallsRequested"
                LogError("NorbeLia", ex.ToString, ex.Message.ToString, sSource)
            End Try
        Else
            iSpecialStatus = 13
            Exit Function
        End If
    End Function
    '»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»
    '  IF CONNECTION IS NOT AVAILABLE CAUSING EXCEPTION ERROR
    '  "AN ERROR OCCURRED WHEN TRYING TO CONNECT TO WEBSERVICE..."
    '»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»
    Public Function LogMeOff() As Boolean
        ' Returns False without a request unless logged in. Without a connection it also returns
        ' False, the default, and bOnline keeps its value.
        If bLoggedIN = False Then
            LogMeOff = False
            Exit Function
        End If
        If IsConnectionAvailable() = True Then
            Try
                AddProxy(oService)
                ' bOnline is cleared only after the service call returns, and a failed call leaves
                ' it unchanged and gives False. bLoggedIN is not touched here, so the polls still
                ' answer after log off.
                oService.LogMeOff(gOperatorID, Security.EncryptText(gUserName, "ENCRYPTION_SEED"), Security.EncryptText(gPassword, "ENCRYPTION_SEED"))
                LogMeOff = True
                bOnline = False
            Catch ex As Exception
                Dim sSource As String = ex.Source.ToString & " | WebService.LogMeOff"
                LogError("NorbeLia", ex.ToString, ex.Message.ToString, sSource)
            End Try
        End If
    End Function
    '»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»
    '  IF CONNECTION IS NOT AVAILABLE CAUSING EXCEPTION ERROR
    '  "AN ERROR OCCURRED WHEN TRYING TO CONNECT TO WEBSERVICE..."
    '»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»
    Public Function LogMeOn() As Boolean
        ' Mirrors LogMeOff. It needs bLoggedIN, and it sets bOnline True only after the service
        ' call returns. A failed call or a missing connection leaves bOnline as it was and gives
        ' False.
        If bLoggedIN = False Then
            LogMeOn = False
            Exit Function
        End If
        If IsConnectionAvailable() = True Then
            Try
                AddProxy(oService)
                oService.LogMeOn(gOperatorID, Security.EncryptText(gUserName, "ENCRYPTION_SEED"), Security.EncryptText(gPassword, "ENCRYPTION_SEED"))
                LogMeOn = True
                bOnline = True
            Catch ex As Exception
                Dim sSource As String = ex.Source.ToString & " | WebService.LogMeOn"
                LogError("NorbeLia", ex.ToString, ex.Message.ToString, sSource)
            End Try
        End If
    End Function
    '»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»
    '  IF CONNECTION IS NOT AVAILABLE CAUSING EXCEPTION ERROR
    '  "AN ERROR OCCURRED WHEN TRYING TO CONNECT TO WEBSERVICE..."
    '»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»»
    Public Function GetCurrentVersion() As String
        ' bLoggedIN is not checked, so this can run before ValidateLogin. With no connection or a
        ' failed call, the function returns Nothing, so callers must allow for a Nothing string.
        If IsConnectionAvailable() = True Then
            Try
                AddProxy(oService)
                GetCurrentVersion = oService.GetCurrentVersion
            Catch ex As Exception
                Dim sSource As String = ex.Source.ToString & " | WebService.GetCurrentVersion"
                LogError("NorbeLia", ex.ToString, ex.Message.ToString, sSource)
            End Try
        End If
    End Function
    ''' <summary>
    ''' Sends an error report to the same service, with the operator ID and " ____ " put in front of
    ''' notes. For example, operator 42 and the note "X | WebService.LogMeOn" give "42 ____ X |
    ''' WebService.LogMeOn".
    ''' </summary>
    Public Sub LogError(ByVal app As String, ByVal errn As String, _
                            ByVal errdesc As String, ByVal notes As String)
        ' Errors here, including a failing AddProxy or service call, are skipped rather than
        ' raised. This matters because every catch block in the module calls this routine.
        On Error Resume Next
        If IsConnectionAvailable() = True Then
            AddProxy(oService)
            ' gOperatorID is 0 or its last value before a successful login, and it is written as
            ' it stands.
            Dim strNotes As String = gOperatorID.ToString & " ____ " & notes
            oService.LogError(app, errn, errdesc, strNotes)
        End If
    End Sub
End Module
