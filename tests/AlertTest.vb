''' <summary>
''' The steps the tests share. Every form a test opens is disposed after it, on the test's thread:
''' Mono cannot finalize them when the tests' domain unloads.
''' </summary>
Public MustInherit Class AlertTest
    Implements IDisposable

    Private Shared ReadOnly oForms As New List(Of Form)

    ''' <summary>Runs the message loop until the condition holds or the seconds are over.</summary>
    Public Shared Function WaitFor(ByVal condition As Func(Of Boolean), ByVal dSeconds As Double) As Boolean
        Dim dtUntil As DateTime = DateTime.Now.AddSeconds(dSeconds)
        Do Until condition() OrElse DateTime.Now > dtUntil
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return condition()
    End Function

    ''' <summary>A new frmAlert, loaded with no remembered settings and no one signed in.</summary>
    Public Shared Function NewAlert() As frmAlert
        File.Delete(Application.ExecutablePath & ".Settings")
        Main.gUserName = Nothing
        Main.gPassword = Nothing
        Main.gOperatorID = 0
        Main.bLoggedIN = False
        Dim form As New frmAlert
        oForms.Add(form)
        form.Show()
        Return form
    End Function

    ''' <summary>Signs in through the settings window's OK, as the operator does.</summary>
    Public Shared Sub SignIn(ByVal form As frmAlert, ByVal sUserName As String, ByVal sPassword As String)
        form.mnuSettings.PerformClick()
        form.txtUsername.Text = sUserName
        form.txtPassword.Text = sPassword
        form.btnOk.PerformClick()
    End Sub

    ''' <summary>The open notification that shows this label, if any.</summary>
    Public Shared Function FindNotification(ByVal sLabel As String) As Notification
        Dim found As Notification = Nothing
        WaitFor(Function()
                    found = Application.OpenForms.OfType(Of Notification).FirstOrDefault(Function(n) n.lblInfo.Text = sLabel)
                    Return found IsNot Nothing
                End Function, 5)
        Return found
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        oForms.AddRange(Application.OpenForms.Cast(Of Form))
        For Each form As Form In oForms
            form.Dispose()
        Next
        oForms.Clear()
    End Sub

End Class
