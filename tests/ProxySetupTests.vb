Imports System.Net
Imports System.Net.Sockets

Public Class ProxySetupTests
    Inherits AlertTest

    <Fact>
    Public Sub ProxyWindowSetsTheProxyOfTheNextSignIn()
        StandIn.Start()
        ' A proxy that notes the first request line it is sent, then closes.
        Dim proxy As New TcpListener(IPAddress.Loopback, 0)
        ' Port 0 lets the system choose a free port, which LocalEndpoint gives back when the port
        ' box is filled.
        proxy.Start()
        Dim sRequest As String = Nothing
        proxy.BeginAcceptTcpClient(Sub(result)
                                       Using client As TcpClient = proxy.EndAcceptTcpClient(result)
                                           ' A request sent through a proxy names the full URL in
                                           ' its request line, and that is what the assertion
                                           ' below compares.
                                           sRequest = New StreamReader(client.GetStream()).ReadLine()
                                       End Using
                                       proxy.Stop()
                                   End Sub, Nothing)
        ' Nothing for a loopback address goes through a proxy: the service gets an outside name.
        Dim sUrl As String = StandIn.Client.Url
        StandIn.Client.Url = "http://welberio.invalid/NorbeLia.asmx"
        Try
            Dim setup As New ProxySetup
            setup.Show()
            setup.txtProxyIP1.Text = "127"
            setup.txtProxyIP2.Text = "0"
            setup.txtProxyIP3.Text = "0"
            setup.txtProxyIP4.Text = "1"
            setup.txtProxyPort.Text = CStr(CType(proxy.LocalEndpoint, IPEndPoint).Port)
            setup.txtProxyUserName.Text = "proxyuser"
            setup.btnOk.PerformClick()
            Assert.False(setup.Visible)
            Assert.Equal("127", Main.gProxyIP1)
            Assert.Equal("1", Main.gProxyIP4)
            Assert.Equal("proxyuser", Main.gProxyUserName)

            ' NewAlert deletes the settings file and clears the sign-in globals but leaves the
            ' proxy fields alone, so the values set above reach this sign-in.
            Dim form As frmAlert = NewAlert()
            SignIn(form, StandIn.UserName, StandIn.Password)
            ' sRequest is set on the accept callback's thread, hence the wait.
            Assert.True(WaitFor(Function() sRequest IsNot Nothing, 10))
            Assert.Equal("POST http://welberio.invalid/NorbeLia.asmx HTTP/1.1", sRequest)
            ' The fake proxy closes without answering, so the sign-in ends with the cannot-connect
            ' message.
            Assert.Equal("Can't connect to WelbeRioCHAT Service.", form.lblMessage.Text)
        Finally
            ' Restored in Finally, even when an assert fails, because StandIn.Client is shared
            ' with later tests.
            StandIn.Client.Url = sUrl
            Main.gProxyIP1 = Nothing
            proxy.Stop()
        End Try
    End Sub

End Class
