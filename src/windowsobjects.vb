' Scans running processes for a main window title that contains the given text. It either kills
' the first match, or reports whether a match exists and optionally shows or kills that process.
Option Strict Off
Option Explicit On

Module WindowsObjects
    Declare Function ShowWindow Lib "user32" (ByVal lHwnd As IntPtr, ByVal lCmdShow As Integer) As Boolean
    Declare Function SetActiveWindow Lib "user32" (ByVal hwnd As IntPtr) As Long
    Declare Function SetForegroundWindow Lib "user32" (ByVal hwnd As IntPtr) As Long

    ''' <summary>
    ''' Kills at most one process, the first whose title contains sTargetTitle. Like treats *, ?, #
    ''' and brackets in the target as pattern characters. Because of On Error Resume Next, a failed
    ''' Kill still reaches Exit For.
    ''' </summary>
    Public Sub Terminate(ByVal sTargetTitle As String)
        On Error Resume Next
        Dim oProcess As Process
        Dim oProcessList() As Process = Process.GetProcesses
        For Each oProcess In oProcessList
            ' A title that can't be read (the process has exited) stays empty, so only an empty target
            ' matches it.
            Dim sTitle As String = ""
            sTitle = oProcess.MainWindowTitle
            If sTitle Like "*" & sTargetTitle & "*" Then
                oProcess.Kill()
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns True on the first match and False when none match. With bSetFocus the window is
    ''' passed to ShowWindow and nothing is killed; otherwise bTerminate decides whether the process
    ''' is killed.
    ''' </summary>
    Public Function IsWelbeRioWEBOpen(ByVal sTargetTitle As String, _
                                  ByVal bSetFocus As Boolean, _
                                  ByVal bTerminate As Boolean) As Boolean
        On Error Resume Next
        Dim oProcess As Process
        Dim oProcessList() As Process = Process.GetProcesses
        For Each oProcess In oProcessList
            Dim sTitle As String = ""
            sTitle = oProcess.MainWindowTitle
            If sTitle Like "*" & sTargetTitle & "*" Then
                IsWelbeRioWEBOpen = True
                If bSetFocus = True Then
                    ShowWindow(oProcess.MainWindowHandle, 3)
                    Exit Function
                Else
                    If bTerminate = True Then
                        oProcess.Kill()
                    End If
                    Exit Function
                End If
            End If
        Next
    End Function
End Module
