''' <summary>
''' Browser form whose caption becomes the page title after each wbOperator navigation.
''' </summary>
Public Class frmWebBrowser

    Private Sub wbOperator_Navigated(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles wbOperator.Navigated
        Me.Text = wbOperator.Document.Title
    End Sub

End Class
