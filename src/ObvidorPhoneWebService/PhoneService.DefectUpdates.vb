' Client-side SOAP calls that read one decimal value from a remote service and change single
' attributes of a record there, each identified by a key, a database number and a chain of integer
' IDs. Most operations come in three shapes: a blocking function that calls Invoke and casts the
' first element of the reply, a short async overload that passes Nothing as user state, and a full
' async overload that starts InvokeAsync with a lazily created callback. That callback turns the
' library's InvokeCompletedEventArgs into the operation's own event args and raises the matching
' Completed event. The callback delegate fields are shared by every async call on one proxy
' instance, so per-call identity travels only in userState.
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
        Public Overloads Sub fcUpdateFehlFotoAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_FotoNr As Integer, ByVal nP_UserID As Integer, ByVal sP_File As String, ByVal sP_Endung As String, ByVal userState As Object)
            ' The callback delegate is built on the first async call and cached in this field, so
            ' later calls on the same proxy reuse one delegate instead of allocating a new one
            ' each time.
            If (Me.fcUpdateFehlFotoOperationCompleted Is Nothing) Then
                ' Binding to an instance method ties the callback to this proxy, so the completed
                ' event is raised from the same object the call was started on.
                Me.fcUpdateFehlFotoOperationCompleted = AddressOf Me.OnfcUpdateFehlFotoOperationCompleted
            End If
            ' InvokeAsync returns at once. The nine values are serialized by position against the
            ' parameters of the method that carries the SoapDocumentMethodAttribute for the name
            ' "fcUpdateFehlFoto", so their count and order must match that signature exactly.
            ' userState comes back unchanged in the event args and is also the handle CancelAsync
            ' takes to cancel this one call.
            Me.InvokeAsync("fcUpdateFehlFoto", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_FotoNr, nP_UserID, sP_File, sP_Endung}, Me.fcUpdateFehlFotoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Called by the protocol base class when the request finishes, fails or is cancelled.
        ''' Under the event-based async pattern it runs on the synchronization context captured when
        ''' InvokeAsync started, such as a UI thread.
        ''' </summary>
        Private Sub OnfcUpdateFehlFotoOperationCompleted(ByVal arg As Object)
            ' fcUpdateFehlFotoCompletedEvent is the backing delegate Visual Basic generates for
            ' the fcUpdateFehlFotoCompleted event. It is Nothing while no handler is attached, and
            ' in that case the reply, including any error, is dropped without notice.
            If (Not (Me.fcUpdateFehlFotoCompletedEvent) Is Nothing) Then
                ' The base class passes InvokeCompletedEventArgs as the callback argument, so this
                ' cast succeeds. The parameter is typed Object only because the SendOrPostCallback
                ' delegate requires it.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied into the operation-specific
                ' args. A failed call therefore reaches subscribers only through Error, not as an
                ' exception thrown on this thread.
                RaiseEvent fcUpdateFehlFotoCompleted(Me, New fcUpdateFehlFotoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/fcGetFileLiz", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetFileLiz(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer) As Decimal
            ' Invoke blocks until the SOAP reply arrives. It wraps the four values in a request
            ' element named after the operation, in the namespace given by the attribute, and
            ' sends it with the attribute's SOAPAction. A fault throws SoapException and a
            ' transport failure throws WebException.
            Dim results() As Object = Me.Invoke("fcGetFileLiz", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID})
            ' results(0) holds the deserialized return value; further elements would only carry
            ' ByRef parameters, and this call has none. A reply of 12.5 arrives as a boxed Decimal
            ' 12.5 and is unboxed unchanged.
            Return CType(results(0),Decimal)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetFileLizAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer)
            ' Passing Nothing as userState makes the completed event's UserState Nothing, so
            ' handlers cannot tell overlapping fcGetFileLiz calls apart. Callers with several
            ' calls in flight need the five-argument overload.
            Me.fcGetFileLizAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetFileLizAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal userState As Object)
            ' Uses the same lazy caching as the photo update, but in its own field, so each
            ' operation routes completions only to its own handler.
            If (Me.fcGetFileLizOperationCompleted Is Nothing) Then
                ' InvokeAsync receives the delegate value at call time. Replacing this field later
                ' would therefore affect only calls started afterwards, not calls already pending.
                Me.fcGetFileLizOperationCompleted = AddressOf Me.OnfcGetFileLizOperationCompleted
            End If
            ' The four values go out in the same order as in the blocking fcGetFileLiz. The
            ' Decimal reply is not returned here; it reaches subscribers through the event args.
            Me.InvokeAsync("fcGetFileLiz", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID}, Me.fcGetFileLizOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once for each finished fcGetFileLiz request, whether it completed, failed or was
        ''' cancelled.
        ''' </summary>
        Private Sub OnfcGetFileLizOperationCompleted(ByVal arg As Object)
            ' Skips building event args when nothing is subscribed to fcGetFileLizCompleted.
            If (Not (Me.fcGetFileLizCompletedEvent) Is Nothing) Then
                ' On success, Results holds the reply values with the boxed Decimal first. On
                ' error or cancellation they are not meaningful.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The sender is this proxy, so a handler shared between several proxies can tell
                ' which instance finished.
                RaiseEvent fcGetFileLizCompleted(Me, New fcGetFileLizCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/fcUpdateFehlTitel", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcUpdateFehlTitel(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_fehl_titel As String) As Boolean
            ' Seven values travel in this order: key, database number, three IDs, user ID and the
            ' new title text. The service answers with a single Boolean.
            Dim results() As Object = Me.Invoke("fcUpdateFehlTitel", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_fehl_titel})
            ' CType on an Object goes through the runtime conversion helpers. A reply held as
            ' another convertible type still converts, and an unconvertible one throws
            ' InvalidCastException; a boxed True is simply returned as True.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcUpdateFehlTitelAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_fehl_titel As String)
            ' Forwards to the eight-argument overload with Nothing as userState. All other
            ' arguments pass through unchanged.
            Me.fcUpdateFehlTitelAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_fehl_titel, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcUpdateFehlTitelAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_fehl_titel As String, ByVal userState As Object)
            ' Created on first use and kept for the lifetime of the proxy instance.
            If (Me.fcUpdateFehlTitelOperationCompleted Is Nothing) Then
                Me.fcUpdateFehlTitelOperationCompleted = AddressOf Me.OnfcUpdateFehlTitelOperationCompleted
            End If
            ' The string "fcUpdateFehlTitel" must name the method carrying the
            ' SoapDocumentMethodAttribute, because InvokeAsync looks up the serialization metadata
            ' by that name. A mismatch fails at run time, not at compile time.
            Me.InvokeAsync("fcUpdateFehlTitel", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_fehl_titel}, Me.fcUpdateFehlTitelOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' One handler serves every pending title update on this proxy; it tells the calls apart
        ''' only through UserState.
        ''' </summary>
        Private Sub OnfcUpdateFehlTitelOperationCompleted(ByVal arg As Object)
            ' With no subscriber, the Boolean result is discarded.
            If (Not (Me.fcUpdateFehlTitelCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Boolean success flag is passed to fcUpdateFehlTitelCompletedEventArgs inside
                ' the Results array.
                RaiseEvent fcUpdateFehlTitelCompleted(Me, New fcUpdateFehlTitelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/fcUpdateFehlBeschreib", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcUpdateFehlBeschreib(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_FehlBeschreib As String) As Boolean
            ' Same layout as the title update, with the description text as the seventh value. The
            ' string is sent without any local check of length or content.
            Dim results() As Object = Me.Invoke("fcUpdateFehlBeschreib", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_FehlBeschreib})
            ' Only a Boolean comes back; the stored description itself is not returned by this
            ' call.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcUpdateFehlBeschreibAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_FehlBeschreib As String)
            ' Convenience overload with no user state, so its completion cannot be matched to this
            ' specific call.
            Me.fcUpdateFehlBeschreibAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_FehlBeschreib, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcUpdateFehlBeschreibAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_FehlBeschreib As String, ByVal userState As Object)
            ' After the first async description update, the field is already set and this branch
            ' is skipped.
            If (Me.fcUpdateFehlBeschreibOperationCompleted Is Nothing) Then
                Me.fcUpdateFehlBeschreibOperationCompleted = AddressOf Me.OnfcUpdateFehlBeschreibOperationCompleted
            End If
            ' The positional order matches fcUpdateFehlBeschreib: key, database number, ManID,
            ' ProID, FehlID, UserID, description.
            Me.InvokeAsync("fcUpdateFehlBeschreib", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_FehlBeschreib}, Me.fcUpdateFehlBeschreibOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raised on the captured context when a description update ends.
        ''' </summary>
        Private Sub OnfcUpdateFehlBeschreibOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcUpdateFehlBeschreibCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState are forwarded as they are, so a handler must
                ' check Error and Cancelled before relying on the result.
                RaiseEvent fcUpdateFehlBeschreibCompleted(Me, New fcUpdateFehlBeschreibCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/fcUpdateFehlZustaendig", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcUpdateFehlZustaendig(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal nP_FehlZustaendig As Integer) As Boolean
            ' Unlike the text updates, the seventh value here is an Integer. It is serialized as
            ' an XML int, so zero and negative values are sent without local validation.
            Dim results() As Object = Me.Invoke("fcUpdateFehlZustaendig", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, nP_FehlZustaendig})
            ' A SOAP fault throws before this line is reached, so False here means the service
            ' itself reported failure.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcUpdateFehlZustaendigAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal nP_FehlZustaendig As Integer)
            ' Passes Nothing as userState to the full overload.
            Me.fcUpdateFehlZustaendigAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, nP_FehlZustaendig, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcUpdateFehlZustaendigAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal nP_FehlZustaendig As Integer, ByVal userState As Object)
            ' The delegate is cached in a field separate from the other operations', so
            ' completions cannot cross between them.
            If (Me.fcUpdateFehlZustaendigOperationCompleted Is Nothing) Then
                Me.fcUpdateFehlZustaendigOperationCompleted = AddressOf Me.OnfcUpdateFehlZustaendigOperationCompleted
            End If
            ' The userState given here is the object a later CancelAsync call uses to cancel just
            ' this request.
            Me.InvokeAsync("fcUpdateFehlZustaendig", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, nP_FehlZustaendig}, Me.fcUpdateFehlZustaendigOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles every finished fcUpdateFehlZustaendig call started on this proxy.
        ''' </summary>
        Private Sub OnfcUpdateFehlZustaendigOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcUpdateFehlZustaendigCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The completion is reported through fcUpdateFehlZustaendigCompleted only, never
                ' through the other operations' events.
                RaiseEvent fcUpdateFehlZustaendigCompleted(Me, New fcUpdateFehlZustaendigCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/fcUpdateFehlAusfuehrend", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcUpdateFehlAusfuehrend(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal nP_FehlAusfuehrend As Integer) As Boolean
            ' Same shape as fcUpdateFehlZustaendig, differing only in the operation name and the
            ' meaning of the seventh Integer. Swapping the two calls would run the other remote
            ' operation with no local error.
            Dim results() As Object = Me.Invoke("fcUpdateFehlAusfuehrend", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, nP_FehlAusfuehrend})
            ' Returns the service's Boolean answer unchanged.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcUpdateFehlAusfuehrendAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal nP_FehlAusfuehrend As Integer)
            ' Passes Nothing as userState to the full overload.
            Me.fcUpdateFehlAusfuehrendAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, nP_FehlAusfuehrend, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcUpdateFehlAusfuehrendAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal nP_FehlAusfuehrend As Integer, ByVal userState As Object)
            ' Built once per proxy instance on the first async call.
            If (Me.fcUpdateFehlAusfuehrendOperationCompleted Is Nothing) Then
                Me.fcUpdateFehlAusfuehrendOperationCompleted = AddressOf Me.OnfcUpdateFehlAusfuehrendOperationCompleted
            End If
            ' The operation name string and the value order must stay in step with the blocking
            ' fcUpdateFehlAusfuehrend above.
            Me.InvokeAsync("fcUpdateFehlAusfuehrend", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, nP_FehlAusfuehrend}, Me.fcUpdateFehlAusfuehrendOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcUpdateFehlAusfuehrendOperationCompleted(ByVal arg As Object)
            ' Skips building event args when no handler is attached.
            If (Not (Me.fcUpdateFehlAusfuehrendCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the library's result and status into
                ' fcUpdateFehlAusfuehrendCompletedEventArgs and raises the event with this proxy
                ' as sender.
                RaiseEvent fcUpdateFehlAusfuehrendCompleted(Me, New fcUpdateFehlAusfuehrendCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/fcUpdateFehlPerson", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcUpdateFehlPerson(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal nP_FehlPerson As Integer) As Boolean
            ' Sends the Integer nP_FehlPerson as the seventh value, after the same six identifying
            ' values used by every update here.
            Dim results() As Object = Me.Invoke("fcUpdateFehlPerson", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, nP_FehlPerson})
            ' The Boolean reply comes back boxed in results(0).
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcUpdateFehlPersonAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal nP_FehlPerson As Integer)
            ' Passes Nothing as userState, so concurrent person updates cannot be told apart in
            ' the event.
            Me.fcUpdateFehlPersonAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, nP_FehlPerson, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcUpdateFehlPersonAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal nP_FehlPerson As Integer, ByVal userState As Object)
            If (Me.fcUpdateFehlPersonOperationCompleted Is Nothing) Then
                Me.fcUpdateFehlPersonOperationCompleted = AddressOf Me.OnfcUpdateFehlPersonOperationCompleted
            End If
            ' The request starts immediately, and the result is delivered later through
            ' fcUpdateFehlPersonCompleted.
            Me.InvokeAsync("fcUpdateFehlPerson", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, nP_FehlPerson}, Me.fcUpdateFehlPersonOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcUpdateFehlPersonOperationCompleted(ByVal arg As Object)
            ' With no subscriber, the result of the person update is dropped.
            If (Not (Me.fcUpdateFehlPersonCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcUpdateFehlPersonCompleted(Me, New fcUpdateFehlPersonCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/fcUpdateFehlGewerk", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcUpdateFehlGewerk(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal nP_FehlGewerk As Integer) As Boolean
            ' The seventh value is an Integer passed through as given; no range is checked on this
            ' side.
            Dim results() As Object = Me.Invoke("fcUpdateFehlGewerk", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, nP_FehlGewerk})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcUpdateFehlGewerkAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal nP_FehlGewerk As Integer)
            ' Passes Nothing as userState to the full overload.
            Me.fcUpdateFehlGewerkAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, nP_FehlGewerk, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcUpdateFehlGewerkAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal nP_FehlGewerk As Integer, ByVal userState As Object)
            If (Me.fcUpdateFehlGewerkOperationCompleted Is Nothing) Then
                Me.fcUpdateFehlGewerkOperationCompleted = AddressOf Me.OnfcUpdateFehlGewerkOperationCompleted
            End If
            ' The order of the seven values must match the blocking fcUpdateFehlGewerk signature,
            ' since serialization is positional.
            Me.InvokeAsync("fcUpdateFehlGewerk", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, nP_FehlGewerk}, Me.fcUpdateFehlGewerkOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcUpdateFehlGewerkOperationCompleted(ByVal arg As Object)
            ' Reads the event's backing delegate to test for subscribers before allocating event
            ' args.
            If (Not (Me.fcUpdateFehlGewerkCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcUpdateFehlGewerkCompleted(Me, New fcUpdateFehlGewerkCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/fcUpdateFehlStatus", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcUpdateFehlStatus(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_FehlStatus As String) As Boolean
            ' Here the new status travels as a String rather than an Integer, so any text,
            ' including an empty string, is passed to the service unchanged.
            Dim results() As Object = Me.Invoke("fcUpdateFehlStatus", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_FehlStatus})
            ' True or False as reported by the service.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcUpdateFehlStatusAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_FehlStatus As String)
            Me.fcUpdateFehlStatusAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_FehlStatus, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcUpdateFehlStatusAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_FehlStatus As String, ByVal userState As Object)
            If (Me.fcUpdateFehlStatusOperationCompleted Is Nothing) Then
                Me.fcUpdateFehlStatusOperationCompleted = AddressOf Me.OnfcUpdateFehlStatusOperationCompleted
            End If
            ' Starts the status update; this thread does not wait for the reply.
            Me.InvokeAsync("fcUpdateFehlStatus", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_FehlStatus}, Me.fcUpdateFehlStatusOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcUpdateFehlStatusOperationCompleted(ByVal arg As Object)
            ' Skips building event args when nothing listens for status completions.
            If (Not (Me.fcUpdateFehlStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcUpdateFehlStatusCompleted(Me, New fcUpdateFehlStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/fcUpdateFehlErledigBis", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcUpdateFehlErledigBis(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal dtP_FehlErledigBis As Date) As Boolean
            ' The Date value is serialized as an XML dateTime, so its time-of-day part is sent
            ' too, and its Kind can affect how the time zone is written.
            Dim results() As Object = Me.Invoke("fcUpdateFehlErledigBis", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, dtP_FehlErledigBis})
            ' Only the Boolean success flag is returned, not the stored date.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcUpdateFehlErledigBisAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal dtP_FehlErledigBis As Date)
            ' Passes Nothing as userState to the full overload.
            Me.fcUpdateFehlErledigBisAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, dtP_FehlErledigBis, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcUpdateFehlErledigBisAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal dtP_FehlErledigBis As Date, ByVal userState As Object)
            If (Me.fcUpdateFehlErledigBisOperationCompleted Is Nothing) Then
                Me.fcUpdateFehlErledigBisOperationCompleted = AddressOf Me.OnfcUpdateFehlErledigBisOperationCompleted
            End If
            ' The Date is boxed into the Object array along with the other six values.
            Me.InvokeAsync("fcUpdateFehlErledigBis", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, dtP_FehlErledigBis}, Me.fcUpdateFehlErledigBisOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcUpdateFehlErledigBisOperationCompleted(ByVal arg As Object)
            ' No handler means the result of the date update is dropped.
            If (Not (Me.fcUpdateFehlErledigBisCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcUpdateFehlErledigBisCompleted(Me, New fcUpdateFehlErledigBisCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/fcUpdateFehlPriority", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcUpdateFehlPriority(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_FehlPriority As String) As Boolean
            ' Priority is sent as a String, not a number, so it must use whatever text the service
            ' accepts.
            Dim results() As Object = Me.Invoke("fcUpdateFehlPriority", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_FehlPriority})
            ' Returns the unboxed Boolean from the reply.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcUpdateFehlPriorityAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_FehlPriority As String)
            Me.fcUpdateFehlPriorityAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_FehlPriority, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcUpdateFehlPriorityAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_FehlPriority As String, ByVal userState As Object)
            If (Me.fcUpdateFehlPriorityOperationCompleted Is Nothing) Then
                Me.fcUpdateFehlPriorityOperationCompleted = AddressOf Me.OnfcUpdateFehlPriorityOperationCompleted
            End If
            ' The priority string and the identifying values are sent in the same order as in the
            ' blocking call.
            Me.InvokeAsync("fcUpdateFehlPriority", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_FehlPriority}, Me.fcUpdateFehlPriorityOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcUpdateFehlPriorityOperationCompleted(ByVal arg As Object)
            ' Skips building event args when no handler is attached.
            If (Not (Me.fcUpdateFehlPriorityCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcUpdateFehlPriorityCompleted(Me, New fcUpdateFehlPriorityCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/fcUpdateFehlArt", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcUpdateFehlArt(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_FehlArt As String) As Boolean
            ' The seventh value is the String sP_FehlArt; the other six identify the record and
            ' the calling user exactly as in the other updates.
            Dim results() As Object = Me.Invoke("fcUpdateFehlArt", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_FehlArt})
            ' The service's Boolean comes back as the first and only reply value.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcUpdateFehlArtAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_FehlArt As String)
            Me.fcUpdateFehlArtAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_FehlArt, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcUpdateFehlArtAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_FehlArt As String, ByVal userState As Object)
            If (Me.fcUpdateFehlArtOperationCompleted Is Nothing) Then
                Me.fcUpdateFehlArtOperationCompleted = AddressOf Me.OnfcUpdateFehlArtOperationCompleted
            End If
            ' The userState passed here comes back in fcUpdateFehlArtCompleted, letting handlers
            ' match the event to this request.
            Me.InvokeAsync("fcUpdateFehlArt", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_FehlArt}, Me.fcUpdateFehlArtOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcUpdateFehlArtOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcUpdateFehlArtCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised on the context captured when the call began, with this proxy as sender.
                RaiseEvent fcUpdateFehlArtCompleted(Me, New fcUpdateFehlArtCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
