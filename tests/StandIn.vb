<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The WelbeRioCHAT stand-in of stubs/, on the port of the program's service address, with one account.
''' </summary>
Public Class StandIn

    Public Const UserName As String = "operator"
    Public Const Password As String = "secret"
    Public Const OperatorID As Integer = 42

    ''' <summary>The program's own service client, and the port of its address.</summary>
    Public Shared ReadOnly Client As Object = GetType(WebService).GetField("oService", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
    Public Shared ReadOnly Port As Integer = New Uri(Client.Url).Port

    ''' <summary>
    ''' Kept across tests, so Start can reuse a process that is still running.
    ''' </summary>
    Private Shared oProcess As Process
    ''' <summary>
    ''' Filled by the output-reading thread and read by the test thread, so every access holds a
    ''' lock on this list.
    ''' </summary>
    Private Shared ReadOnly oLines As New List(Of String)
    Private Shared sVersion As String

    ''' <summary>Starts the stand-in, again when it is stopped or serves another version.</summary>
    Public Shared Sub Start(Optional ByVal sWantedVersion As String = "1.0")
        ' For example, Start() twice reuses the process, while Start("2.0") after Start() kills it
        ' and starts a new one.
        If oProcess IsNot Nothing AndAlso Not oProcess.HasExited AndAlso sVersion = sWantedVersion Then Exit Sub
        ' Clearing the old output keeps Saw from matching the previous process's "listening" line.
        [Stop]()
        SyncLock oLines
            oLines.Clear()
        End SyncLock
        Dim sData As String = Path.GetTempFileName()
        ' The data file holds a version line and an account line, both with "|" separators.
        File.WriteAllLines(sData, {"version|" & sWantedVersion, "account|" & UserName & "|" & Password & "|" & OperatorID})
        ' Climbs four folders from the test output folder to the one holding stubs.
        Dim sExe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "WelbeRioService", "bin", "Debug", "net48", "WelbeRioService.exe")
        oProcess = New Process
        oProcess.StartInfo = New ProcessStartInfo("mono", """" & sExe & """ " & Port & " """ & sData & """")
        oProcess.StartInfo.UseShellExecute = False
        ' Redirected so that Send can type lines into it.
        oProcess.StartInfo.RedirectStandardInput = True
        oProcess.StartInfo.RedirectStandardOutput = True
        AddHandler oProcess.OutputDataReceived, Sub(sender, e)
                                                     SyncLock oLines
                                                         ' e.Data is Nothing at the end of the stream, which
                                                         ' Saw skips.
                                                         oLines.Add(e.Data)
                                                     End SyncLock
                                                 End Sub
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() [Stop]()
        oProcess.Start()
        ' Asynchronous reading can only begin after the process has started.
        oProcess.BeginOutputReadLine()
        sVersion = sWantedVersion
        ' Fails the calling test if "listening" never appears in the output within the wait.
        Assert.True(AlertTest.WaitFor(Function() Saw("listening"), 30), "the stand-in service did not start")
    End Sub

    Public Shared Sub [Stop]()
        If oProcess IsNot Nothing AndAlso Not oProcess.HasExited Then
            oProcess.Kill()
            ' Waiting for the exit keeps a following Start from overlapping the killed process.
            oProcess.WaitForExit()
        End If
    End Sub

    ''' <summary>Types a line on the stand-in's standard input and waits until it is queued.</summary>
    Public Shared Sub Send(ByVal sLine As String)
        oProcess.StandardInput.WriteLine(sLine)
        Assert.True(AlertTest.WaitFor(Function() Saw("queued " & sLine), 10))
    End Sub

    Public Shared Function Saw(ByVal sText As String) As Boolean
        SyncLock oLines
            ' Matches part of any line printed since the last Start.
            Return oLines.Any(Function(sLine) sLine IsNot Nothing AndAlso sLine.Contains(sText))
        End SyncLock
    End Function

End Class
