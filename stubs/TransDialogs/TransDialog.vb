' Stand-in for the TransDialogs library (a fading dialog base form), which can't be had here.
' Only what Notification uses: a Form whose m_clock fades it in when it loads and out when it
' closes, then lets it close.

Public Class TransDialog
    Inherits Form

    Protected WithEvents m_clock As New Timer With {.Interval = 50}
    Private dOpacity As Double = 1
    Private bFading As Boolean
    Private bFaded As Boolean

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        dOpacity = Opacity
        Opacity = 0
        m_clock.Enabled = True
        MyBase.OnLoad(e)
    End Sub

    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        MyBase.OnFormClosing(e)
        If Not e.Cancel And Not bFaded Then
            e.Cancel = True
            bFading = True
            m_clock.Enabled = True
        End If
    End Sub

    Private Sub m_clock_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_clock.Tick
        If bFading Then
            Opacity = Math.Max(0, Opacity - 0.1)
            If Opacity = 0 Then
                m_clock.Enabled = False
                bFaded = True
                Close()
            End If
        Else
            Opacity = Math.Min(dOpacity, Opacity + 0.1)
            If Opacity = dOpacity Then m_clock.Enabled = False
        End If
    End Sub

End Class
