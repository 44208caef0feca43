Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace zazachat.talvator
    
    ''' <summary>
    ''' Each of these classes keeps the raw results array of one call. Reading any property first
    ''' rethrows that call's error, or reports its cancellation, through RaiseExceptionIfNecessary,
    ''' so values are only readable after a successful completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ValidateLoginCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the array given to the constructor. Result reads it by a fixed index, so the array
        ''' must have at least one element, and a Nothing array makes every read throw
        ''' NullReferenceException.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly can build one. The base class keeps exception,
        ''' cancelled and userState and exposes them as Error, Cancelled and UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base call has to be the first statement in a VB constructor. It records the
            ' outcome that RaiseExceptionIfNecessary checks on every property read.
            MyBase.New(exception, cancelled, userState)
            ' The array is stored as given. Its layout is the return value at index 0, followed by
            ' any values the service sends back with it.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Long
            Get
                ' On failure this throws a TargetInvocationException with the call's error as its
                ' inner exception, and on cancellation an InvalidOperationException, so index 0 is
                ' never read after a failed or cancelled call.
                Me.RaiseExceptionIfNecessary
                ' The operator ID comes back as a Long. ValidateLogin treats any value above zero
                ' as signed in.
                Return CType(Me.results(0),Long)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class IsOperatorOnlineCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same single-slot layout as the login results, except that index 0 holds a Boolean
        ''' answer.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' The check runs on every read, so a handler that catches the exception and reads
                ' again gets the same exception again.
                Me.RaiseExceptionIfNecessary
                ' With Option Strict Off, CType from Object goes through the runtime conversion
                ' helpers, so a Nothing at index 0 reads as False instead of throwing.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HasNewChatterMessagesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Four slots are read here: the count at 0, then three strings. A shorter array makes the
        ''' string properties throw IndexOutOfRangeException even after a successful call.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Double
            Get
                ' Each property checks on its own, so reading only sURL or sLinkText still brings
                ' up the call's error or cancellation.
                Me.RaiseExceptionIfNecessary
                ' Index 0 is the count. Indexes 1 to 3 hold the URL, label text and link text the
                ' service returns with it.
                Return CType(Me.results(0),Double)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property sURL() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing entry converts to Nothing, not to an empty string, so code that builds
                ' a link from this value sees Nothing when the slot is empty.
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property sLabelText() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property sLinkText() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(3),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HasNewChattersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same four-slot layout as the chatter-message results: a Double count at 0, then the URL,
        ''' label text and link text at 1 to 3.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Double
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing count converts to 0.0 rather than throwing, and a caller cannot tell
                ' that apart from a real zero.
                Return CType(Me.results(0),Double)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property sURL() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property sLabelText() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property sLinkText() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(3),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HasCallsRequestedCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same four-slot layout and reading order as the two chatter result classes above.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Double
            Get
                Me.RaiseExceptionIfNecessary
                ' Example: for a results array of {2.0, url, label, link}, Result gives 2.0 and
                ' sURL, sLabelText and sLinkText give the other three entries in that order.
                Return CType(Me.results(0),Double)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property sURL() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property sLabelText() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property sLinkText() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(3),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HasNewOperatorMessagesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same four slots, but index 0 is converted to Integer instead of Double.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' This poll returns an Integer count, while the other polls return Double. The
                ' callers only test whether it is above zero, so both types behave the same there.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property sURL() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Indexes 1 to 3 follow the same URL, label and link order as the chatter and
                ' call-request results.
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property sLabelText() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property sLinkText() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(3),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HasNewAnnouncementsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same four slots, but the two middle strings are swapped compared with the other poll
        ''' results. This matches the parameter order of NorbeLia.HasNewAnnouncements, which
        ''' produces this layout.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Double
            Get
                Me.RaiseExceptionIfNecessary
                ' The count is a Double, so any positive value, fractional ones included, counts
                ' as new in HasNewAnnouncements.
                Return CType(Me.results(0),Double)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property sLabelText() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' The order differs here: label text is at index 1 and the URL at index 2, the
                ' reverse of the other polls. Reading by the wrong index swaps them.
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property surl() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' VB names ignore case, so callers can write surl or sURL. What differs from the
                ' other classes is the index, 2 here and 1 there.
                Return CType(Me.results(2),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property sLinkText() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(3),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCurrentVersionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' One slot only: the version string at index 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' The version is returned as a plain string with no parsing applied here.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' The SOAP client of the WelbeRioCHAT service. Its address is the setting of the same name in
    ''' the program's config file.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="NorbeLiaSoap", [Namespace]:="http://tempuri.org/")>  _
    Partial Public Class NorbeLia
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ' Read before the first client is made: under Mono, once System.Web is in use in some hosts
        ' (the tests' runner), appSettings reads come back empty.
        Private Shared ReadOnly sUrl As String = System.Configuration.ConfigurationManager.AppSettings("NorbeLia.zazachat.talvator.NorbeLia")
        
        ''' <summary>
        ''' Every new client gets the same shared address, read once when the type is first
        ''' initialized. Editing the config file later does not change it for clients created
        ''' afterwards in the same process.
        ''' </summary>
        Public Sub New()
            ' The base constructor runs first and leaves Url at its default until the next line
            ' sets it.
            MyBase.New
            ' This sets only the starting value. Url can still be reassigned on one instance after
            ' construction to send that client's calls to another address.
            Me.Url = sUrl
        End Sub
        
        ''' <summary>
        ''' Document style with literal use and wrapped parameters: the request body is one element
        ''' named after the operation, with each argument as a child. The attribute's first argument
        ''' is sent as the SOAPAction header.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ValidateLogin", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ValidateLogin(ByVal sUserName As String, ByVal sPassword As String) As Long
            ' Invoke looks up this method's SOAP metadata by the name passed in, so the string
            ' must match the method name exactly. The call blocks until the reply arrives and
            ' throws a SoapException if the service returns a fault.
            Dim results() As Object = Me.Invoke("ValidateLogin", New Object() {sUserName, sPassword})
            ' Index 0 is the return value, already deserialized as the declared Long. Any failure
            ' has already thrown inside Invoke, so no error check is needed here.
            Return CType(results(0),Long)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IsOperatorOnline", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsOperatorOnline(ByVal iOperatorID As Long, ByVal sUserName As String, ByVal sPassword As String) As Boolean
            ' Invoke pairs the values with this method's parameters by position, so the array
            ' order must match the parameter order: ID first, then user name and password.
            Dim results() As Object = Me.Invoke("IsOperatorOnline", New Object() {iOperatorID, sUserName, sPassword})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The ByRef strings travel both ways: whatever the caller passes in is sent in the
        ''' request, and the reply's values then overwrite them.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HasNewChatters", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HasNewChatters(ByVal iOperatorID As Long, ByRef sURL As String, ByRef sLabelText As String, ByRef sLinkText As String, ByVal sUserName As String, ByVal sPassword As String) As Double
            ' Invoke returns the return value first and then each ByRef parameter in declaration
            ' order, so here results is {count, sURL, sLabelText, sLinkText}.
            Dim results() As Object = Me.Invoke("HasNewChatters", New Object() {iOperatorID, sURL, sLabelText, sLinkText, sUserName, sPassword})
            ' The caller's variables are overwritten only after Invoke returns. If it throws, the
            ' ByRef strings keep the values they held before the call.
            sURL = CType(results(1),String)
            sLabelText = CType(results(2),String)
            sLinkText = CType(results(3),String)
            ' Example: a reply with a count of 3 and a URL, label and link fills the three ByRef
            ' strings and returns 3.0.
            Return CType(results(0),Double)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HasNewChatterMessages", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HasNewChatterMessages(ByVal iOperatorID As Long, ByRef sURL As String, ByRef sLabelText As String, ByRef sLinkText As String, ByVal sUserName As String, ByVal sPassword As String) As Double
            ' Same request shape and result layout as HasNewChatters. Only the operation name sent
            ' differs.
            Dim results() As Object = Me.Invoke("HasNewChatterMessages", New Object() {iOperatorID, sURL, sLabelText, sLinkText, sUserName, sPassword})
            sURL = CType(results(1),String)
            sLabelText = CType(results(2),String)
            sLinkText = CType(results(3),String)
            Return CType(results(0),Double)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HasCallsRequested", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HasCallsRequested(ByVal iOperatorID As Long, ByRef sURL As String, ByRef sLabelText As String, ByRef sLinkText As String, ByVal sUserName As String, ByVal sPassword As String) As Double
            ' Same argument order as the other polls: operator ID, the three ByRef strings, then
            ' user name and password.
            Dim results() As Object = Me.Invoke("HasCallsRequested", New Object() {iOperatorID, sURL, sLabelText, sLinkText, sUserName, sPassword})
            sURL = CType(results(1),String)
            sLabelText = CType(results(2),String)
            sLinkText = CType(results(3),String)
            Return CType(results(0),Double)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HasNewOperatorMessages", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HasNewOperatorMessages(ByVal iOperatorID As Long, ByRef sURL As String, ByRef sLabelText As String, ByRef sLinkText As String, ByVal sUserName As String, ByVal sPassword As String) As Integer
            ' The request matches the other polls, but the declared return type is Integer, so
            ' Invoke deserializes index 0 as an Integer and the cast below unboxes that type.
            Dim results() As Object = Me.Invoke("HasNewOperatorMessages", New Object() {iOperatorID, sURL, sLabelText, sLinkText, sUserName, sPassword})
            sURL = CType(results(1),String)
            sLabelText = CType(results(2),String)
            sLinkText = CType(results(3),String)
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks>The label text comes before the URL here, as in HasNewAnnouncementsCompletedEventArgs.</remarks>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HasNewAnnouncements", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HasNewAnnouncements(ByVal iOperatorID As Long, ByRef sLabelText As String, ByRef surl As String, ByRef sLinkText As String, ByVal sUserName As String, ByVal sPassword As String) As Double
            ' The ByRef parameters are declared with the label first, so Invoke returns the label
            ' text at index 1 and the URL at index 2. The reads below follow that order, not the
            ' order the other polls use.
            Dim results() As Object = Me.Invoke("HasNewAnnouncements", New Object() {iOperatorID, sLabelText, surl, sLinkText, sUserName, sPassword})
            sLabelText = CType(results(1),String)
            surl = CType(results(2),String)
            sLinkText = CType(results(3),String)
            ' Example: a reply with a count of 1.5 returns 1.5 unchanged. The Double keeps any
            ' fractional part the service sends.
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' There is no return value. The call still blocks until the service answers, and a fault
        ''' still throws.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LogMeOn", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub LogMeOn(ByVal iOperatorID As Long, ByVal sUserName As String, ByVal sPassword As String)
            ' The array Invoke returns is discarded. A SoapException from Invoke is therefore the
            ' only way this call can report a failure.
            Me.Invoke("LogMeOn", New Object() {iOperatorID, sUserName, sPassword})
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LogMeOff", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub LogMeOff(ByVal iOperatorID As Long, ByVal sUserName As String, ByVal sPassword As String)
            ' Same request shape and argument order as LogMeOn, ID first; only the operation name
            ' differs.
            Me.Invoke("LogMeOff", New Object() {iOperatorID, sUserName, sPassword})
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetCurrentVersion", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCurrentVersion() As String
            ' New Object(-1) {} is an empty array, because VB array bounds are upper bounds. The
            ' operation takes no arguments, so the request element has no children.
            Dim results() As Object = Me.Invoke("GetCurrentVersion", New Object(-1) {})
            ' A Nothing at index 0 stays Nothing after the cast to String.
            Return CType(results(0),String)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LogError", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub LogError(ByVal app As String, ByVal errn As String, ByVal errdesc As String, ByVal notes As String)
            ' Arguments go in the order app, errn, errdesc, notes. A failure here throws like any
            ' other call, so calling LogError from inside an error handler can raise a second
            ' exception there.
            Me.Invoke("LogError", New Object() {app, errn, errdesc, notes})
        End Sub
    End Class
    
End Namespace
