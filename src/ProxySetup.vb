''' <summary>
''' Lets the user view and change the proxy settings kept in the fields of Main. Loading copies each
''' field into its text box. OK copies every box back and closes, while Cancel closes without
''' copying, so any edits are discarded. The address arrives in four separate parts. All values pass
''' as plain text with no check, and the form keeps no state of its own.
''' </summary>
Public Class ProxySetup

    Private Sub ProxySetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.txtProxyIP1.Text = Main.gProxyIP1
        Me.txtProxyIP2.Text = Main.gProxyIP2
        Me.txtProxyIP3.Text = Main.gProxyIP3
        Me.txtProxyIP4.Text = Main.gProxyIP4
        Me.txtProxyPort.Text = Main.gProxyPort
        Me.txtProxyUserName.Text = Main.gProxyUserName
        Me.txtProxyPassword.Text = Main.gProxyPassword
        Me.txtProxyDomain.Text = Main.gProxyDomain
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Main.gProxyIP1 = Me.txtProxyIP1.Text
        Main.gProxyIP2 = Me.txtProxyIP2.Text
        Main.gProxyIP3 = Me.txtProxyIP3.Text
        Main.gProxyIP4 = Me.txtProxyIP4.Text
        Main.gProxyPort = Me.txtProxyPort.Text
        Main.gProxyUserName = Me.txtProxyUserName.Text
        Main.gProxyPassword = Me.txtProxyPassword.Text
        Main.gProxyDomain = Me.txtProxyDomain.Text
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

End Class
