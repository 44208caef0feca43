Option Explicit On

Imports System.Runtime.InteropServices

''' <summary>
''' The user's idle time, the Windows way: the tick of the last input against Environment.TickCount.
''' </summary>
Public Class clsIdle

    Private Structure LASTINPUTINFO
        Public cbSize As Integer
        Public dwTime As Integer
    End Structure

    Private Declare Function GetLastInputInfo Lib "user32" (ByRef plii As LASTINPUTINFO) As Boolean

    Public Shared Function IdleTimeInSecs() As Integer
        Dim lii As New LASTINPUTINFO
        lii.cbSize = Marshal.SizeOf(lii)
        If GetLastInputInfo(lii) Then
            Return (Environment.TickCount - lii.dwTime) \ 1000
        End If
        Return 0
    End Function

End Class
