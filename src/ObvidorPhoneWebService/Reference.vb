' Defines a SOAP client for four remote update calls that each send a key string, five integers
' and one final value and get a Boolean back. Each call comes in a blocking form built on Invoke
' and two non-blocking overloads built on InvokeAsync, where the shorter overload forwards with a
' Nothing user state. For the non-blocking form, a per-call SendOrPostCallback field is created on
' first use and routes completion to a private handler. That handler wraps the results, error,
' cancellation flag and user state into an event-args object and raises the matching public event
' only when a handler is attached. The AsyncCompletedEventArgs subclasses further down hold a
' results array and expose its first element as a typed Result, which throws instead of returning
' when the call failed or was cancelled.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ObvidorPhoneWebService
    
    Partial Public Class PhoneService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Cached completion delegate for the non-blocking fcUpdateFehlOSPIntervall call. It stays
        ''' Nothing until the first fcUpdateFehlOSPIntervallAsync call, which points it at
        ''' OnfcUpdateFehlOSPIntervallOperationCompleted. Every later call on this instance reuses
        ''' it.
        ''' </summary>
        Private fcUpdateFehlOSPIntervallOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion delegate for fcUpdateFehlKundeAsync. It is filled lazily on the first
        ''' call and then shared by all later calls, so concurrent requests on one instance report
        ''' through the same handler.
        ''' </summary>
        Private fcUpdateFehlKundeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion delegate for fcUpdateFehlKundeZusatzAsync. It is created only once, on
        ''' first use, and then routes every completion to
        ''' OnfcUpdateFehlKundeZusatzOperationCompleted.
        ''' </summary>
        Private fcUpdateFehlKundeZusatzOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion delegate for fcUpdateFehlKundeOewgAsync. It follows the same lazy,
        ''' create-once pattern as the three fields above.
        ''' </summary>
        Private fcUpdateFehlKundeOewgOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Raised after a non-blocking fcUpdateFehlOSPIntervall call finishes, whether it
        ''' succeeded, failed or was cancelled. The handler must check Error and Cancelled in the
        ''' event args before it reads the result.
        ''' </summary>
        Public Event fcUpdateFehlOSPIntervallCompleted As fcUpdateFehlOSPIntervallCompletedEventHandler
        
        ''' <summary>
        ''' Raised from OnfcUpdateFehlKundeOperationCompleted. If nothing subscribes before the call
        ''' completes, the outcome, including any error, is silently dropped.
        ''' </summary>
        Public Event fcUpdateFehlKundeCompleted As fcUpdateFehlKundeCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for fcUpdateFehlKundeZusatzAsync. Its args carry the user state passed
        ''' to the async overload, so a handler can tell overlapping calls apart.
        ''' </summary>
        Public Event fcUpdateFehlKundeZusatzCompleted As fcUpdateFehlKundeZusatzCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for fcUpdateFehlKundeOewgAsync. It is raised through the
        ''' synchronization context that InvokeAsync captures for the call, following the
        ''' event-based async pattern.
        ''' </summary>
        Public Event fcUpdateFehlKundeOewgCompleted As fcUpdateFehlKundeOewgCompletedEventHandler
        
        ''' <summary>
        ''' Binds the method to a document/literal SOAP operation with wrapped parameters. The
        ''' request body is one element named after the operation, in the given namespace, with one
        ''' child per parameter in declaration order. The first string becomes the SOAPAction
        ''' header.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcUpdateFehlOSPIntervall", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcUpdateFehlOSPIntervall(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_FehlOSPIntervall As String) As Boolean
            ' Invoke looks up this method's SOAP metadata by name and sends the array as the
            ' request parameters, blocking until the response arrives. The array order must match
            ' the parameter list above, because values are matched to parameters by position. A
            ' SOAP fault or transport failure surfaces here as an exception, not as False.
            Dim results() As Object = Me.Invoke("fcUpdateFehlOSPIntervall", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_FehlOSPIntervall})
            ' The wrapped response holds a single return value, so element 0 is the Boolean the
            ' service reported.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Convenience overload that starts the call with no user state. Two such calls in flight
        ''' at the same time on one instance cannot be told apart in the completion event, and both
        ''' would use the same Nothing key for CancelAsync.
        ''' </summary>
        Public Overloads Sub fcUpdateFehlOSPIntervallAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_FehlOSPIntervall As String)
            Me.fcUpdateFehlOSPIntervallAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_FehlOSPIntervall, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call without blocking. The result arrives only through the
        ''' fcUpdateFehlOSPIntervallCompleted event, never as a return value.
        ''' </summary>
        Public Overloads Sub fcUpdateFehlOSPIntervallAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_FehlOSPIntervall As String, ByVal userState As Object)
            ' Create the delegate only on the first call and keep it, so repeated calls reuse one
            ' callback object rather than allocating a new one each time.
            If (Me.fcUpdateFehlOSPIntervallOperationCompleted Is Nothing) Then
                Me.fcUpdateFehlOSPIntervallOperationCompleted = AddressOf Me.OnfcUpdateFehlOSPIntervallOperationCompleted
            End If
            ' Same parameter order as the blocking version. userState is handed back unchanged in
            ' the completed event and is the key CancelAsync uses to find this pending call.
            Me.InvokeAsync("fcUpdateFehlOSPIntervall", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_FehlOSPIntervall}, Me.fcUpdateFehlOSPIntervallOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback that InvokeAsync runs once the response, an error or a cancellation
        ''' is known. It turns the raw protocol args into the operation-specific event args.
        ''' </summary>
        Private Sub OnfcUpdateFehlOSPIntervallOperationCompleted(ByVal arg As Object)
            ' fcUpdateFehlOSPIntervallCompletedEvent is the hidden backing field Visual Basic
            ' creates for the event. Testing it skips building args when no handler is attached.
            If (Not (Me.fcUpdateFehlOSPIntervallCompletedEvent) Is Nothing) Then
                ' InvokeAsync always passes InvokeCompletedEventArgs to its callback, so this cast
                ' matches what the base class supplies.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is passed through as the whole array. The args class then picks element
                ' 0, and on error or cancellation that element is not read unless a handler asks
                ' for the result.
                RaiseEvent fcUpdateFehlOSPIntervallCompleted(Me, New fcUpdateFehlOSPIntervallCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Document/literal, wrapped binding for the fcUpdateFehlKunde operation. Unlike the
        ''' others, its last parameter is an Integer, so it is serialized as an integer element
        ''' rather than as a string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcUpdateFehlKunde", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcUpdateFehlKunde(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal nP_FehlKunde As Integer) As Boolean
            ' Blocking call. The seven values are sent in this exact order, and any fault is
            ' thrown to the caller.
            Dim results() As Object = Me.Invoke("fcUpdateFehlKunde", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, nP_FehlKunde})
            ' Element 0 of the response array is the service's Boolean return value.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Forwards to the full overload with userState set to Nothing.
        ''' </summary>
        Public Overloads Sub fcUpdateFehlKundeAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal nP_FehlKunde As Integer)
            Me.fcUpdateFehlKundeAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, nP_FehlKunde, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form of fcUpdateFehlKunde. It returns at once and reports through
        ''' fcUpdateFehlKundeCompleted.
        ''' </summary>
        Public Overloads Sub fcUpdateFehlKundeAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal nP_FehlKunde As Integer, ByVal userState As Object)
            ' Lazily bind the completion delegate once per instance.
            If (Me.fcUpdateFehlKundeOperationCompleted Is Nothing) Then
                Me.fcUpdateFehlKundeOperationCompleted = AddressOf Me.OnfcUpdateFehlKundeOperationCompleted
            End If
            ' Queues the request. Passing a distinct userState per call is what allows CancelAsync
            ' to target this call alone.
            Me.InvokeAsync("fcUpdateFehlKunde", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, nP_FehlKunde}, Me.fcUpdateFehlKundeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the fcUpdateFehlKunde request completes, fails or is cancelled.
        ''' </summary>
        Private Sub OnfcUpdateFehlKundeOperationCompleted(ByVal arg As Object)
            ' Raise only if at least one handler is attached, checked through the event's backing
            ' field.
            If (Not (Me.fcUpdateFehlKundeCompletedEvent) Is Nothing) Then
                ' The callback argument is typed Object, but InvokeAsync supplies
                ' InvokeCompletedEventArgs.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the raw results array plus error, cancellation flag and user state to the
                ' typed args.
                RaiseEvent fcUpdateFehlKundeCompleted(Me, New fcUpdateFehlKundeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Document/literal, wrapped binding for fcUpdateFehlKundeZusatz, with a string last
        ''' parameter.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcUpdateFehlKundeZusatz", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcUpdateFehlKundeZusatz(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_FehlKundeZusatz As String) As Boolean
            ' Blocking request. The parameter order must stay in step with the method signature.
            Dim results() As Object = Me.Invoke("fcUpdateFehlKundeZusatz", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_FehlKundeZusatz})
            ' The single Boolean return is in position 0 of the results array.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' No-user-state shortcut to the full async overload.
        ''' </summary>
        Public Overloads Sub fcUpdateFehlKundeZusatzAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_FehlKundeZusatz As String)
            Me.fcUpdateFehlKundeZusatzAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_FehlKundeZusatz, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking fcUpdateFehlKundeZusatz. The outcome arrives via
        ''' fcUpdateFehlKundeZusatzCompleted.
        ''' </summary>
        Public Overloads Sub fcUpdateFehlKundeZusatzAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_FehlKundeZusatz As String, ByVal userState As Object)
            ' Creates the shared completion delegate on first use only.
            If (Me.fcUpdateFehlKundeZusatzOperationCompleted Is Nothing) Then
                Me.fcUpdateFehlKundeZusatzOperationCompleted = AddressOf Me.OnfcUpdateFehlKundeZusatzOperationCompleted
            End If
            ' Starts the request with the cached callback and the caller's userState.
            Me.InvokeAsync("fcUpdateFehlKundeZusatz", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_FehlKundeZusatz}, Me.fcUpdateFehlKundeZusatzOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for fcUpdateFehlKundeZusatz requests.
        ''' </summary>
        Private Sub OnfcUpdateFehlKundeZusatzOperationCompleted(ByVal arg As Object)
            ' Without subscribers, the completion is ignored.
            If (Not (Me.fcUpdateFehlKundeZusatzCompletedEvent) Is Nothing) Then
                ' Cast the callback argument to the protocol's completed-args type.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the outcome for subscribers, so they can read the result from the typed
                ' args.
                RaiseEvent fcUpdateFehlKundeZusatzCompleted(Me, New fcUpdateFehlKundeZusatzCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Document/literal, wrapped binding for fcUpdateFehlKundeOewg, with a string last
        ''' parameter.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcUpdateFehlKundeOewg", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcUpdateFehlKundeOewg(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_FehlKundeOewg As String) As Boolean
            ' Synchronous send of the seven positional values. It blocks until the reply or a
            ' fault arrives.
            Dim results() As Object = Me.Invoke("fcUpdateFehlKundeOewg", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_FehlKundeOewg})
            ' Return value taken from element 0 of the response.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Shortcut overload that passes Nothing as the user state.
        ''' </summary>
        Public Overloads Sub fcUpdateFehlKundeOewgAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_FehlKundeOewg As String)
            Me.fcUpdateFehlKundeOewgAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_FehlKundeOewg, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking fcUpdateFehlKundeOewg, reported through fcUpdateFehlKundeOewgCompleted.
        ''' </summary>
        Public Overloads Sub fcUpdateFehlKundeOewgAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_FehlKundeOewg As String, ByVal userState As Object)
            ' Bind the completion delegate lazily, one per instance.
            If (Me.fcUpdateFehlKundeOewgOperationCompleted Is Nothing) Then
                Me.fcUpdateFehlKundeOewgOperationCompleted = AddressOf Me.OnfcUpdateFehlKundeOewgOperationCompleted
            End If
            ' Begins the asynchronous request. userState is the handle for cancellation and
            ' correlation.
            Me.InvokeAsync("fcUpdateFehlKundeOewg", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_FehlKundeOewg}, Me.fcUpdateFehlKundeOewgOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for fcUpdateFehlKundeOewg requests.
        ''' </summary>
        Private Sub OnfcUpdateFehlKundeOewgOperationCompleted(ByVal arg As Object)
            ' Fires the event only when a handler is present.
            If (Not (Me.fcUpdateFehlKundeOewgCompletedEvent) Is Nothing) Then
                ' Recover the protocol's completion data from the Object argument.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Hands results, error, cancellation flag and user state to subscribers.
                RaiseEvent fcUpdateFehlKundeOewgCompleted(Me, New fcUpdateFehlKundeOewgCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base method but simply forwards to it. The userState must be the same object
        ''' given to one of the Async overloads. A cancelled call still raises its completed event,
        ''' with Cancelled set to True.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Reports True only for an absolute URL whose host is localhost, compared
        ''' case-insensitively, and whose port is 1024 or higher. For example, host LOCALHOST on
        ''' port 8080 gives True, while the same host on port 80 gives False because 80 is below
        ''' 1024.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and the empty-string reference both return False before any parsing is
            ' tried.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed string makes the Uri constructor throw UriFormatException.
            ' It does not return False.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Both conditions must hold. A high port on any other host, or localhost on a port
            ' below 1024, falls through to False.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Event args for completion of an fcDeleteFehl call, whose result is a Boolean. Like every
    ''' args class below, it keeps the raw results array and defers the type conversion until Result
    ''' is read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcDeleteFehlCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw response array from the SOAP call. Only element 0 is read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly can build it. The exception, cancellation flag and
        ''' user state go to AsyncCompletedEventArgs, which owns them.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps a reference to the array as given.
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Typed view of the service's return value.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws TargetInvocationException wrapping Error when the call failed, and
                ' InvalidOperationException when it was cancelled. This keeps a handler from
                ' reading a result that does not exist.
                Me.RaiseExceptionIfNecessary
                ' Reached only on success. Element 0 is converted to Boolean.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion args for fcDeleteFehlFoto, exposing a Boolean result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcDeleteFehlFotoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Throws on error or cancellation before it returns element 0 as a Boolean.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion args for fcGetProFav. Despite the name, its Result is a Boolean.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetProFavCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Checks for failure first, then returns the Boolean in element 0.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion args for fcGetDokPro, whose result is a byte array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetDokProCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns element 0 cast to Byte(). A Nothing element yields Nothing, so callers should
        ''' check for it before reading the length.
        ''' </summary>
        Public ReadOnly Property Result() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion args for fcGetDokTreeAll, carrying a byte array result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetDokTreeAllCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' After the error and cancellation check, element 0 is returned as Byte().
        ''' </summary>
        Public ReadOnly Property Result() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion args for fcGetDokTree, with a byte array result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetDokTreeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The Byte() result is available only when the call neither failed nor was cancelled.
        ''' </summary>
        Public ReadOnly Property Result() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion args for fcGetDok, with a byte array result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetDokCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Guards with RaiseExceptionIfNecessary, then casts element 0 to Byte().
        ''' </summary>
        Public ReadOnly Property Result() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion args for fcGetDokAll, with a byte array result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetDokAllCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Same guarded read of element 0 as a byte array.
        ''' </summary>
        Public ReadOnly Property Result() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion args for fcGetNewestDok, with a byte array result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetNewestDokCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Throws on failure or cancellation, and otherwise returns the Byte() in element 0.
        ''' </summary>
        Public ReadOnly Property Result() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion args for fcGetDokKomm, with a byte array result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetDokKommCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Guarded cast of element 0 to Byte().
        ''' </summary>
        Public ReadOnly Property Result() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion args for fcGetDokKommAll, with a byte array result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetDokKommAllCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Byte array from element 0, read only after the failure check.
        ''' </summary>
        Public ReadOnly Property Result() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion args for fcGetNewDokName, with a string result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetNewDokNameCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns element 0 as a String. The cast passes Nothing through unchanged.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion args for fcGetDokSchreibBerecht, with a Boolean result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetDokSchreibBerechtCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Boolean from element 0, read only when the call completed normally.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion args for fcGetDokNew, with an Integer result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetDokNewCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Element 0 is unboxed to Integer. A Nothing element would give 0, not an exception.
        ''' </summary>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion args for fcGetDokAenderungen, with a Boolean result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetDokAenderungenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Guarded read of the Boolean in element 0.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion args for fcGetDokDownloadGesperrt, with a Boolean result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetDokDownloadGesperrtCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Throws for a failed or cancelled call, and otherwise returns element 0 as Boolean.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion args for fcGetDokDatum. The result comes back as a String, not as a date type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetDokDatumCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Element 0 is returned as a String, with no date parsing.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion args for fcInsertDok, with an Integer result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcInsertDokCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Integer from element 0 after the failure check.
        ''' </summary>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion args for fcGetDokSize. It is the only class here with a Long result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetDokSizeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Element 0 is converted to Long, so values beyond the Integer range survive.
        ''' </summary>
        Public ReadOnly Property Result() As Long
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Long)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion args for fcDeleteFile, with a Boolean result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcDeleteFileCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Guarded Boolean read of element 0.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion args for fcInsertDokVer, with an Integer result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcInsertDokVerCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns element 0 as Integer once the call is known to have succeeded.
        ''' </summary>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion args for fcDarfAlleDokCopys, with a Boolean result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcDarfAlleDokCopysCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Boolean from element 0, after RaiseExceptionIfNecessary.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion args for fcGetDokCopyIDs. The result is one String, not an array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetDokCopyIDsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns element 0 as a String. Any splitting into separate values is left to the caller.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion args for fcGetIfDokCopyVorhanden, with a Boolean result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetIfDokCopyVorhandenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Guarded read of element 0 as Boolean.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion args for fcInsertDokKomm, with an Integer result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcInsertDokKommCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Throws on error or cancellation, and otherwise returns element 0 unboxed to Integer.
        ''' </summary>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
End Namespace
