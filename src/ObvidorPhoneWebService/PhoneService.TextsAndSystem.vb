' Client-side SOAP proxy calls, sent over HTTP through the inherited SoapHttpClientProtocol, for
' the remote operations whose names the methods carry, among them text updates and deletes,
' lookups that turn a subdomain string into an Integer, and a check that sends only sP_Key. Each
' operation follows one pattern: a synchronous Function hands its arguments to Invoke and casts
' the first result; a pair of Async overloads starts the same request through InvokeAsync; a
' private handler turns the library's completion object into an operation-specific event. The only
' per-instance state involved is one cached callback field and one event per operation, so
' concurrent async calls of one operation share a callback and are told apart only by userState.
' Option Strict Off permits late binding and implicit narrowing, though every result here is
' converted with an explicit CType.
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
        ''' The first attribute argument is sent as the SOAPAction header. RequestNamespace and
        ''' ResponseNamespace set the XML namespace of the wrapper elements, Literal use serializes
        ''' by schema without SOAP encoding attributes, and Wrapped style places each parameter as a
        ''' child of one element named after the operation. Invoke finds this attribute by the
        ''' method name string it is given, so the attribute has to stay on the method whose name
        ''' matches that string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcUpdateText", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcUpdateText(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_TextID As Integer, ByVal sP_Text As String) As Boolean
            ' Invoke blocks until the response arrives or the inherited Timeout elapses. It
            ' serializes the array elements against this method's parameter list in the order
            ' given, so the array must match the signature exactly: fcUpdateText(key, 3, 7, 12,
            ' 40, "abc") yields six elements with the key first and the text last. A server fault
            ' is thrown here as SoapException and a transport failure as WebException, so no
            ' result is returned in those cases.
            Dim results() As Object = Me.Invoke("fcUpdateText", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_TextID, sP_Text})
            ' With no ByRef parameters the result array holds only the return value, so index 0 is
            ' it; CType turns the deserialized Object into the declared Boolean.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState, so completions of calls started through this
        ''' overload cannot be told apart by UserState when several are pending.
        ''' </summary>
        Public Overloads Sub fcUpdateTextAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_TextID As Integer, ByVal sP_Text As String)
            Me.fcUpdateTextAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_TextID, sP_Text, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns without waiting. The result arrives later through the fcUpdateTextCompleted
        ''' event instead of a return value, and userState is handed back unchanged in the event
        ''' arguments.
        ''' </summary>
        Public Overloads Sub fcUpdateTextAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_TextID As Integer, ByVal sP_Text As String, ByVal userState As Object)
            ' The callback is built once per proxy instance and cached in this field, so repeated
            ' calls reuse one delegate instead of creating a new one each time.
            If (Me.fcUpdateTextOperationCompleted Is Nothing) Then
                Me.fcUpdateTextOperationCompleted = AddressOf Me.OnfcUpdateTextOperationCompleted
            End If
            ' InvokeAsync captures the current synchronization context at this point and later
            ' posts the cached callback through it. In a UI application the completion handler
            ' therefore runs on the thread that started the call.
            Me.InvokeAsync("fcUpdateText", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_TextID, sP_Text}, Me.fcUpdateTextOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Takes a plain Object because the callback type accepts a single Object argument; the
        ''' handler's job is to convert it into the typed event for subscribers.
        ''' </summary>
        Private Sub OnfcUpdateTextOperationCompleted(ByVal arg As Object)
            ' fcUpdateTextCompletedEvent is the backing delegate the language creates for the
            ' fcUpdateTextCompleted event. Testing it first skips building event arguments when no
            ' handler is attached.
            If (Not (Me.fcUpdateTextCompletedEvent) Is Nothing) Then
                ' The cast relies on the argument being an InvokeCompletedEventArgs, which holds
                ' for completions delivered through InvokeAsync.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed through untouched. On a
                ' failed or cancelled call, the error or cancel flag reaches the handler instead
                ' of being thrown on this thread.
                RaiseEvent fcUpdateTextCompleted(Me, New fcUpdateTextCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Only the action string in the first argument differs from the neighbouring operations;
        ''' it goes out as the SOAPAction header of every fcDeleteText request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcDeleteText", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcDeleteText(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_TextID As Integer) As Boolean
            ' Five arguments in signature order: the key, then four integers ending with
            ' nP_TextID. Unlike fcUpdateText, no text is sent.
            Dim results() As Object = Me.Invoke("fcDeleteText", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_TextID})
            ' The proxy returns the Boolean exactly as deserialized and attaches no meaning to
            ' True or False.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub fcDeleteTextAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_TextID As Integer)
            Me.fcDeleteTextAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_TextID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Any completion for this operation on this instance, including concurrent ones, goes
        ''' through the one callback cached here.
        ''' </summary>
        Public Overloads Sub fcDeleteTextAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_TextID As Integer, ByVal userState As Object)
            If (Me.fcDeleteTextOperationCompleted Is Nothing) Then
                Me.fcDeleteTextOperationCompleted = AddressOf Me.OnfcDeleteTextOperationCompleted
            End If
            ' Several fcDeleteText requests may be pending at once. Because all of them complete
            ' through the same callback, only the userState passed here distinguishes them in the
            ' event.
            Me.InvokeAsync("fcDeleteText", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_TextID}, Me.fcDeleteTextOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcDeleteTextOperationCompleted(ByVal arg As Object)
            ' With no subscriber the completion is dropped silently, along with any Error it
            ' carries. A caller that needs to see failures must attach to fcDeleteTextCompleted
            ' before the call completes; attaching before starting the call is the sure way.
            If (Not (Me.fcDeleteTextCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed arguments keep the raw Results array, whose first element is the
                ' Boolean the synchronous method would have returned.
                RaiseEvent fcDeleteTextCompleted(Me, New fcDeleteTextCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetTextBerecht", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetTextBerecht(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer) As Boolean
            ' Sends the same key and three integers that fcUpdateText and fcDeleteText send first,
            ' without any text ID or text.
            Dim results() As Object = Me.Invoke("fcGetTextBerecht", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID})
            ' Returns the deserialized Boolean unchanged.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub fcGetTextBerechtAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer)
            Me.fcGetTextBerechtAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same non-blocking pattern as the other Async methods; the answer comes through
        ''' fcGetTextBerechtCompleted.
        ''' </summary>
        Public Overloads Sub fcGetTextBerechtAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal userState As Object)
            If (Me.fcGetTextBerechtOperationCompleted Is Nothing) Then
                Me.fcGetTextBerechtOperationCompleted = AddressOf Me.OnfcGetTextBerechtOperationCompleted
            End If
            ' The name string passed here is the synchronous method's name, and InvokeAsync uses
            ' it to find the serialization metadata. The async path therefore breaks if
            ' fcGetTextBerecht is renamed or its parameter list changes without updating this
            ' array.
            Me.InvokeAsync("fcGetTextBerecht", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID}, Me.fcGetTextBerechtOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcGetTextBerechtOperationCompleted(ByVal arg As Object)
            ' Without a handler, the response, or any error, is discarded here.
            If (Not (Me.fcGetTextBerechtCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetTextBerechtCompleted(Me, New fcGetTextBerechtCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcPersBenach", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcPersBenach(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal sP_Users As String, ByVal sP_Text As String, ByVal sP_Sprache As String) As Boolean
            ' Seven arguments: the key and three integers, then three strings in the order
            ' sP_Users, sP_Text, sP_Sprache. Swapping two of the strings would still compile and
            ' send, so their order has to be checked by eye.
            Dim results() As Object = Me.Invoke("fcPersBenach", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, sP_Users, sP_Text, sP_Sprache})
            ' Boolean result passed back unchanged.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub fcPersBenachAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal sP_Users As String, ByVal sP_Text As String, ByVal sP_Sprache As String)
            ' Forwards with Nothing as userState, keeping all seven values in place.
            Me.fcPersBenachAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, sP_Users, sP_Text, sP_Sprache, Nothing)
        End Sub
        
        Public Overloads Sub fcPersBenachAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal sP_Users As String, ByVal sP_Text As String, ByVal sP_Sprache As String, ByVal userState As Object)
            If (Me.fcPersBenachOperationCompleted Is Nothing) Then
                Me.fcPersBenachOperationCompleted = AddressOf Me.OnfcPersBenachOperationCompleted
            End If
            ' The array repeats the synchronous call's seven arguments in the same order; any
            ' change to one must be made to both.
            Me.InvokeAsync("fcPersBenach", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, sP_Users, sP_Text, sP_Sprache}, Me.fcPersBenachOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcPersBenachOperationCompleted(ByVal arg As Object)
            ' Builds and raises fcPersBenachCompleted only when at least one handler is attached.
            If (Not (Me.fcPersBenachCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled travel inside the event arguments, so a failure never throws
                ' from this handler.
                RaiseEvent fcPersBenachCompleted(Me, New fcPersBenachCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcSendFehlMail", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcSendFehlMail(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_EmailAn As Integer, ByVal sP_Betreff As String, ByVal sP_Body As String, ByVal sP_Sprache As String) As Boolean
            ' Ten arguments, the longest list here: the key, six integers ending with nP_EmailAn,
            ' then the strings sP_Betreff, sP_Body and sP_Sprache. Unlike most operations it takes
            ' nP_MyUserID instead of nP_UserID. Because six integers sit next to each other, a
            ' transposition among them type-checks yet sends values to the wrong elements.
            Dim results() As Object = Me.Invoke("fcSendFehlMail", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_MyUserID, nP_EmailAn, sP_Betreff, sP_Body, sP_Sprache})
            ' Returns the server's Boolean without any check on this side.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub fcSendFehlMailAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_EmailAn As Integer, ByVal sP_Betreff As String, ByVal sP_Body As String, ByVal sP_Sprache As String)
            ' Forwards with Nothing as userState.
            Me.fcSendFehlMailAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_MyUserID, nP_EmailAn, sP_Betreff, sP_Body, sP_Sprache, Nothing)
        End Sub
        
        Public Overloads Sub fcSendFehlMailAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_EmailAn As Integer, ByVal sP_Betreff As String, ByVal sP_Body As String, ByVal sP_Sprache As String, ByVal userState As Object)
            ' Callback cached on first use, as for the other operations.
            If (Me.fcSendFehlMailOperationCompleted Is Nothing) Then
                Me.fcSendFehlMailOperationCompleted = AddressOf Me.OnfcSendFehlMailOperationCompleted
            End If
            ' Must list the same ten values in the same order as the synchronous array above.
            Me.InvokeAsync("fcSendFehlMail", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_MyUserID, nP_EmailAn, sP_Betreff, sP_Body, sP_Sprache}, Me.fcSendFehlMailOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcSendFehlMailOperationCompleted(ByVal arg As Object)
            ' No subscriber means the outcome of the request, including an error, is never
            ' observed.
            If (Not (Me.fcSendFehlMailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' UserState comes back as given to the Async overload, which lets a handler match
                ' this completion to its request.
                RaiseEvent fcSendFehlMailCompleted(Me, New fcSendFehlMailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcOk", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcOk(ByVal sP_Key As String) As Boolean
            ' The only operation here that sends just sP_Key, with no database or ID values, in a
            ' one-element array.
            Dim results() As Object = Me.Invoke("fcOk", New Object() {sP_Key})
            ' The Boolean the server returns for that key alone.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub fcOkAsync(ByVal sP_Key As String)
            ' Forwards with Nothing as userState.
            Me.fcOkAsync(sP_Key, Nothing)
        End Sub
        
        Public Overloads Sub fcOkAsync(ByVal sP_Key As String, ByVal userState As Object)
            If (Me.fcOkOperationCompleted Is Nothing) Then
                Me.fcOkOperationCompleted = AddressOf Me.OnfcOkOperationCompleted
            End If
            ' The single-element array mirrors the synchronous call; userState rides alongside
            ' rather than inside the request.
            Me.InvokeAsync("fcOk", New Object() {sP_Key}, Me.fcOkOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcOkOperationCompleted(ByVal arg As Object)
            ' Skips raising the event when fcOkCompleted has no handler.
            If (Not (Me.fcOkCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcOkCompleted(Me, New fcOkCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetDBNr", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetDBNr(ByVal sP_Key As String, ByVal sP_Subdomain As String) As Integer
            ' Sends the key and a subdomain string. This operation and fcGetManID are the ones
            ' here that accept a subdomain, while most others take nP_DBNr and nP_ManID integers;
            ' the proxy itself does not connect these values.
            Dim results() As Object = Me.Invoke("fcGetDBNr", New Object() {sP_Key, sP_Subdomain})
            ' CType only unboxes the value to Integer; the deserializer has already produced it,
            ' so no text parsing happens here.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub fcGetDBNrAsync(ByVal sP_Key As String, ByVal sP_Subdomain As String)
            ' Forwards with Nothing as userState.
            Me.fcGetDBNrAsync(sP_Key, sP_Subdomain, Nothing)
        End Sub
        
        Public Overloads Sub fcGetDBNrAsync(ByVal sP_Key As String, ByVal sP_Subdomain As String, ByVal userState As Object)
            If (Me.fcGetDBNrOperationCompleted Is Nothing) Then
                Me.fcGetDBNrOperationCompleted = AddressOf Me.OnfcGetDBNrOperationCompleted
            End If
            ' Same two arguments as the synchronous call, in the same order.
            Me.InvokeAsync("fcGetDBNr", New Object() {sP_Key, sP_Subdomain}, Me.fcGetDBNrOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcGetDBNrOperationCompleted(ByVal arg As Object)
            ' Raises fcGetDBNrCompleted only when a handler exists.
            If (Not (Me.fcGetDBNrCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Integer stays boxed inside Results until the typed arguments expose it.
                RaiseEvent fcGetDBNrCompleted(Me, New fcGetDBNrCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetManID", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetManID(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal sP_Subdomain As String) As Integer
            ' nP_DBNr sits between the key and the subdomain. The returned Integer has the same
            ' type as the nP_ManID parameter of other operations, but any link between the two is
            ' left to the caller.
            Dim results() As Object = Me.Invoke("fcGetManID", New Object() {sP_Key, nP_DBNr, sP_Subdomain})
            ' Unboxes the Integer result.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub fcGetManIDAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal sP_Subdomain As String)
            Me.fcGetManIDAsync(sP_Key, nP_DBNr, sP_Subdomain, Nothing)
        End Sub
        
        Public Overloads Sub fcGetManIDAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal sP_Subdomain As String, ByVal userState As Object)
            If (Me.fcGetManIDOperationCompleted Is Nothing) Then
                Me.fcGetManIDOperationCompleted = AddressOf Me.OnfcGetManIDOperationCompleted
            End If
            ' Three values in signature order; userState is kept apart from the request.
            Me.InvokeAsync("fcGetManID", New Object() {sP_Key, nP_DBNr, sP_Subdomain}, Me.fcGetManIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcGetManIDOperationCompleted(ByVal arg As Object)
            ' A completion with no handler is dropped, so a caller who wants the Integer must
            ' subscribe to fcGetManIDCompleted.
            If (Not (Me.fcGetManIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetManIDCompleted(Me, New fcGetManIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetFolderPath", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetFolderPath(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer) As String
            ' Four arguments, the same leading values as fcGetTextBerecht.
            Dim results() As Object = Me.Invoke("fcGetFolderPath", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID})
            ' If the deserialized value is Nothing, CType passes Nothing through instead of
            ' producing an empty string. A caller building a path from the result has to handle
            ' both cases.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub fcGetFolderPathAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer)
            Me.fcGetFolderPathAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, Nothing)
        End Sub
        
        Public Overloads Sub fcGetFolderPathAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal userState As Object)
            If (Me.fcGetFolderPathOperationCompleted Is Nothing) Then
                Me.fcGetFolderPathOperationCompleted = AddressOf Me.OnfcGetFolderPathOperationCompleted
            End If
            ' Same four arguments as the synchronous call.
            Me.InvokeAsync("fcGetFolderPath", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID}, Me.fcGetFolderPathOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcGetFolderPathOperationCompleted(ByVal arg As Object)
            ' Skips raising the event when fcGetFolderPathCompleted has no handler.
            If (Not (Me.fcGetFolderPathCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetFolderPathCompleted(Me, New fcGetFolderPathCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetUserID", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetUserID(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal sP_User As String, ByVal sP_Kennwort As String) As Integer
            ' sP_User and sP_Kennwort travel as ordinary string elements inside the SOAP body.
            ' Whether they are encrypted in transit depends only on the scheme of the Url the
            ' proxy is set to.
            Dim results() As Object = Me.Invoke("fcGetUserID", New Object() {sP_Key, nP_DBNr, nP_ManID, sP_User, sP_Kennwort})
            ' Unboxes the Integer the server returns.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub fcGetUserIDAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal sP_User As String, ByVal sP_Kennwort As String)
            ' Forwards with Nothing as userState.
            Me.fcGetUserIDAsync(sP_Key, nP_DBNr, nP_ManID, sP_User, sP_Kennwort, Nothing)
        End Sub
        
        Public Overloads Sub fcGetUserIDAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal sP_User As String, ByVal sP_Kennwort As String, ByVal userState As Object)
            If (Me.fcGetUserIDOperationCompleted Is Nothing) Then
                Me.fcGetUserIDOperationCompleted = AddressOf Me.OnfcGetUserIDOperationCompleted
            End If
            ' Same five values as the synchronous array; userState comes back unchanged in
            ' fcGetUserIDCompleted.
            Me.InvokeAsync("fcGetUserID", New Object() {sP_Key, nP_DBNr, nP_ManID, sP_User, sP_Kennwort}, Me.fcGetUserIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcGetUserIDOperationCompleted(ByVal arg As Object)
            ' Without a handler the returned Integer, or any error, is discarded.
            If (Not (Me.fcGetUserIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetUserIDCompleted(Me, New fcGetUserIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetLizenzAblauf", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetLizenzAblauf(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer) As Boolean
            ' Sends the key plus nP_DBNr and nP_ManID, without a user ID.
            Dim results() As Object = Me.Invoke("fcGetLizenzAblauf", New Object() {sP_Key, nP_DBNr, nP_ManID})
            ' Boolean returned as deserialized.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub fcGetLizenzAblaufAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer)
            Me.fcGetLizenzAblaufAsync(sP_Key, nP_DBNr, nP_ManID, Nothing)
        End Sub
        
        Public Overloads Sub fcGetLizenzAblaufAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal userState As Object)
            If (Me.fcGetLizenzAblaufOperationCompleted Is Nothing) Then
                Me.fcGetLizenzAblaufOperationCompleted = AddressOf Me.OnfcGetLizenzAblaufOperationCompleted
            End If
            ' Three values in signature order.
            Me.InvokeAsync("fcGetLizenzAblauf", New Object() {sP_Key, nP_DBNr, nP_ManID}, Me.fcGetLizenzAblaufOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcGetLizenzAblaufOperationCompleted(ByVal arg As Object)
            ' Raises fcGetLizenzAblaufCompleted only when a handler exists.
            If (Not (Me.fcGetLizenzAblaufCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetLizenzAblaufCompleted(Me, New fcGetLizenzAblaufCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetFehlVers", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetFehlVers(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer) As String
            ' Same three arguments as fcGetLizenzAblauf, but the response is read as a String.
            Dim results() As Object = Me.Invoke("fcGetFehlVers", New Object() {sP_Key, nP_DBNr, nP_ManID})
            ' A Nothing result passes through CType unchanged, so callers should test for it
            ' before using the string.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub fcGetFehlVersAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer)
            Me.fcGetFehlVersAsync(sP_Key, nP_DBNr, nP_ManID, Nothing)
        End Sub
        
        Public Overloads Sub fcGetFehlVersAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal userState As Object)
            If (Me.fcGetFehlVersOperationCompleted Is Nothing) Then
                Me.fcGetFehlVersOperationCompleted = AddressOf Me.OnfcGetFehlVersOperationCompleted
            End If
            ' Same three values as the synchronous call.
            Me.InvokeAsync("fcGetFehlVers", New Object() {sP_Key, nP_DBNr, nP_ManID}, Me.fcGetFehlVersOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcGetFehlVersOperationCompleted(ByVal arg As Object)
            ' Drops the completion when no handler is attached.
            If (Not (Me.fcGetFehlVersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetFehlVersCompleted(Me, New fcGetFehlVersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetFehlVersSign", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetFehlVersSign(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer) As String
            ' Same argument list and String result as fcGetFehlVers; only the operation name and
            ' action string differ.
            Dim results() As Object = Me.Invoke("fcGetFehlVersSign", New Object() {sP_Key, nP_DBNr, nP_ManID})
            ' As with the other String results, Nothing is returned as Nothing.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub fcGetFehlVersSignAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer)
            Me.fcGetFehlVersSignAsync(sP_Key, nP_DBNr, nP_ManID, Nothing)
        End Sub
        
        Public Overloads Sub fcGetFehlVersSignAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal userState As Object)
            If (Me.fcGetFehlVersSignOperationCompleted Is Nothing) Then
                Me.fcGetFehlVersSignOperationCompleted = AddressOf Me.OnfcGetFehlVersSignOperationCompleted
            End If
            ' Three values in the synchronous call's order.
            Me.InvokeAsync("fcGetFehlVersSign", New Object() {sP_Key, nP_DBNr, nP_ManID}, Me.fcGetFehlVersSignOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcGetFehlVersSignOperationCompleted(ByVal arg As Object)
            ' Raises fcGetFehlVersSignCompleted only when a handler exists.
            If (Not (Me.fcGetFehlVersSignCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetFehlVersSignCompleted(Me, New fcGetFehlVersSignCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetLizenzModule", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetLizenzModule(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer) As String
            ' Sends the key, nP_DBNr and nP_ManID, and reads the answer as a String.
            Dim results() As Object = Me.Invoke("fcGetLizenzModule", New Object() {sP_Key, nP_DBNr, nP_ManID})
            ' The String comes back exactly as deserialized, with no parsing or splitting here.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub fcGetLizenzModuleAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer)
            Me.fcGetLizenzModuleAsync(sP_Key, nP_DBNr, nP_ManID, Nothing)
        End Sub
        
        Public Overloads Sub fcGetLizenzModuleAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal userState As Object)
            If (Me.fcGetLizenzModuleOperationCompleted Is Nothing) Then
                Me.fcGetLizenzModuleOperationCompleted = AddressOf Me.OnfcGetLizenzModuleOperationCompleted
            End If
            ' Same three values; the result reaches fcGetLizenzModuleCompleted.
            Me.InvokeAsync("fcGetLizenzModule", New Object() {sP_Key, nP_DBNr, nP_ManID}, Me.fcGetLizenzModuleOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcGetLizenzModuleOperationCompleted(ByVal arg As Object)
            ' A completion with no handler is discarded silently.
            If (Not (Me.fcGetLizenzModuleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetLizenzModuleCompleted(Me, New fcGetLizenzModuleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcDocInfoTextsEnabled", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcDocInfoTextsEnabled(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer) As Boolean
            ' This operation is called only through this blocking form, so the calling thread
            ' waits until the server answers or the inherited Timeout ends the request with an
            ' exception.
            Dim results() As Object = Me.Invoke("fcDocInfoTextsEnabled", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID})
            ' Index 0 holds the Boolean return value because the operation has no ByRef
            ' parameters.
            Return CType(results(0),Boolean)
        End Function
        
    End Class
    
End Namespace
