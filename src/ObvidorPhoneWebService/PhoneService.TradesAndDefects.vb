' Wraps a set of remote SOAP operations as methods of a client proxy, each callable as a blocking
' call and, for most of them, as an event-based asynchronous call. A blocking method packs its
' arguments into an object array in signature order, hands it to the inherited Invoke, and casts
' the first element of the returned array to its declared type. An Async method creates one
' completion callback per operation the first time it is needed, keeps it in a field for reuse,
' and passes the same argument array to InvokeAsync. When the call ends, that callback wraps
' results, error, cancellation flag and user state into an operation-specific event-args object
' and raises the matching Completed event, but only if a handler is attached. The name string
' given to Invoke and InvokeAsync must match the name of the attributed blocking method, because
' the framework reads that method's SOAP metadata by name.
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
        ''' Convenience overload that passes Nothing as the user state, so this call carries no
        ''' token that a fcUpdateUserSkypeCompleted handler could use to tell it apart from other
        ''' pending calls, and CancelAsync cannot single it out.
        ''' </summary>
        Public Overloads Sub fcUpdateUserSkypeAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserSkype As String)
            ' Delegates to the full overload so the callback setup and the argument order live in
            ' one place only.
            Me.fcUpdateUserSkypeAsync(sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserSkype, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the remote fcUpdateUserSkype call without blocking, and its outcome arrives only
        ''' through the fcUpdateUserSkypeCompleted event. userState is handed back unchanged in the
        ''' event args and can be passed to CancelAsync to cancel this particular call.
        ''' </summary>
        Public Overloads Sub fcUpdateUserSkypeAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserSkype As String, ByVal userState As Object)
            ' The callback delegate is built on first use and then kept, so repeated Async calls
            ' reuse one delegate instead of allocating a new one each time.
            If (Me.fcUpdateUserSkypeOperationCompleted Is Nothing) Then
                Me.fcUpdateUserSkypeOperationCompleted = AddressOf Me.OnfcUpdateUserSkypeOperationCompleted
            End If
            ' The six values must stay in the parameter order of the attributed fcUpdateUserSkype
            ' method, because the serializer maps them by position: sP_Key fills the first
            ' parameter and sP_UserSkype the sixth.
            Me.InvokeAsync("fcUpdateUserSkype", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_MyUserID, nP_UserID, sP_UserSkype}, Me.fcUpdateUserSkypeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when InvokeAsync finishes, whether the call produced a response, a fault or a
        ''' cancellation; arg arrives typed as Object because the callback uses the general
        ''' SendOrPostCallback shape.
        ''' </summary>
        Private Sub OnfcUpdateUserSkypeOperationCompleted(ByVal arg As Object)
            ' With no subscriber, the outcome, including any error, is discarded here without
            ' notice, so a handler has to be attached before the Async call if the result matters.
            If (Not (Me.fcUpdateUserSkypeCompletedEvent) Is Nothing) Then
                ' InvokeAsync hands its callback an InvokeCompletedEventArgs, so this cast matches
                ' what actually arrives.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are forwarded unchanged; handlers should check them before
                ' reading a result, since a failed or cancelled call has no usable return value.
                RaiseEvent fcUpdateUserSkypeCompleted(Me, New fcUpdateUserSkypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Document/literal wrapped style: the request body is one element named after the
        ''' operation, with one child per parameter named after that parameter, all in the given
        ''' namespace, and the first string is sent as the SOAPAction header. Renaming a parameter
        ''' here therefore changes the XML the server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcDeleteKon", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcDeleteKon(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer) As Boolean
            ' Blocks the calling thread until the response arrives. A SOAP fault surfaces as a
            ' SoapException thrown from Invoke, and a transport failure as a WebException, so the
            ' cast below never runs in those cases.
            Dim results() As Object = Me.Invoke("fcDeleteKon", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_MyUserID, nP_UserID})
            ' The single return value sits at index 0; if that element is Nothing, CType yields
            ' False rather than throwing, so a False result alone does not tell an explicit false
            ' from an absent value.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Short form for callers that need no user state; it forwards Nothing.
        ''' </summary>
        Public Overloads Sub fcDeleteKonAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer)
            Me.fcDeleteKonAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_MyUserID, nP_UserID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Each call to this overload starts an independent request, and several may be pending at
        ''' once; distinct userState objects are what let the fcDeleteKonCompleted handler match
        ''' each event to its request.
        ''' </summary>
        Public Overloads Sub fcDeleteKonAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_UserID As Integer, ByVal userState As Object)
            ' Lazily wires the fcDeleteKon callback once; later calls find the field set and skip
            ' this step.
            If (Me.fcDeleteKonOperationCompleted Is Nothing) Then
                Me.fcDeleteKonOperationCompleted = AddressOf Me.OnfcDeleteKonOperationCompleted
            End If
            ' Argument order follows fcDeleteKon exactly, with nP_ProID fourth, between nP_ManID
            ' and nP_MyUserID; swapping two Integer arguments would still compile but send values
            ' under the wrong element names.
            Me.InvokeAsync("fcDeleteKon", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_MyUserID, nP_UserID}, Me.fcDeleteKonOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Translates the framework's generic completion arguments into the fcDeleteKon-specific
        ''' event args before raising the event.
        ''' </summary>
        Private Sub OnfcDeleteKonOperationCompleted(ByVal arg As Object)
            ' Skips the event when nobody listens, so an unobserved delete runs on the server but
            ' its success flag and any error are lost on the client.
            If (Not (Me.fcDeleteKonCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event is raised with this proxy as sender, so one handler can serve several
                ' proxy instances and tell them apart.
                RaiseEvent fcDeleteKonCompleted(Me, New fcDeleteKonCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes seven arguments, the most of any operation here, with nP_VerteilID sitting between
        ''' nP_MyUserID and nP_UserID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcRemoveKonFromVerteiler", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcRemoveKonFromVerteiler(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_VerteilID As Integer, ByVal nP_UserID As Integer) As Boolean
            ' For example, arguments (k, 1, 2, 3, 4, 5, 6) travel as sP_Key=k, nP_DBNr=1,
            ' nP_ManID=2, nP_ProID=3, nP_MyUserID=4, nP_VerteilID=5, nP_UserID=6, matched by
            ' position.
            Dim results() As Object = Me.Invoke("fcRemoveKonFromVerteiler", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_MyUserID, nP_VerteilID, nP_UserID})
            ' As with fcDeleteKon, a Nothing result element converts to False.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub fcRemoveKonFromVerteilerAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_VerteilID As Integer, ByVal nP_UserID As Integer)
            ' Forwards with a Nothing user state, so this request cannot be cancelled on its own.
            Me.fcRemoveKonFromVerteilerAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_MyUserID, nP_VerteilID, nP_UserID, Nothing)
        End Sub
        
        Public Overloads Sub fcRemoveKonFromVerteilerAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_MyUserID As Integer, ByVal nP_VerteilID As Integer, ByVal nP_UserID As Integer, ByVal userState As Object)
            ' The delegate field is shared by every Async call of this operation on this proxy
            ' instance.
            If (Me.fcRemoveKonFromVerteilerOperationCompleted Is Nothing) Then
                Me.fcRemoveKonFromVerteilerOperationCompleted = AddressOf Me.OnfcRemoveKonFromVerteilerOperationCompleted
            End If
            ' The array must be rebuilt in the same seven-slot order as the blocking method; the
            ' name string must stay identical to that method's name.
            Me.InvokeAsync("fcRemoveKonFromVerteiler", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_MyUserID, nP_VerteilID, nP_UserID}, Me.fcRemoveKonFromVerteilerOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Bridges the framework callback to the fcRemoveKonFromVerteilerCompleted event.
        ''' </summary>
        Private Sub OnfcRemoveKonFromVerteilerOperationCompleted(ByVal arg As Object)
            ' Attaching a handler only after the call has finished does not replay the result; the
            ' outcome is gone once this check fails.
            If (Not (Me.fcRemoveKonFromVerteilerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcRemoveKonFromVerteilerCompleted(Me, New fcRemoveKonFromVerteilerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Needs only the three leading values shared by every operation here, and returns text
        ''' rather than binary data.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetGewerkVers", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetGewerkVers(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer) As String
            ' Three arguments map to the first three parameters of fcGetGewerkVers; an array of a
            ' different length would not match that signature.
            Dim results() As Object = Me.Invoke("fcGetGewerkVers", New Object() {sP_Key, nP_DBNr, nP_ManID})
            ' CType leaves a Nothing element as Nothing, so callers should handle a null String as
            ' distinct from an empty one.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub fcGetGewerkVersAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer)
            ' Same pattern as the other short overloads: Nothing as user state.
            Me.fcGetGewerkVersAsync(sP_Key, nP_DBNr, nP_ManID, Nothing)
        End Sub
        
        Public Overloads Sub fcGetGewerkVersAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal userState As Object)
            ' First Async call of this operation on this instance creates the callback; every
            ' later call reuses it.
            If (Me.fcGetGewerkVersOperationCompleted Is Nothing) Then
                Me.fcGetGewerkVersOperationCompleted = AddressOf Me.OnfcGetGewerkVersOperationCompleted
            End If
            ' The blocking method's metadata drives serialization here too, so both paths send
            ' identical XML for the same arguments.
            Me.InvokeAsync("fcGetGewerkVers", New Object() {sP_Key, nP_DBNr, nP_ManID}, Me.fcGetGewerkVersOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Passes the string result on through fcGetGewerkVersCompletedEventArgs, built from the
        ''' raw Results array.
        ''' </summary>
        Private Sub OnfcGetGewerkVersOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetGewerkVersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetGewerkVersCompleted(Me, New fcGetGewerkVersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The XmlElement attribute on the return type makes the response element base64-encoded
        ''' text, which the serializer decodes into a Byte array; what those bytes contain is left
        ''' to the caller.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetGewerkGroup", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetGewerkGroup(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Four arguments: the three leading values plus nP_UserID.
            Dim results() As Object = Me.Invoke("fcGetGewerkGroup", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID})
            ' CType on a Byte array only retypes the reference, with no copy; a Nothing element
            ' stays Nothing, so callers should test for Nothing as well as for a zero-length
            ' array.
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub fcGetGewerkGroupAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer)
            ' Forwards with Nothing as the user state.
            Me.fcGetGewerkGroupAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, Nothing)
        End Sub
        
        Public Overloads Sub fcGetGewerkGroupAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal userState As Object)
            ' Builds the fcGetGewerkGroup completion delegate on first use only.
            If (Me.fcGetGewerkGroupOperationCompleted Is Nothing) Then
                Me.fcGetGewerkGroupOperationCompleted = AddressOf Me.OnfcGetGewerkGroupOperationCompleted
            End If
            ' Same argument list as fcGetGewerke; the name string alone decides which remote
            ' operation runs.
            Me.InvokeAsync("fcGetGewerkGroup", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID}, Me.fcGetGewerkGroupOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The byte payload travels inside the event args' Results; this method does not touch or
        ''' decode it.
        ''' </summary>
        Private Sub OnfcGetGewerkGroupOperationCompleted(ByVal arg As Object)
            ' No subscriber means the decoded bytes are dropped without notice.
            If (Not (Me.fcGetGewerkGroupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetGewerkGroupCompleted(Me, New fcGetGewerkGroupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shares its exact parameter list and binary return with fcGetGewerkGroup; only the
        ''' operation name and SOAPAction differ.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetGewerke", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetGewerke(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' The string "fcGetGewerke" must match this method's own name, otherwise Invoke would
            ' look up the wrong metadata.
            Dim results() As Object = Me.Invoke("fcGetGewerke", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID})
            ' As with the other binary results, Nothing passes through unchanged.
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub fcGetGewerkeAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer)
            ' Forwards with Nothing as the user state.
            Me.fcGetGewerkeAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, Nothing)
        End Sub
        
        Public Overloads Sub fcGetGewerkeAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal userState As Object)
            ' Lazy one-time delegate setup, as in every Async method here.
            If (Me.fcGetGewerkeOperationCompleted Is Nothing) Then
                Me.fcGetGewerkeOperationCompleted = AddressOf Me.OnfcGetGewerkeOperationCompleted
            End If
            ' Same four-slot argument order as the blocking call.
            Me.InvokeAsync("fcGetGewerke", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID}, Me.fcGetGewerkeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises fcGetGewerkeCompleted on the thread or context that InvokeAsync captured when the
        ''' call started, which lets a UI handler touch controls directly.
        ''' </summary>
        Private Sub OnfcGetGewerkeOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetGewerkeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetGewerkeCompleted(Me, New fcGetGewerkeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' nP_MaxDeleteID is passed as the fourth value and nP_UserID as the fifth; the result is a
        ''' base64-decoded Byte array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetFehlFotoDelete", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetFehlFotoDelete(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MaxDeleteID As Integer, ByVal nP_UserID As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Five arguments, mapped by position to the parameters in the signature above.
            Dim results() As Object = Me.Invoke("fcGetFehlFotoDelete", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_MaxDeleteID, nP_UserID})
            ' Returns the decoded bytes, or Nothing if the result element was Nothing.
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub fcGetFehlFotoDeleteAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MaxDeleteID As Integer, ByVal nP_UserID As Integer)
            ' Forwards with Nothing as the user state.
            Me.fcGetFehlFotoDeleteAsync(sP_Key, nP_DBNr, nP_ManID, nP_MaxDeleteID, nP_UserID, Nothing)
        End Sub
        
        Public Overloads Sub fcGetFehlFotoDeleteAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_MaxDeleteID As Integer, ByVal nP_UserID As Integer, ByVal userState As Object)
            ' Creates the callback once per proxy instance.
            If (Me.fcGetFehlFotoDeleteOperationCompleted Is Nothing) Then
                Me.fcGetFehlFotoDeleteOperationCompleted = AddressOf Me.OnfcGetFehlFotoDeleteOperationCompleted
            End If
            ' Keeps nP_MaxDeleteID before nP_UserID; both are Integer, so a swap would go
            ' unnoticed by the compiler.
            Me.InvokeAsync("fcGetFehlFotoDelete", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_MaxDeleteID, nP_UserID}, Me.fcGetFehlFotoDeleteOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the outcome into fcGetFehlFotoDeleteCompletedEventArgs before raising the event.
        ''' </summary>
        Private Sub OnfcGetFehlFotoDeleteOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetFehlFotoDeleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetFehlFotoDeleteCompleted(Me, New fcGetFehlFotoDeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The only operation here with an Integer result.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetFehlFotoDeleteMax", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetFehlFotoDeleteMax(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer) As Integer
            ' Takes just the three leading values, like fcGetGewerkVers.
            Dim results() As Object = Me.Invoke("fcGetFehlFotoDeleteMax", New Object() {sP_Key, nP_DBNr, nP_ManID})
            ' CType converts a Nothing element to 0, so a zero result cannot be told apart from an
            ' absent value by this method.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub fcGetFehlFotoDeleteMaxAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer)
            ' Forwards with Nothing as the user state.
            Me.fcGetFehlFotoDeleteMaxAsync(sP_Key, nP_DBNr, nP_ManID, Nothing)
        End Sub
        
        Public Overloads Sub fcGetFehlFotoDeleteMaxAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal userState As Object)
            ' One-time setup of the fcGetFehlFotoDeleteMax callback.
            If (Me.fcGetFehlFotoDeleteMaxOperationCompleted Is Nothing) Then
                Me.fcGetFehlFotoDeleteMaxOperationCompleted = AddressOf Me.OnfcGetFehlFotoDeleteMaxOperationCompleted
            End If
            ' Same three-value array as the blocking call.
            Me.InvokeAsync("fcGetFehlFotoDeleteMax", New Object() {sP_Key, nP_DBNr, nP_ManID}, Me.fcGetFehlFotoDeleteMaxOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises fcGetFehlFotoDeleteMaxCompleted only when a handler exists.
        ''' </summary>
        Private Sub OnfcGetFehlFotoDeleteMaxOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetFehlFotoDeleteMaxCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetFehlFotoDeleteMaxCompleted(Me, New fcGetFehlFotoDeleteMaxCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Five arguments with nP_ProID before nP_UserID; the result is binary.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetFehlTree", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetFehlTree(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_UserID As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' For example, nP_ProID = 5 travels in the fourth slot, index 3 of the array.
            Dim results() As Object = Me.Invoke("fcGetFehlTree", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_UserID})
            ' A Nothing element stays Nothing.
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub fcGetFehlTreeAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_UserID As Integer)
            ' Forwards with Nothing as the user state.
            Me.fcGetFehlTreeAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_UserID, Nothing)
        End Sub
        
        Public Overloads Sub fcGetFehlTreeAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_UserID As Integer, ByVal userState As Object)
            ' Lazy one-time delegate creation for fcGetFehlTree.
            If (Me.fcGetFehlTreeOperationCompleted Is Nothing) Then
                Me.fcGetFehlTreeOperationCompleted = AddressOf Me.OnfcGetFehlTreeOperationCompleted
            End If
            ' Argument order must match fcGetFehlTree, not fcGetFehlTreeAll, which has a different
            ' fourth and fifth parameter.
            Me.InvokeAsync("fcGetFehlTree", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_UserID}, Me.fcGetFehlTreeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Bridges completion to fcGetFehlTreeCompleted.
        ''' </summary>
        Private Sub OnfcGetFehlTreeOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetFehlTreeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetFehlTreeCompleted(Me, New fcGetFehlTreeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Has no nP_ProID; instead nP_SynchData follows nP_UserID as the fifth value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetFehlTreeAll", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetFehlTreeAll(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' nP_SynchData is sent as a plain Integer; the proxy gives it no further meaning.
            Dim results() As Object = Me.Invoke("fcGetFehlTreeAll", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData})
            ' Returns the decoded bytes, or Nothing.
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub fcGetFehlTreeAllAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer)
            ' Forwards with Nothing as the user state.
            Me.fcGetFehlTreeAllAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData, Nothing)
        End Sub
        
        Public Overloads Sub fcGetFehlTreeAllAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer, ByVal userState As Object)
            ' Builds the callback on first use.
            If (Me.fcGetFehlTreeAllOperationCompleted Is Nothing) Then
                Me.fcGetFehlTreeAllOperationCompleted = AddressOf Me.OnfcGetFehlTreeAllOperationCompleted
            End If
            ' Same five-slot order as the blocking fcGetFehlTreeAll.
            Me.InvokeAsync("fcGetFehlTreeAll", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData}, Me.fcGetFehlTreeAllOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises fcGetFehlTreeAllCompleted only when a handler is attached.
        ''' </summary>
        Private Sub OnfcGetFehlTreeAllOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetFehlTreeAllCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetFehlTreeAllCompleted(Me, New fcGetFehlTreeAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Six arguments: both nP_ProID and nP_SynchData appear, with nP_ProID fourth and
        ''' nP_SynchData last.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetFehlPro", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetFehlPro(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' The six values map by position onto the signature above.
            Dim results() As Object = Me.Invoke("fcGetFehlPro", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_UserID, nP_SynchData})
            ' A Nothing element stays Nothing.
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub fcGetFehlProAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer)
            ' Forwards with Nothing as the user state.
            Me.fcGetFehlProAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_UserID, nP_SynchData, Nothing)
        End Sub
        
        Public Overloads Sub fcGetFehlProAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer, ByVal userState As Object)
            ' One-time delegate setup for fcGetFehlPro.
            If (Me.fcGetFehlProOperationCompleted Is Nothing) Then
                Me.fcGetFehlProOperationCompleted = AddressOf Me.OnfcGetFehlProOperationCompleted
            End If
            ' Keeps the six-slot order of the blocking call.
            Me.InvokeAsync("fcGetFehlPro", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_UserID, nP_SynchData}, Me.fcGetFehlProOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards the outcome as fcGetFehlProCompletedEventArgs.
        ''' </summary>
        Private Sub OnfcGetFehlProOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetFehlProCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetFehlProCompleted(Me, New fcGetFehlProCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same parameter list as fcGetFehlTree; only the operation name tells them apart.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetFehl", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetFehl(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_UserID As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Five arguments, nP_ProID in the fourth slot.
            Dim results() As Object = Me.Invoke("fcGetFehl", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_UserID})
            ' Returns the decoded bytes, or Nothing.
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub fcGetFehlAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_UserID As Integer)
            ' Forwards with Nothing as the user state.
            Me.fcGetFehlAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_UserID, Nothing)
        End Sub
        
        Public Overloads Sub fcGetFehlAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_UserID As Integer, ByVal userState As Object)
            ' Creates the fcGetFehl callback on first use.
            If (Me.fcGetFehlOperationCompleted Is Nothing) Then
                Me.fcGetFehlOperationCompleted = AddressOf Me.OnfcGetFehlOperationCompleted
            End If
            ' The string must read "fcGetFehl" exactly; a longer name such as fcGetFehlAll would
            ' send a different request.
            Me.InvokeAsync("fcGetFehl", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_UserID}, Me.fcGetFehlOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises fcGetFehlCompleted when a handler is present.
        ''' </summary>
        Private Sub OnfcGetFehlOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetFehlCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetFehlCompleted(Me, New fcGetFehlCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same parameter shape as fcGetFehlTreeAll: no nP_ProID, with nP_SynchData last.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetFehlAll", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetFehlAll(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Five values, in signature order.
            Dim results() As Object = Me.Invoke("fcGetFehlAll", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData})
            ' A Nothing element stays Nothing.
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub fcGetFehlAllAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer)
            ' Forwards with Nothing as the user state.
            Me.fcGetFehlAllAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData, Nothing)
        End Sub
        
        Public Overloads Sub fcGetFehlAllAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer, ByVal userState As Object)
            ' One-time delegate creation for fcGetFehlAll.
            If (Me.fcGetFehlAllOperationCompleted Is Nothing) Then
                Me.fcGetFehlAllOperationCompleted = AddressOf Me.OnfcGetFehlAllOperationCompleted
            End If
            ' Same five-slot order as the blocking call.
            Me.InvokeAsync("fcGetFehlAll", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData}, Me.fcGetFehlAllOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises fcGetFehlAllCompleted only when a handler is attached.
        ''' </summary>
        Private Sub OnfcGetFehlAllOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetFehlAllCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetFehlAllCompleted(Me, New fcGetFehlAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Its parameter names differ in style from the other operations, and since wrapped style
        ''' names each request element after its parameter, the server receives elements named key,
        ''' dbNr, clientID, proID, defectID, imageID and hash.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcIsFehlFotoUpToDate", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcIsFehlFotoUpToDate(ByVal key As String, ByVal dbNr As Integer, ByVal clientID As Integer, ByVal proID As Integer, ByVal defectID As Integer, ByVal imageID As Integer, ByVal hash As String) As Boolean
            ' Seven values, with hash as the only String besides key; their order must match the
            ' signature above.
            Dim results() As Object = Me.Invoke("fcIsFehlFotoUpToDate", New Object() {key, dbNr, clientID, proID, defectID, imageID, hash})
            ' Returns True or False; a Nothing element becomes False.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts fcIsFehlFotoUpToDate asynchronously with no user state, relying on a longer
        ''' overload that takes userState.
        ''' </summary>
        Public Overloads Sub fcIsFehlFotoUpToDateAsync(ByVal key As String, ByVal dbNr As Integer, ByVal clientID As Integer, ByVal proID As Integer, ByVal defectID As Integer, ByVal imageID As Integer, ByVal hash As String)
            ' Passes Nothing as userState, so the completed event for this call carries no caller
            ' token.
            Me.fcIsFehlFotoUpToDateAsync(key, dbNr, clientID, proID, defectID, imageID, hash, Nothing)
        End Sub

    End Class
    
End Namespace
