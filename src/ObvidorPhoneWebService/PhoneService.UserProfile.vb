' Sends SOAP requests that each pass a string, four integers and a second string to a remote
' operation and get a Boolean back. Each operation follows one pattern. A blocking function passes
' the six arguments in order to the base class Invoke and unboxes the first result. A short Async
' overload forwards to a longer one with Nothing as userState. The longer one stores a callback
' delegate in a per-operation field the first time it runs and calls InvokeAsync. That callback
' wraps the base class's InvokeCompletedEventArgs in an operation-specific argument and raises the
' matching Completed event, and every async call of that operation on this instance shares the
' delegate field and the event.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ObvidorPhoneWebService
    
    Partial Public Class PhoneService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcUpdateUserNachname", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcUpdateUserNachname(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserNachname As String) As Boolean
            ' Invoke finds the operation's metadata by this string, so it must stay equal to the
            ' name of the method that carries the SoapDocumentMethod attribute. The array is
            ' serialized in order into one wrapped, literal request element, and parameter names
            ' become the XML child names, so renaming sP_Key or the others changes what the
            ' service receives. The call blocks until the response arrives. A SOAP fault or
            ' transport error surfaces as an exception, not as a False result.
            Dim results() As Object = Me.Invoke("fcUpdateUserNachname", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserNachname})
            ' results holds the return value first, followed by any out parameters, and this
            ' operation has none. The Boolean arrives boxed, so CType here only unboxes it. For
            ' example, a response element containing true gives results = {True}, and the function
            ' returns True.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcUpdateUserNachnameAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserNachname As String)
            ' Nothing becomes the UserState of the completed event. Handlers therefore cannot tell
            ' several overlapping calls made through this overload apart, so use the
            ' seven-argument form with distinct states when that matters.
            Me.fcUpdateUserNachnameAsync(sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserNachname, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcUpdateUserNachnameAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserNachname As String, ByVal userState As Object)
            ' The delegate is created on the first async call of this operation and reused
            ' afterwards. It must be set before InvokeAsync runs, because it is the only route by
            ' which the base class's completion reaches the Completed event.
            If (Me.fcUpdateUserNachnameOperationCompleted Is Nothing) Then
                Me.fcUpdateUserNachnameOperationCompleted = AddressOf Me.OnfcUpdateUserNachnameOperationCompleted
            End If
            ' Returns at once while the request runs in the background, with the same argument
            ' order as the blocking call. The base class posts the callback through the
            ' synchronization context that was current when InvokeAsync was called, so in a
            ' Windows Forms or WPF application the handler runs on the thread that started the
            ' call.
            Me.InvokeAsync("fcUpdateUserNachname", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserNachname}, Me.fcUpdateUserNachnameOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The single Object parameter matches the callback delegate that InvokeAsync expects; the
        ''' base class passes its completion object here.
        ''' </summary>
        Private Sub OnfcUpdateUserNachnameOperationCompleted(ByVal arg As Object)
            ' fcUpdateUserNachnameCompletedEvent is the hidden field Visual Basic creates for the
            ' fcUpdateUserNachnameCompleted event. It is Nothing while no handler is attached, and
            ' in that case the outcome, including any error, is dropped without building an event
            ' argument.
            If (Not (Me.fcUpdateUserNachnameCompletedEvent) Is Nothing) Then
                ' The cast relies on the base class handing this callback an
                ' InvokeCompletedEventArgs; any other object would raise InvalidCastException
                ' here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied across unchanged. When Error
                ' is set or Cancelled is True, Results carries no service answer, so handlers must
                ' check those two before reading the Boolean.
                RaiseEvent fcUpdateUserNachnameCompleted(Me, New fcUpdateUserNachnameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcUpdateUserFirma", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcUpdateUserFirma(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserFirma As String) As Boolean
            ' The blocking call waits at most for the proxy's Timeout property, which is 100,000
            ' milliseconds unless changed, and then throws a WebException. The sixth element
            ' carries sP_UserFirma, and the first five keep the same positions as in every other
            ' update here.
            Dim results() As Object = Me.Invoke("fcUpdateUserFirma", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserFirma})
            ' A False here is the service's own answer. Faults and network failures never reach
            ' this line, because Invoke throws before returning.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcUpdateUserFirmaAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserFirma As String)
            ' Forwarding keeps one code path: all the work, including the lazy delegate setup,
            ' happens in the seven-argument overload.
            Me.fcUpdateUserFirmaAsync(sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserFirma, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcUpdateUserFirmaAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserFirma As String, ByVal userState As Object)
            ' The test and assignment are not synchronized. Two threads making their first call at
            ' once can each create a delegate; both point to the same method, so whichever is
            ' stored last works the same.
            If (Me.fcUpdateUserFirmaOperationCompleted Is Nothing) Then
                Me.fcUpdateUserFirmaOperationCompleted = AddressOf Me.OnfcUpdateUserFirmaOperationCompleted
            End If
            ' userState travels untouched to the handler. For example, passing the boxed nP_UserID
            ' value 42 makes e.UserState equal 42 when this update completes, which lets one
            ' handler match answers to requests.
            Me.InvokeAsync("fcUpdateUserFirma", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserFirma}, Me.fcUpdateUserFirmaOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcUpdateUserFirmaOperationCompleted(ByVal arg As Object)
            ' No handler attached means no work here. Attaching a handler after InvokeAsync but
            ' before the response arrives still receives the result, because the check runs at
            ' completion time.
            If (Not (Me.fcUpdateUserFirmaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A new argument object is built per completion, so handlers of one call never see
                ' the state of another.
                RaiseEvent fcUpdateUserFirmaCompleted(Me, New fcUpdateUserFirmaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcUpdateUserTel", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcUpdateUserTel(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserTel As String) As Boolean
            ' Same contract as the other updates, with sP_UserTel as the sixth element. Because
            ' the style is Wrapped, the service sees one element named after the operation
            ' containing six children in this order.
            Dim results() As Object = Me.Invoke("fcUpdateUserTel", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserTel})
            ' CType applies Visual Basic conversion rules. If the service ever returned something
            ' other than a Boolean, the conversion could throw rather than quietly yield False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcUpdateUserTelAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserTel As String)
            ' Equivalent to calling the seven-argument overload with Nothing; no separate
            ' completion route exists for this form.
            Me.fcUpdateUserTelAsync(sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserTel, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcUpdateUserTelAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserTel As String, ByVal userState As Object)
            ' The field belongs to this instance, so separate proxy instances never share
            ' callbacks or events.
            If (Me.fcUpdateUserTelOperationCompleted Is Nothing) Then
                Me.fcUpdateUserTelOperationCompleted = AddressOf Me.OnfcUpdateUserTelOperationCompleted
            End If
            ' Any exception thrown while sending is reported later through Error in the event
            ' argument. For that reason nothing here returns or throws the service result.
            Me.InvokeAsync("fcUpdateUserTel", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserTel}, Me.fcUpdateUserTelOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcUpdateUserTelOperationCompleted(ByVal arg As Object)
            ' Raising only when a handler exists also avoids allocating the event argument for
            ' fire-and-forget calls.
            If (Not (Me.fcUpdateUserTelCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error set means the request failed; Cancelled True means the call was cancelled
                ' through the base class. Only when both are clear does Results hold the single
                ' Boolean.
                RaiseEvent fcUpdateUserTelCompleted(Me, New fcUpdateUserTelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcUpdateUserMobil", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcUpdateUserMobil(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserMobil As String) As Boolean
            ' sP_UserMobil is serialized as a string element, while the four Integer arguments
            ' travel as XML integers; swapping two Integer positions in this array would still
            ' compile but send wrong values.
            Dim results() As Object = Me.Invoke("fcUpdateUserMobil", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserMobil})
            ' Index 0 is the only entry, since the operation declares no ByRef parameters.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcUpdateUserMobilAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserMobil As String)
            ' The six arguments are forwarded in the same order. A mismatch between this list and
            ' the longer overload's list would silently move values between parameters of the same
            ' type.
            Me.fcUpdateUserMobilAsync(sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserMobil, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcUpdateUserMobilAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserMobil As String, ByVal userState As Object)
            If (Me.fcUpdateUserMobilOperationCompleted Is Nothing) Then
                ' AddressOf binds to this instance's private handler, so events are raised with Me
                ' as the sender.
                Me.fcUpdateUserMobilOperationCompleted = AddressOf Me.OnfcUpdateUserMobilOperationCompleted
            End If
            ' The operation name string, not the method name of this Sub, chooses which SOAP
            ' operation runs; it must be the synchronous method's name.
            Me.InvokeAsync("fcUpdateUserMobil", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserMobil}, Me.fcUpdateUserMobilOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcUpdateUserMobilOperationCompleted(ByVal arg As Object)
            ' Checking the backing field avoids raising the event when the invocation list is
            ' empty.
            If (Not (Me.fcUpdateUserMobilCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Me is passed as sender so one handler can serve several proxy instances.
                RaiseEvent fcUpdateUserMobilCompleted(Me, New fcUpdateUserMobilCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcUpdateUserEmail", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcUpdateUserEmail(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserEmail As String) As Boolean
            ' sP_UserEmail is sent as a plain string element. Whatever checks the value needs
            ' happen on the service, and their outcome comes back only through the Boolean or a
            ' fault.
            Dim results() As Object = Me.Invoke("fcUpdateUserEmail", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserEmail})
            ' results = {False} returns False; an empty or shorter array is not expected, because
            ' Invoke throws instead of returning without a result.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcUpdateUserEmailAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserEmail As String)
            ' Supplying Nothing still counts as a valid userState for the base class, so this
            ' overload needs no state of its own.
            Me.fcUpdateUserEmailAsync(sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserEmail, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcUpdateUserEmailAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserEmail As String, ByVal userState As Object)
            ' A delegate that already exists is reused, so repeated async calls add no allocations
            ' beyond the argument array.
            If (Me.fcUpdateUserEmailOperationCompleted Is Nothing) Then
                Me.fcUpdateUserEmailOperationCompleted = AddressOf Me.OnfcUpdateUserEmailOperationCompleted
            End If
            ' The request is queued and the method returns before any network work finishes, so a
            ' later synchronous call on the same proxy does not wait for this one.
            Me.InvokeAsync("fcUpdateUserEmail", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserEmail}, Me.fcUpdateUserEmailOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcUpdateUserEmailOperationCompleted(ByVal arg As Object)
            ' Handlers attached to this event receive only results of this operation; each
            ' operation has its own event.
            If (Not (Me.fcUpdateUserEmailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers that read the result must first check Error, since a failed call
                ' carries an exception there and no Boolean.
                RaiseEvent fcUpdateUserEmailCompleted(Me, New fcUpdateUserEmailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcUpdateUserFax", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcUpdateUserFax(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserFax As String) As Boolean
            ' sP_UserFax takes the sixth position, the same slot every update uses for its string
            ' value.
            Dim results() As Object = Me.Invoke("fcUpdateUserFax", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserFax})
            ' The Boolean is the service's only report of success; it carries no reason for a
            ' False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcUpdateUserFaxAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserFax As String)
            ' This short overload exists for callers that do not correlate completions.
            Me.fcUpdateUserFaxAsync(sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserFax, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcUpdateUserFaxAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserFax As String, ByVal userState As Object)
            If (Me.fcUpdateUserFaxOperationCompleted Is Nothing) Then
                ' Created once; after that, every fcUpdateUserFaxAsync call on this instance
                ' reports through the same handler.
                Me.fcUpdateUserFaxOperationCompleted = AddressOf Me.OnfcUpdateUserFaxOperationCompleted
            End If
            ' The parameter array is rebuilt on each call, so later changes to the caller's
            ' variables do not affect a request already started.
            Me.InvokeAsync("fcUpdateUserFax", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserFax}, Me.fcUpdateUserFaxOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcUpdateUserFaxOperationCompleted(ByVal arg As Object)
            ' Completions that arrive while no handler is attached are lost; nothing stores them
            ' for later.
            If (Not (Me.fcUpdateUserFaxCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event argument exposes the same four values it received, in the order
                ' Results, Error, Cancelled, UserState.
                RaiseEvent fcUpdateUserFaxCompleted(Me, New fcUpdateUserFaxCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcUpdateUserStrasse", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcUpdateUserStrasse(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserStrasse As String) As Boolean
            ' The operation name and the Action in the attribute must both match what the service
            ' publishes. Changing only one of them breaks this update, either at Invoke or on the
            ' server.
            Dim results() As Object = Me.Invoke("fcUpdateUserStrasse", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserStrasse})
            ' Explicit CType makes the unboxing visible even though Option Strict Off would allow
            ' an implicit conversion.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcUpdateUserStrasseAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserStrasse As String)
            ' Delegates to the full overload, where the lazy callback setup lives.
            Me.fcUpdateUserStrasseAsync(sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserStrasse, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcUpdateUserStrasseAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserStrasse As String, ByVal userState As Object)
            If (Me.fcUpdateUserStrasseOperationCompleted Is Nothing) Then
                ' This handler is bound once and kept for the life of the proxy instance.
                Me.fcUpdateUserStrasseOperationCompleted = AddressOf Me.OnfcUpdateUserStrasseOperationCompleted
            End If
            ' userState is stored with the pending call and comes back as UserState in the event,
            ' whatever its type.
            Me.InvokeAsync("fcUpdateUserStrasse", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserStrasse}, Me.fcUpdateUserStrasseOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcUpdateUserStrasseOperationCompleted(ByVal arg As Object)
            ' The event field is read at completion time, so handlers added or removed while the
            ' call is running take effect.
            If (Not (Me.fcUpdateUserStrasseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Sender is this proxy. The argument is specific to this operation, so its handler
                ' signature differs from the other updates.
                RaiseEvent fcUpdateUserStrasseCompleted(Me, New fcUpdateUserStrasseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcUpdateUserPlz", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcUpdateUserPlz(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserPlz As String) As Boolean
            ' sP_UserPlz is a String parameter, so leading zeros or letters in the value reach the
            ' service unchanged.
            Dim results() As Object = Me.Invoke("fcUpdateUserPlz", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserPlz})
            ' For example, a service answer of false makes results = {False}, and the caller
            ' receives False with no exception.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcUpdateUserPlzAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserPlz As String)
            ' The completion event for this call will report Nothing as UserState.
            Me.fcUpdateUserPlzAsync(sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserPlz, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcUpdateUserPlzAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserPlz As String, ByVal userState As Object)
            If (Me.fcUpdateUserPlzOperationCompleted Is Nothing) Then
                ' Without this assignment, InvokeAsync would get a Nothing callback and the
                ' Completed event would never be raised.
                Me.fcUpdateUserPlzOperationCompleted = AddressOf Me.OnfcUpdateUserPlzOperationCompleted
            End If
            ' The call returns immediately; the result is available only through
            ' fcUpdateUserPlzCompleted.
            Me.InvokeAsync("fcUpdateUserPlz", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserPlz}, Me.fcUpdateUserPlzOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcUpdateUserPlzOperationCompleted(ByVal arg As Object)
            ' No handler means no event argument is created and the result is discarded.
            If (Not (Me.fcUpdateUserPlzCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Cancelled True or a non-Nothing Error both mean Results should not be read.
                RaiseEvent fcUpdateUserPlzCompleted(Me, New fcUpdateUserPlzCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcUpdateUserOrt", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcUpdateUserOrt(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserOrt As String) As Boolean
            ' Another single-value update: same four Integer arguments and key, and only the final
            ' string differs.
            Dim results() As Object = Me.Invoke("fcUpdateUserOrt", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserOrt})
            ' The cast cannot produce Nothing; a Boolean result is always True or False once it
            ' gets here.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcUpdateUserOrtAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserOrt As String)
            ' Callers who need to know which call completed should use the userState overload
            ' instead.
            Me.fcUpdateUserOrtAsync(sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserOrt, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcUpdateUserOrtAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserOrt As String, ByVal userState As Object)
            If (Me.fcUpdateUserOrtOperationCompleted Is Nothing) Then
                ' The first call sets the field, and later calls skip this branch.
                Me.fcUpdateUserOrtOperationCompleted = AddressOf Me.OnfcUpdateUserOrtOperationCompleted
            End If
            ' The array must list exactly the six parameters of the synchronous method in that
            ' method's order.
            Me.InvokeAsync("fcUpdateUserOrt", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserOrt}, Me.fcUpdateUserOrtOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcUpdateUserOrtOperationCompleted(ByVal arg As Object)
            ' Evaluated when the response arrives, on the synchronization context captured at the
            ' start of the call.
            If (Not (Me.fcUpdateUserOrtCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Results array is passed as is; the event argument reads the Boolean from it.
                RaiseEvent fcUpdateUserOrtCompleted(Me, New fcUpdateUserOrtCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcUpdateUserLand", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcUpdateUserLand(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserLand As String) As Boolean
            ' sP_UserLand is sent as text; no conversion or check happens on this side.
            Dim results() As Object = Me.Invoke("fcUpdateUserLand", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserLand})
            ' The service answer decides the return value; failures throw before this point.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcUpdateUserLandAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserLand As String)
            ' Nothing is forwarded as userState.
            Me.fcUpdateUserLandAsync(sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserLand, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcUpdateUserLandAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserLand As String, ByVal userState As Object)
            If (Me.fcUpdateUserLandOperationCompleted Is Nothing) Then
                ' Storing the delegate lets every later fcUpdateUserLandAsync call reuse it.
                Me.fcUpdateUserLandOperationCompleted = AddressOf Me.OnfcUpdateUserLandOperationCompleted
            End If
            ' Errors during the background request come back only through Error in the event
            ' argument.
            Me.InvokeAsync("fcUpdateUserLand", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserLand}, Me.fcUpdateUserLandOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcUpdateUserLandOperationCompleted(ByVal arg As Object)
            ' Without handlers, completion is silent.
            If (Not (Me.fcUpdateUserLandCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers get the same Boolean the blocking call would have returned, inside
                ' Results.
                RaiseEvent fcUpdateUserLandCompleted(Me, New fcUpdateUserLandCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcUpdateUserInfo", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcUpdateUserInfo(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserInfo As String) As Boolean
            ' sP_UserInfo has no length limit on this side; any limit applies only on the service.
            Dim results() As Object = Me.Invoke("fcUpdateUserInfo", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserInfo})
            ' Unboxes the single Boolean element of the response.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcUpdateUserInfoAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserInfo As String)
            ' Equivalent to passing Nothing as userState.
            Me.fcUpdateUserInfoAsync(sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcUpdateUserInfoAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserInfo As String, ByVal userState As Object)
            If (Me.fcUpdateUserInfoOperationCompleted Is Nothing) Then
                ' The handler is created only once per proxy instance.
                Me.fcUpdateUserInfoOperationCompleted = AddressOf Me.OnfcUpdateUserInfoOperationCompleted
            End If
            ' The background request uses the same URL, timeout and credentials as the blocking
            ' Invoke, because both come from this proxy instance.
            Me.InvokeAsync("fcUpdateUserInfo", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserInfo}, Me.fcUpdateUserInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcUpdateUserInfoOperationCompleted(ByVal arg As Object)
            ' A missing handler means the call runs but its outcome is never seen.
            If (Not (Me.fcUpdateUserInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled must be checked before Results is used.
                RaiseEvent fcUpdateUserInfoCompleted(Me, New fcUpdateUserInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcUpdateUserHomepage", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcUpdateUserHomepage(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserHomepage As String) As Boolean
            ' sP_UserHomepage travels as a plain string element; its content is neither checked
            ' nor reformatted here.
            Dim results() As Object = Me.Invoke("fcUpdateUserHomepage", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserHomepage})
            ' The only return value is the Boolean at index 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcUpdateUserHomepageAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserHomepage As String)
            ' Callers that do not correlate completions can use this overload.
            Me.fcUpdateUserHomepageAsync(sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserHomepage, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcUpdateUserHomepageAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserHomepage As String, ByVal userState As Object)
            If (Me.fcUpdateUserHomepageOperationCompleted Is Nothing) Then
                ' Set once and reused afterwards.
                Me.fcUpdateUserHomepageOperationCompleted = AddressOf Me.OnfcUpdateUserHomepageOperationCompleted
            End If
            ' The call returns at once and reports through fcUpdateUserHomepageCompleted.
            Me.InvokeAsync("fcUpdateUserHomepage", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserHomepage}, Me.fcUpdateUserHomepageOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcUpdateUserHomepageOperationCompleted(ByVal arg As Object)
            ' Skips the event when no handler is attached.
            If (Not (Me.fcUpdateUserHomepageCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The four completion values are copied into the operation's own argument type.
                RaiseEvent fcUpdateUserHomepageCompleted(Me, New fcUpdateUserHomepageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcUpdateUserSkype", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcUpdateUserSkype(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserSkype As String) As Boolean
            ' This operation can only be called in the blocking form: it waits for the response
            ' and throws on a fault or timeout. Its argument order matches the other updates, with
            ' sP_UserSkype last.
            Dim results() As Object = Me.Invoke("fcUpdateUserSkype", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserSkype})
            ' As in the other updates, False is a valid answer from the service, and failures
            ' arrive as exceptions before this line.
            Return CType(results(0),Boolean)
        End Function
        
    End Class
    
End Namespace
