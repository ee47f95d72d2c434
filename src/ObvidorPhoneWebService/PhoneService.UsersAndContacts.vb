' Sends each call as a SOAP request to a remote web service through the inherited
' SoapHttpClientProtocol, with operations offered in a blocking form and an event-based
' asynchronous form. A blocking function packs its arguments into an Object array in parameter
' order and calls Invoke. It then converts the first returned value to Byte(), Integer or Boolean.
' The Async overloads pass the same array to InvokeAsync with a per-operation completion delegate
' that is created on first use and then kept in a field. When a request finishes, the matching
' private handler wraps the base class's InvokeCompletedEventArgs in an operation-specific args
' object and raises that operation's Completed event. Callers should subscribe to the event before
' starting an Async call, because the result is delivered nowhere else.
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
        
        ''' <summary>
        ''' Shortcut overload that passes Nothing as the user state. Completion handlers therefore
        ''' cannot tell several concurrent fcDocInfoTextsEnabled calls apart, so use the
        ''' five-argument overload when that matters.
        ''' </summary>
        Public Overloads Sub fcDocInfoTextsEnabledAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer)
            Me.fcDocInfoTextsEnabledAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts fcDocInfoTextsEnabled without blocking the caller. The result arrives only
        ''' through the fcDocInfoTextsEnabledCompleted event and never as a return value.
        ''' </summary>
        Public Overloads Sub fcDocInfoTextsEnabledAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal userState As Object)
            ' The delegate is built once and cached in the field, so later calls find it already
            ' set and reuse one callback instance instead of allocating a new one each time.
            If (Me.fcDocInfoTextsEnabledOperationCompleted Is Nothing) Then
                Me.fcDocInfoTextsEnabledOperationCompleted = AddressOf Me.OnfcDocInfoTextsEnabledOperationCompleted
            End If
            ' userState is passed unchanged to the completion args. It is also the token that the
            ' base class's CancelAsync uses to cancel this particular request.
            Me.InvokeAsync("fcDocInfoTextsEnabled", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID}, Me.fcDocInfoTextsEnabledOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the base class's completion notice. arg is cast to InvokeCompletedEventArgs,
        ''' which is the type InvokeAsync hands to its callback; any other type would make the CType
        ''' throw InvalidCastException.
        ''' </summary>
        Private Sub OnfcDocInfoTextsEnabledOperationCompleted(ByVal arg As Object)
            ' Checking the event's backing delegate skips building the args object when no handler
            ' is attached. RaiseEvent alone would also do nothing in that case, but it would still
            ' pay for the allocation.
            If (Not (Me.fcDocInfoTextsEnabledCompletedEvent) Is Nothing) Then
                ' Results holds the deserialized return values, and Error holds any fault or
                ' transport exception that the blocking form would have thrown. Cancelled reports
                ' whether the request was cancelled through CancelAsync.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive Me as sender, so one handler shared by several PhoneService
                ' instances can tell which proxy finished.
                RaiseEvent fcDocInfoTextsEnabledCompleted(Me, New fcDocInfoTextsEnabledCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The SOAP action and both namespaces must match the service description exactly. With
        ''' Literal use and Wrapped style, the parameters are serialized as child elements named
        ''' after the parameters, inside one wrapper element named after the operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcGetDokZusatzTexte", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetDokZusatzTexte(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Invoke blocks the calling thread until the response arrives. A server fault surfaces
            ' as a SoapException and a network failure as a WebException, not as a return value.
            Dim results() As Object = Me.Invoke("fcGetDokZusatzTexte", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID})
            ' results(0) is the operation's return value. The XmlElement attribute on the return
            ' type declares it base64Binary, so the caller receives the decoded bytes rather than
            ' the text.
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' Convenience form of fcGetDokZusatzTexteAsync with no user state, so the completion args
        ''' will report Nothing as UserState.
        ''' </summary>
        Public Overloads Sub fcGetDokZusatzTexteAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer)
            Me.fcGetDokZusatzTexteAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Runs the same request as fcGetDokZusatzTexte without waiting for it. Subscribers of
        ''' fcGetDokZusatzTexteCompleted receive the byte array through the event args instead of a
        ''' return value.
        ''' </summary>
        Public Overloads Sub fcGetDokZusatzTexteAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal userState As Object)
            If (Me.fcGetDokZusatzTexteOperationCompleted Is Nothing) Then
                Me.fcGetDokZusatzTexteOperationCompleted = AddressOf Me.OnfcGetDokZusatzTexteOperationCompleted
            End If
            ' The completion callback is posted through the synchronization context captured when
            ' InvokeAsync is called. In a UI application, a call started on the UI thread
            ' therefore completes on that thread.
            Me.InvokeAsync("fcGetDokZusatzTexte", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID}, Me.fcGetDokZusatzTexteOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' If a handler of fcGetDokZusatzTexteCompleted throws, the exception propagates out of
        ''' this callback on the thread running it, not back to the code that started the call.
        ''' </summary>
        Private Sub OnfcGetDokZusatzTexteOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetDokZusatzTexteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetDokZusatzTexteCompleted(Me, New fcGetDokZusatzTexteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Differs from fcGetDokZusatzTexte only by the extra nP_SynchData integer, which goes into
        ''' the request as the fifth element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcGetUserPro", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetUserPro(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Array order must follow this method's parameter order, because values are matched to
            ' element names by position. Every argument except sP_Key is an Integer, so swapping
            ' two of them compiles silently and sends wrong values.
            Dim results() As Object = Me.Invoke("fcGetUserPro", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData})
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' No-state overload of fcGetUserProAsync, which forwards all five values unchanged.
        ''' </summary>
        Public Overloads Sub fcGetUserProAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer)
            Me.fcGetUserProAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starting fcGetUserPro again while a previous call is pending sends a second, independent
        ''' request. Each completion raises fcGetUserProCompleted separately, and the handler tells
        ''' them apart by userState.
        ''' </summary>
        Public Overloads Sub fcGetUserProAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer, ByVal userState As Object)
            If (Me.fcGetUserProOperationCompleted Is Nothing) Then
                Me.fcGetUserProOperationCompleted = AddressOf Me.OnfcGetUserProOperationCompleted
            End If
            ' The same callback field serves every concurrent fcGetUserPro request, because
            ' per-request data travels in userState rather than in the delegate.
            Me.InvokeAsync("fcGetUserPro", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData}, Me.fcGetUserProOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcGetUserProOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetUserProCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetUserProCompleted(Me, New fcGetUserProCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shares its request shape and byte-array result with fcGetUsers, differing in the action
        ''' URI and operation name. A typo in either string would send the call to a different
        ''' operation or make it fail on the server.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcGetUsers_mitEinschraenkung", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetUsers_mitEinschraenkung(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' The name passed to Invoke must equal this method's name, because the base class
            ' looks up the SOAP metadata by that name on the proxy type. Renaming the method
            ' without changing the string breaks the call at run time.
            Dim results() As Object = Me.Invoke("fcGetUsers_mitEinschraenkung", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData})
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' Starts fcGetUsers_mitEinschraenkung with Nothing as state by delegating to the
        ''' six-argument overload.
        ''' </summary>
        Public Overloads Sub fcGetUsers_mitEinschraenkungAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer)
            Me.fcGetUsers_mitEinschraenkungAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Results are delivered only through fcGetUsers_mitEinschraenkungCompleted. A caller that
        ''' never subscribes still sends the request, and its reply is dropped.
        ''' </summary>
        Public Overloads Sub fcGetUsers_mitEinschraenkungAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer, ByVal userState As Object)
            If (Me.fcGetUsers_mitEinschraenkungOperationCompleted Is Nothing) Then
                Me.fcGetUsers_mitEinschraenkungOperationCompleted = AddressOf Me.OnfcGetUsers_mitEinschraenkungOperationCompleted
            End If
            Me.InvokeAsync("fcGetUsers_mitEinschraenkung", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData}, Me.fcGetUsers_mitEinschraenkungOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the untyped completion argument into the operation-specific args, so handlers
        ''' get the byte array without casting Results themselves.
        ''' </summary>
        Private Sub OnfcGetUsers_mitEinschraenkungOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetUsers_mitEinschraenkungCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetUsers_mitEinschraenkungCompleted(Me, New fcGetUsers_mitEinschraenkungCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns the data as a raw byte array. The proxy does no decoding beyond base64, so
        ''' interpreting the bytes is up to the caller.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcGetUsers", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetUsers(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' nP_UserID and nP_SynchData are sent as given, with no range checks on the client, so
            ' zero or negative values reach the server unchanged.
            Dim results() As Object = Me.Invoke("fcGetUsers", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData})
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' Stateless shortcut for fcGetUsersAsync.
        ''' </summary>
        Public Overloads Sub fcGetUsersAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer)
            Me.fcGetUsersAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Because the delegate is set up lazily, the first asynchronous fcGetUsers call allocates
        ''' it and later calls reuse it.
        ''' </summary>
        Public Overloads Sub fcGetUsersAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer, ByVal userState As Object)
            If (Me.fcGetUsersOperationCompleted Is Nothing) Then
                Me.fcGetUsersOperationCompleted = AddressOf Me.OnfcGetUsersOperationCompleted
            End If
            Me.InvokeAsync("fcGetUsers", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData}, Me.fcGetUsersOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcGetUsersOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetUsersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetUsersCompleted(Me, New fcGetUsersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call with the same five inputs and byte-array output as fcGetUsers, sent under
        ''' the fcGetKon action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcGetKon", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetKon(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' If the response has no return element, results(0) is Nothing and the function
            ' returns Nothing instead of an empty array. Callers should check for that before
            ' reading Length.
            Dim results() As Object = Me.Invoke("fcGetKon", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData})
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' Forwards to the state-taking overload with Nothing.
        ''' </summary>
        Public Overloads Sub fcGetKonAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer)
            Me.fcGetKonAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous counterpart of fcGetKon, where the completed event is the only way to
        ''' obtain its byte array.
        ''' </summary>
        Public Overloads Sub fcGetKonAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer, ByVal userState As Object)
            If (Me.fcGetKonOperationCompleted Is Nothing) Then
                Me.fcGetKonOperationCompleted = AddressOf Me.OnfcGetKonOperationCompleted
            End If
            Me.InvokeAsync("fcGetKon", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData}, Me.fcGetKonOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcGetKonOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetKonCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetKonCompleted(Me, New fcGetKonCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same request and result pattern as fcGetKon, with its own action URI and operation name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcGetVerteil", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetVerteil(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Each Integer is boxed into the Object array, and the serializer writes it as an
            ' xs:int element.
            Dim results() As Object = Me.Invoke("fcGetVerteil", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData})
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' Shortcut without user state.
        ''' </summary>
        Public Overloads Sub fcGetVerteilAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer)
            Me.fcGetVerteilAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Passes userState through so a handler can match this reply to the request that started
        ''' it.
        ''' </summary>
        Public Overloads Sub fcGetVerteilAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer, ByVal userState As Object)
            If (Me.fcGetVerteilOperationCompleted Is Nothing) Then
                Me.fcGetVerteilOperationCompleted = AddressOf Me.OnfcGetVerteilOperationCompleted
            End If
            Me.InvokeAsync("fcGetVerteil", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData}, Me.fcGetVerteilOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcGetVerteilOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetVerteilCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetVerteilCompleted(Me, New fcGetVerteilCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same five inputs and byte-array result as fcGetVerteil, addressed to the
        ''' fcGetVerteilUser operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcGetVerteilUser", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetVerteilUser(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Invoke holds the thread for the whole round trip, so calling this from a UI thread
            ' freezes the interface until the server answers or the request times out.
            Dim results() As Object = Me.Invoke("fcGetVerteilUser", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData})
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' No-state overload of fcGetVerteilUserAsync.
        ''' </summary>
        Public Overloads Sub fcGetVerteilUserAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer)
            Me.fcGetVerteilUserAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses its own cached callback, separate from fcGetVerteil's, so completions of the two
        ''' operations raise different events.
        ''' </summary>
        Public Overloads Sub fcGetVerteilUserAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer, ByVal userState As Object)
            If (Me.fcGetVerteilUserOperationCompleted Is Nothing) Then
                Me.fcGetVerteilUserOperationCompleted = AddressOf Me.OnfcGetVerteilUserOperationCompleted
            End If
            Me.InvokeAsync("fcGetVerteilUser", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData}, Me.fcGetVerteilUserOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises fcGetVerteilUserCompleted only when at least one handler is attached.
        ''' </summary>
        Private Sub OnfcGetVerteilUserOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetVerteilUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetVerteilUserCompleted(Me, New fcGetVerteilUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends thirty values in one request and returns the server's Integer result.
        ''' dtP_UserGeburtstag is a value type, so it always carries a date, which is the default
        ''' Date value if the caller sets none.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcInsertKon", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcInsertKon(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal sP_ProIDs As String, ByVal nP_ProID As Integer, ByVal nP_VerteilID As Integer, ByVal sP_UserAnrede As String, ByVal sP_UserVorname As String, ByVal sP_UserNachname As String, ByVal sP_UserEmail As String, ByVal sP_UserTel As String, ByVal sP_UserMobil As String, ByVal sP_UserFax As String, ByVal sP_UserFirma As String, ByVal sP_UserAbteilung As String, ByVal sP_UserBeruf As String, ByVal sP_UserStrasse As String, ByVal sP_UserPlz As String, ByVal sP_UserOrt As String, ByVal sP_UserLand As String, ByVal sP_UserInfo As String, ByVal dtP_UserGeburtstag As Date, ByVal sP_UserForeColor As String, ByVal sP_UserKategorie As String, ByVal sP_UserPosition As String, ByVal sP_UserHomepage As String, ByVal sP_UserSkype As String, ByVal sP_UserMsn As String, ByVal sP_Sprache As String) As Integer
            ' All thirty arguments are listed in declaration order. Moving a parameter in the
            ' signature without moving it here shifts every later value into the wrong element.
            Dim results() As Object = Me.Invoke("fcInsertKon", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, sP_ProIDs, nP_ProID, nP_VerteilID, sP_UserAnrede, sP_UserVorname, sP_UserNachname, sP_UserEmail, sP_UserTel, sP_UserMobil, sP_UserFax, sP_UserFirma, sP_UserAbteilung, sP_UserBeruf, sP_UserStrasse, sP_UserPlz, sP_UserOrt, sP_UserLand, sP_UserInfo, dtP_UserGeburtstag, sP_UserForeColor, sP_UserKategorie, sP_UserPosition, sP_UserHomepage, sP_UserSkype, sP_UserMsn, sP_Sprache})
            ' CType turns the returned value into an Integer. If the deserialized value is
            ' Nothing, the conversion yields 0 rather than throwing.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Mirrors the blocking signature with Nothing appended as the user state.
        ''' </summary>
        Public Overloads Sub fcInsertKonAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal sP_ProIDs As String, ByVal nP_ProID As Integer, ByVal nP_VerteilID As Integer, ByVal sP_UserAnrede As String, ByVal sP_UserVorname As String, ByVal sP_UserNachname As String, ByVal sP_UserEmail As String, ByVal sP_UserTel As String, ByVal sP_UserMobil As String, ByVal sP_UserFax As String, ByVal sP_UserFirma As String, ByVal sP_UserAbteilung As String, ByVal sP_UserBeruf As String, ByVal sP_UserStrasse As String, ByVal sP_UserPlz As String, ByVal sP_UserOrt As String, ByVal sP_UserLand As String, ByVal sP_UserInfo As String, ByVal dtP_UserGeburtstag As Date, ByVal sP_UserForeColor As String, ByVal sP_UserKategorie As String, ByVal sP_UserPosition As String, ByVal sP_UserHomepage As String, ByVal sP_UserSkype As String, ByVal sP_UserMsn As String, ByVal sP_Sprache As String)
            Me.fcInsertKonAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, sP_ProIDs, nP_ProID, nP_VerteilID, sP_UserAnrede, sP_UserVorname, sP_UserNachname, sP_UserEmail, sP_UserTel, sP_UserMobil, sP_UserFax, sP_UserFirma, sP_UserAbteilung, sP_UserBeruf, sP_UserStrasse, sP_UserPlz, sP_UserOrt, sP_UserLand, sP_UserInfo, dtP_UserGeburtstag, sP_UserForeColor, sP_UserKategorie, sP_UserPosition, sP_UserHomepage, sP_UserSkype, sP_UserMsn, sP_Sprache, Nothing)
        End Sub
        
        ''' <summary>
        ''' Takes the same thirty values as fcInsertKon plus userState, and the Integer result comes
        ''' back through fcInsertKonCompleted.
        ''' </summary>
        Public Overloads Sub fcInsertKonAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal sP_ProIDs As String, ByVal nP_ProID As Integer, ByVal nP_VerteilID As Integer, ByVal sP_UserAnrede As String, ByVal sP_UserVorname As String, ByVal sP_UserNachname As String, ByVal sP_UserEmail As String, ByVal sP_UserTel As String, ByVal sP_UserMobil As String, ByVal sP_UserFax As String, ByVal sP_UserFirma As String, ByVal sP_UserAbteilung As String, ByVal sP_UserBeruf As String, ByVal sP_UserStrasse As String, ByVal sP_UserPlz As String, ByVal sP_UserOrt As String, ByVal sP_UserLand As String, ByVal sP_UserInfo As String, ByVal dtP_UserGeburtstag As Date, ByVal sP_UserForeColor As String, ByVal sP_UserKategorie As String, ByVal sP_UserPosition As String, ByVal sP_UserHomepage As String, ByVal sP_UserSkype As String, ByVal sP_UserMsn As String, ByVal sP_Sprache As String, ByVal userState As Object)
            If (Me.fcInsertKonOperationCompleted Is Nothing) Then
                Me.fcInsertKonOperationCompleted = AddressOf Me.OnfcInsertKonOperationCompleted
            End If
            ' This array must list the values in the same order as the one in fcInsertKon, because
            ' InvokeAsync matches them by position against the parameters of fcInsertKon.
            Me.InvokeAsync("fcInsertKon", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, sP_ProIDs, nP_ProID, nP_VerteilID, sP_UserAnrede, sP_UserVorname, sP_UserNachname, sP_UserEmail, sP_UserTel, sP_UserMobil, sP_UserFax, sP_UserFirma, sP_UserAbteilung, sP_UserBeruf, sP_UserStrasse, sP_UserPlz, sP_UserOrt, sP_UserLand, sP_UserInfo, dtP_UserGeburtstag, sP_UserForeColor, sP_UserKategorie, sP_UserPosition, sP_UserHomepage, sP_UserSkype, sP_UserMsn, sP_Sprache}, Me.fcInsertKonOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handlers attached to fcInsertKonCompleted get the server's Integer, or the error,
        ''' through the args built here.
        ''' </summary>
        Private Sub OnfcInsertKonOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcInsertKonCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcInsertKonCompleted(Me, New fcInsertKonCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes two Integer user identifiers, nP_MyUserID and nP_UserID, sent as separate elements
        ''' in that order. Swapping them at a call site compiles and sends each value in the other's
        ''' element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcInsertUserPro", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcInsertUserPro(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_VerteilID As Integer) As Boolean
            Dim results() As Object = Me.Invoke("fcInsertUserPro", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, nP_ProID, nP_VerteilID})
            ' A Nothing result converts to False, which cannot be told apart from an explicit
            ' False sent by the server.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Forwards to the full overload with Nothing as state.
        ''' </summary>
        Public Overloads Sub fcInsertUserProAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_VerteilID As Integer)
            Me.fcInsertUserProAsync(sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, nP_ProID, nP_VerteilID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same seven values as fcInsertUserPro, with the Boolean delivered through
        ''' fcInsertUserProCompleted.
        ''' </summary>
        Public Overloads Sub fcInsertUserProAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_VerteilID As Integer, ByVal userState As Object)
            If (Me.fcInsertUserProOperationCompleted Is Nothing) Then
                Me.fcInsertUserProOperationCompleted = AddressOf Me.OnfcInsertUserProOperationCompleted
            End If
            Me.InvokeAsync("fcInsertUserPro", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, nP_ProID, nP_VerteilID}, Me.fcInsertUserProOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The args built here carry the Boolean result together with any error or cancellation
        ''' flag.
        ''' </summary>
        Private Sub OnfcInsertUserProOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcInsertUserProCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcInsertUserProCompleted(Me, New fcInsertUserProCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a single String along with the two user identifiers and returns the server's
        ''' Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcUpdateUserAnrede", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcUpdateUserAnrede(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserAnrede As String) As Boolean
            ' sP_UserAnrede is sent as given; an empty string and Nothing are not normalized on
            ' the client.
            Dim results() As Object = Me.Invoke("fcUpdateUserAnrede", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserAnrede})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Stateless shortcut for fcUpdateUserAnredeAsync.
        ''' </summary>
        Public Overloads Sub fcUpdateUserAnredeAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserAnrede As String)
            Me.fcUpdateUserAnredeAsync(sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserAnrede, Nothing)
        End Sub
        
        ''' <summary>
        ''' Several fcUpdateUserAnrede updates started back to back may complete in any order, so a
        ''' handler needs userState to know which one finished.
        ''' </summary>
        Public Overloads Sub fcUpdateUserAnredeAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserAnrede As String, ByVal userState As Object)
            If (Me.fcUpdateUserAnredeOperationCompleted Is Nothing) Then
                Me.fcUpdateUserAnredeOperationCompleted = AddressOf Me.OnfcUpdateUserAnredeOperationCompleted
            End If
            Me.InvokeAsync("fcUpdateUserAnrede", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserAnrede}, Me.fcUpdateUserAnredeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises fcUpdateUserAnredeCompleted with the args wrapped in the operation-specific type.
        ''' </summary>
        Private Sub OnfcUpdateUserAnredeOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcUpdateUserAnredeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcUpdateUserAnredeCompleted(Me, New fcUpdateUserAnredeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same shape as fcUpdateUserAnrede with sP_UserVorname as the sixth element, sent under
        ''' its own action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcUpdateUserVorname", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcUpdateUserVorname(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserVorname As String) As Boolean
            ' Invoke serializes the six values under the parameter names of this method, so
            ' renaming a parameter changes the element name the server receives.
            Dim results() As Object = Me.Invoke("fcUpdateUserVorname", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserVorname})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Forwards to the full overload with Nothing as state.
        ''' </summary>
        Public Overloads Sub fcUpdateUserVornameAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserVorname As String)
            Me.fcUpdateUserVornameAsync(sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserVorname, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking fcUpdateUserVorname, whose Boolean arrives through
        ''' fcUpdateUserVornameCompleted.
        ''' </summary>
        Public Overloads Sub fcUpdateUserVornameAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserVorname As String, ByVal userState As Object)
            If (Me.fcUpdateUserVornameOperationCompleted Is Nothing) Then
                Me.fcUpdateUserVornameOperationCompleted = AddressOf Me.OnfcUpdateUserVornameOperationCompleted
            End If
            Me.InvokeAsync("fcUpdateUserVorname", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserVorname}, Me.fcUpdateUserVornameOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcUpdateUserVornameOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcUpdateUserVornameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The sender is this proxy instance, and the args carry the Boolean result, any
                ' error, the cancellation flag and the caller's userState.
                RaiseEvent fcUpdateUserVornameCompleted(Me, New fcUpdateUserVornameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
