' Stand-in for the WelbeRioCHAT web service, which can't be had here. It answers the SOAP calls
' that NorbeLia makes, on 127.0.0.1 at the port it is given (default 8731):
'     mono WelbeRioService.exe [port] [data file]
' The data file (accounts.txt beside it) holds the current version and the accounts:
'     version|1.0
'     account|user name|password|operator ID
' Lines typed on standard input queue something new for an operator:
'     kind|operator ID|url|label|link text
' kind is chatter, chattermessage, call, operatormessage or announcement.
' LogError prints what it receives.

Module Service

    Private Const SoapNamespace As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private Const ServiceNamespace As String = "http://tempuri.org/"

    Private ReadOnly oKinds As New Dictionary(Of String, String) From {
        {"HasNewChatters", "chatter"}, {"HasNewChatterMessages", "chattermessage"},
        {"HasCallsRequested", "call"}, {"HasNewOperatorMessages", "operatormessage"},
        {"HasNewAnnouncements", "announcement"}}
    Private ReadOnly oAccounts As New Dictionary(Of String, String())
    Private ReadOnly oOnline As New HashSet(Of Long)
    Private ReadOnly oQueues As New Dictionary(Of String, Queue(Of String()))
    Private sVersion As String = ""

    Sub Main(ByVal args() As String)
        Dim iPort As Integer = If(args.Length > 0, CInt(args(0)), 8731)
        Dim sData As String = If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "accounts.txt"))
        For Each sLine As String In File.ReadAllLines(sData)
            Dim sPart() As String = sLine.Split("|"c)
            If sPart(0) = "version" Then sVersion = sPart(1)
            If sPart(0) = "account" Then oAccounts(sPart(1)) = New String() {sPart(2), sPart(3)}
        Next

        Dim oListener As New HttpListener
        oListener.Prefixes.Add("http://127.0.0.1:" & iPort & "/")
        oListener.Start()
        Dim oEvents As New Threading.Thread(AddressOf ReadEvents)
        oEvents.IsBackground = True
        oEvents.Start()
        Console.WriteLine("WelbeRioCHAT stand-in listening on http://127.0.0.1:" & iPort & "/")
        Do
            Answer(oListener.GetContext())
        Loop
    End Sub

    Private Sub ReadEvents()
        Dim sLine As String = Console.ReadLine()
        Do While sLine IsNot Nothing
            Dim sPart() As String = sLine.Split("|"c)
            If sPart.Length = 5 AndAlso oKinds.ContainsValue(sPart(0)) Then
                SyncLock oQueues
                    Dim sKey As String = sPart(0) & "|" & CLng(sPart(1))
                    If Not oQueues.ContainsKey(sKey) Then oQueues(sKey) = New Queue(Of String())
                    oQueues(sKey).Enqueue(New String() {sPart(2), sPart(3), sPart(4)})
                End SyncLock
                Console.WriteLine("queued " & sLine)
            Else
                Console.WriteLine("not understood: kind|operator ID|url|label|link text")
            End If
            sLine = Console.ReadLine()
        Loop
    End Sub

    ' The operator ID of these encrypted credentials, 0 when they fit no account.
    Private Function OperatorID(ByVal sUserName As String, ByVal sPassword As String) As Long
        Dim sAccount() As String = Nothing
        If oAccounts.TryGetValue(Security.DecryptText(sUserName, "ENCRYPTION_SEED"), sAccount) _
           AndAlso sAccount(0) = Security.DecryptText(sPassword, "ENCRYPTION_SEED") Then
            Return CLng(sAccount(1))
        End If
        Return 0
    End Function

    Private Sub Answer(ByVal oContext As HttpListenerContext)
        Dim iStatus As Integer = 200
        Dim oOut As New MemoryStream
        Using oWriter As XmlWriter = XmlWriter.Create(oOut)
            oWriter.WriteStartElement("soap", "Envelope", SoapNamespace)
            oWriter.WriteStartElement("soap", "Body", SoapNamespace)
            Try
                Dim oRequest As New XmlDocument
                oRequest.Load(oContext.Request.InputStream)
                Dim oCall As XmlNode = oRequest.DocumentElement.SelectSingleNode("*[local-name()='Body']/*")
                Dim oArgs As New Dictionary(Of String, String)
                For Each oArg As XmlNode In oCall.SelectNodes("*")
                    oArgs(oArg.LocalName) = oArg.InnerText
                Next
                Dim oResult As List(Of String()) = Run(oCall.LocalName, oArgs)
                oWriter.WriteStartElement(oCall.LocalName & "Response", ServiceNamespace)
                For Each sPair() As String In oResult
                    oWriter.WriteElementString(sPair(0), ServiceNamespace, sPair(1))
                Next
                oWriter.WriteEndElement()
            Catch ex As Exception
                iStatus = 500
                oWriter.WriteStartElement("soap", "Fault", SoapNamespace)
                oWriter.WriteElementString("faultcode", "soap:Server")
                oWriter.WriteElementString("faultstring", ex.Message)
                oWriter.WriteEndElement()
            End Try
            oWriter.WriteEndElement()
            oWriter.WriteEndElement()
        End Using
        Dim bOut() As Byte = oOut.ToArray()
        oContext.Response.StatusCode = iStatus
        oContext.Response.KeepAlive = False
        oContext.Response.ContentType = "text/xml; charset=utf-8"
        oContext.Response.OutputStream.Write(bOut, 0, bOut.Length)
        oContext.Response.Close()
    End Sub

    ' Carries out one call; gives the response's elements in order, each as name and value.
    Private Function Run(ByVal sCall As String, ByVal oArgs As Dictionary(Of String, String)) As List(Of String())
        Dim oResult As New List(Of String())
        Dim sResult As String = sCall & "Result"
        Select Case sCall
            Case "GetCurrentVersion"
                oResult.Add(New String() {sResult, sVersion})
            Case "LogError"
                Console.WriteLine("LogError: " & oArgs("app") & " | " & oArgs("errn") & " | " & oArgs("errdesc") & " | " & oArgs("notes"))
            Case "ValidateLogin"
                oResult.Add(New String() {sResult, CStr(OperatorID(oArgs("sUserName"), oArgs("sPassword")))})
            Case Else
                Dim iOperatorID As Long = CLng(oArgs("iOperatorID"))
                Dim bValid As Boolean = iOperatorID <> 0 AndAlso iOperatorID = OperatorID(oArgs("sUserName"), oArgs("sPassword"))
                SyncLock oQueues
                    Select Case sCall
                        Case "LogMeOn"
                            If bValid Then oOnline.Add(iOperatorID)
                            Console.WriteLine("LogMeOn: " & iOperatorID)
                        Case "LogMeOff"
                            If bValid Then oOnline.Remove(iOperatorID)
                            Console.WriteLine("LogMeOff: " & iOperatorID)
                        Case "IsOperatorOnline"
                            oResult.Add(New String() {sResult, XmlConvert.ToString(bValid AndAlso oOnline.Contains(iOperatorID))})
                        Case Else
                            Dim oQueue As Queue(Of String()) = Nothing
                            Dim sNext() As String = {"", "", ""}
                            Dim iCount As Integer = 0
                            If bValid AndAlso oQueues.TryGetValue(oKinds(sCall) & "|" & iOperatorID, oQueue) AndAlso oQueue.Count > 0 Then
                                iCount = oQueue.Count
                                sNext = oQueue.Dequeue()
                            End If
                            oResult.Add(New String() {sResult, CStr(iCount)})
                            If sCall = "HasNewAnnouncements" Then
                                oResult.Add(New String() {"sLabelText", sNext(1)})
                                oResult.Add(New String() {"surl", sNext(0)})
                            Else
                                oResult.Add(New String() {"sURL", sNext(0)})
                                oResult.Add(New String() {"sLabelText", sNext(1)})
                            End If
                            oResult.Add(New String() {"sLinkText", sNext(2)})
                    End Select
                End SyncLock
        End Select
        Return oResult
    End Function

End Module
