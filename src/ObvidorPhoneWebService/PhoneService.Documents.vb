' Wraps a group of remote SOAP operations as client methods on PhoneService, which derives from
' SoapHttpClientProtocol. Each operation has a blocking method that calls Invoke and casts the
' first element of the reply. It also has a pair of Async overloads that start the same request
' through InvokeAsync, and most have a private callback that turns the library's
' InvokeCompletedEventArgs into an operation-specific Completed event. Each operation keeps its
' callback delegate in its own instance field, created on the first asynchronous call and reused
' afterwards. Replies are either a Boolean or a byte array carried as base64 text. Option Strict
' Off allows implicit narrowing conversions throughout, so type mismatches introduced by edits
' here show up at run time rather than at compile time.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ObvidorPhoneWebService
    
    Partial Public Class PhoneService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Binds fcDeleteFehl to a document/literal SOAP operation. The first string becomes the
        ''' SOAPAction header, and Wrapped puts the arguments inside one request element named after
        ''' the operation in the request namespace. Literal serializes them by XmlSerializer rules
        ''' without SOAP encoding. Invoke finds this attribute by looking up the method whose name
        ''' matches the string it is given, so that string must equal this method's name exactly.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcDeleteFehl", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcDeleteFehl(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer) As Boolean
            ' The serializer pairs array slot i with parameter i. Reordering the array without the
            ' parameter list sends values under the wrong element names, or fails when the types
            ' differ. Invoke blocks until the reply arrives and throws a SoapException when the
            ' service returns a fault.
            Dim results() As Object = Me.Invoke("fcDeleteFehl", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID})
            ' Invoke returns the return value first, followed by any ByRef values; there are none
            ' here, so only slot 0 is read.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Passing Nothing as userState means this call cannot be singled out later with
        ''' CancelAsync, and the Completed event reports Nothing as its UserState.
        ''' </summary>
        Public Overloads Sub fcDeleteFehlAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer)
            Me.fcDeleteFehlAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns as soon as the request is queued, and the outcome arrives only through the
        ''' fcDeleteFehlCompleted event, so subscribe before calling. A non-null userState tags this
        ''' call and must not equal the state of another call still pending on this instance.
        ''' </summary>
        Public Overloads Sub fcDeleteFehlAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal userState As Object)
            ' The SendOrPostCallback is built on first use and then reused by every later
            ' asynchronous call of this operation on this instance.
            If (Me.fcDeleteFehlOperationCompleted Is Nothing) Then
                Me.fcDeleteFehlOperationCompleted = AddressOf Me.OnfcDeleteFehlOperationCompleted
            End If
            ' InvokeAsync captures the caller's synchronization context. The callback, and
            ' therefore the event, runs on the starting thread when that thread has a context, as
            ' a Windows Forms UI thread does, and on a pool thread otherwise.
            Me.InvokeAsync("fcDeleteFehl", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID}, Me.fcDeleteFehlOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Takes Object because SendOrPostCallback has a single Object parameter; the library
        ''' passes its completion arguments here.
        ''' </summary>
        Private Sub OnfcDeleteFehlOperationCompleted(ByVal arg As Object)
            ' fcDeleteFehlCompletedEvent is the hidden delegate field Visual Basic generates for
            ' the event. With no subscribers it is Nothing, and the result, including any error,
            ' is dropped without building event arguments.
            If (Not (Me.fcDeleteFehlCompletedEvent) Is Nothing) Then
                ' InvokeAsync hands its callback an InvokeCompletedEventArgs, so this cast holds
                ' for every call started by the overload above.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes on the raw Results array, the Error set when the transport or the service
                ' failed, the Cancelled flag and the caller's userState, all unchanged.
                RaiseEvent fcDeleteFehlCompleted(Me, New fcDeleteFehlCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same binding as fcDeleteFehl, with a seventh wrapped element that carries the string
        ''' sP_FotoFile.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcDeleteFehlFoto", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcDeleteFehlFoto(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_FotoFile As String) As Boolean
            ' Slot 6 carries sP_FotoFile, and slots 0 to 5 match fcDeleteFehl, so the two requests
            ' differ only by that last element and the operation name.
            Dim results() As Object = Me.Invoke("fcDeleteFehlFoto", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_FotoFile})
            ' A fault never reaches this cast because Invoke has already thrown, so the Boolean
            ' here is always the service's own answer.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Forwards to the eight-parameter overload with Nothing as userState.
        ''' </summary>
        Public Overloads Sub fcDeleteFehlFotoAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_FotoFile As String)
            Me.fcDeleteFehlFotoAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_FotoFile, Nothing)
        End Sub
        
        ''' <summary>
        ''' Both Async overloads of this operation share one completion delegate and one event.
        ''' Results of overlapping calls can therefore be told apart only by the userState each call
        ''' was given.
        ''' </summary>
        Public Overloads Sub fcDeleteFehlFotoAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_FotoFile As String, ByVal userState As Object)
            If (Me.fcDeleteFehlFotoOperationCompleted Is Nothing) Then
                Me.fcDeleteFehlFotoOperationCompleted = AddressOf Me.OnfcDeleteFehlFotoOperationCompleted
            End If
            ' InvokeAsync resolves the same attribute metadata by the name string, so the
            ' SOAPAction and namespaces match the blocking path.
            Me.InvokeAsync("fcDeleteFehlFoto", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_FotoFile}, Me.fcDeleteFehlFotoOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcDeleteFehlFotoOperationCompleted(ByVal arg As Object)
            ' Handlers attached after the reply has arrived never see it; when none are attached
            ' at completion time, nothing is raised.
            If (Not (Me.fcDeleteFehlFotoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are reported rather than thrown, so a failed request reaches
                ' handlers as a populated Error instead of an exception on this thread.
                RaiseEvent fcDeleteFehlFotoCompleted(Me, New fcDeleteFehlFotoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' fcGetProFav sends four wrapped elements and, unlike the delete operations, no nP_ProID
        ''' or nP_FehlID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetProFav", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetProFav(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer) As Boolean
            ' Four slots: 0 is sP_Key, 1 is nP_DBNr, 2 is nP_ManID and 3 is nP_UserID.
            Dim results() As Object = Me.Invoke("fcGetProFav", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID})
            ' Only the returned Boolean is read, because the reply carries no ByRef values.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState, which leaves this call outside the reach of
        ''' CancelAsync.
        ''' </summary>
        Public Overloads Sub fcGetProFavAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer)
            Me.fcGetProFavAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, Nothing)
        End Sub
        
        ''' <summary>
        ''' The operation name must match in three places: this string, the blocking method's name
        ''' and the attribute's action.
        ''' </summary>
        Public Overloads Sub fcGetProFavAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal userState As Object)
            If (Me.fcGetProFavOperationCompleted Is Nothing) Then
                Me.fcGetProFavOperationCompleted = AddressOf Me.OnfcGetProFavOperationCompleted
            End If
            ' Same four-slot order as the blocking call; a mismatch between the two paths would
            ' only show up on the asynchronous route.
            Me.InvokeAsync("fcGetProFav", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID}, Me.fcGetProFavOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcGetProFavOperationCompleted(ByVal arg As Object)
            ' Checks the generated event field so that no arguments are built when nothing
            ' listens.
            If (Not (Me.fcGetProFavCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results reaches handlers as the raw array, not as a converted Boolean.
                RaiseEvent fcGetProFavCompleted(Me, New fcGetProFavCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The return value is marked base64Binary, so the reply element holds the bytes as base64
        ''' text and XmlSerializer decodes them into the array. The layout of those bytes is defined
        ''' by the service, not by this client.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetDokPro", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetDokPro(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' nP_SynchData travels as an Integer element in slot 5, after nP_UserID. It is not
            ' checked here, so its valid range is set by the service.
            Dim results() As Object = Me.Invoke("fcGetDokPro", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_UserID, nP_SynchData})
            ' CType to Byte() is a reference cast, so a deserialized Nothing comes back as Nothing
            ' rather than an empty array. Callers should test for Nothing before reading Length.
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub fcGetDokProAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer)
            Me.fcGetDokProAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_UserID, nP_SynchData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Large byte replies are decoded from base64 before the callback runs, so the event fires
        ''' only after the whole body has arrived and been decoded.
        ''' </summary>
        Public Overloads Sub fcGetDokProAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer, ByVal userState As Object)
            If (Me.fcGetDokProOperationCompleted Is Nothing) Then
                Me.fcGetDokProOperationCompleted = AddressOf Me.OnfcGetDokProOperationCompleted
            End If
            ' Six slots in the same order as the blocking call, with nP_SynchData last.
            Me.InvokeAsync("fcGetDokPro", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_UserID, nP_SynchData}, Me.fcGetDokProOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcGetDokProOperationCompleted(ByVal arg As Object)
            ' With no subscribers, the decoded byte array is discarded here.
            If (Not (Me.fcGetDokProCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetDokProCompleted(Me, New fcGetDokProCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' fcGetDokTreeAll has no nP_ProID but does take nP_SynchData. fcGetDokTree, further down,
        ''' takes nP_ProID and no nP_SynchData.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetDokTreeAll", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetDokTreeAll(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Five slots: sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData. Mixing this up with
            ' fcGetDokTree's order, which puts nP_ProID at index 3 where this has nP_UserID, would
            ' still compile because both are Integer.
            Dim results() As Object = Me.Invoke("fcGetDokTreeAll", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData})
            ' Nothing passes through this cast unchanged, so an absent reply value is not an error
            ' at this point.
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub fcGetDokTreeAllAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer)
            Me.fcGetDokTreeAllAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData, Nothing)
        End Sub
        
        ''' <summary>
        ''' The delegate field is per operation, so starting this call does not disturb callbacks
        ''' pending for other operations on the same instance.
        ''' </summary>
        Public Overloads Sub fcGetDokTreeAllAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer, ByVal userState As Object)
            If (Me.fcGetDokTreeAllOperationCompleted Is Nothing) Then
                Me.fcGetDokTreeAllOperationCompleted = AddressOf Me.OnfcGetDokTreeAllOperationCompleted
            End If
            ' Argument order matches the blocking fcGetDokTreeAll.
            Me.InvokeAsync("fcGetDokTreeAll", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData}, Me.fcGetDokTreeAllOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcGetDokTreeAllOperationCompleted(ByVal arg As Object)
            ' The event field is tested at completion time, not when the call starts.
            If (Not (Me.fcGetDokTreeAllCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetDokTreeAllCompleted(Me, New fcGetDokTreeAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Uses the same five-parameter shape as fcGetDok and fcGetDokKomm; only the operation name
        ''' and SOAPAction differ.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetDokTree", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetDokTree(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_UserID As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Slot 3 is nP_ProID and slot 4 is nP_UserID, the reverse of where the Integer
            ' identifiers sit in fcGetDokTreeAll.
            Dim results() As Object = Me.Invoke("fcGetDokTree", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_UserID})
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub fcGetDokTreeAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_UserID As Integer)
            Me.fcGetDokTreeAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_UserID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Overlapping calls of this operation share fcGetDokTreeOperationCompleted and its single
        ''' event.
        ''' </summary>
        Public Overloads Sub fcGetDokTreeAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_UserID As Integer, ByVal userState As Object)
            If (Me.fcGetDokTreeOperationCompleted Is Nothing) Then
                Me.fcGetDokTreeOperationCompleted = AddressOf Me.OnfcGetDokTreeOperationCompleted
            End If
            ' Argument order matches the blocking fcGetDokTree.
            Me.InvokeAsync("fcGetDokTree", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_UserID}, Me.fcGetDokTreeOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcGetDokTreeOperationCompleted(ByVal arg As Object)
            ' No handlers means no event, and the reply, including any Error, is dropped.
            If (Not (Me.fcGetDokTreeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetDokTreeCompleted(Me, New fcGetDokTreeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same argument shape as fcGetDokTree; the reply is again a base64-decoded byte array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetDok", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetDok(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_UserID As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Five slots: sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_UserID.
            Dim results() As Object = Me.Invoke("fcGetDok", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_UserID})
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub fcGetDokAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_UserID As Integer)
            Me.fcGetDokAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_UserID, Nothing)
        End Sub
        
        ''' <summary>
        ''' The delegate is created here rather than in a constructor, so it exists only after the
        ''' first asynchronous use.
        ''' </summary>
        Public Overloads Sub fcGetDokAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_UserID As Integer, ByVal userState As Object)
            If (Me.fcGetDokOperationCompleted Is Nothing) Then
                Me.fcGetDokOperationCompleted = AddressOf Me.OnfcGetDokOperationCompleted
            End If
            ' Argument order matches the blocking fcGetDok.
            Me.InvokeAsync("fcGetDok", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_UserID}, Me.fcGetDokOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcGetDokOperationCompleted(ByVal arg As Object)
            ' Checked on the callback's thread, so handlers removed before completion are not
            ' called.
            If (Not (Me.fcGetDokCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetDokCompleted(Me, New fcGetDokCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shares its parameter list with fcGetDokTreeAll, fcGetNewestDok and fcGetDokKommAll: no
        ''' nP_ProID, with nP_SynchData last.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetDokAll", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetDokAll(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' nP_SynchData sits in slot 4 here, one position earlier than in fcGetDokPro, because
            ' this list has no nP_ProID.
            Dim results() As Object = Me.Invoke("fcGetDokAll", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData})
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub fcGetDokAllAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer)
            Me.fcGetDokAllAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData, Nothing)
        End Sub
        
        ''' <summary>
        ''' A non-null userState must differ from any call of this instance that is still pending.
        ''' </summary>
        Public Overloads Sub fcGetDokAllAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer, ByVal userState As Object)
            If (Me.fcGetDokAllOperationCompleted Is Nothing) Then
                Me.fcGetDokAllOperationCompleted = AddressOf Me.OnfcGetDokAllOperationCompleted
            End If
            ' Argument order matches the blocking fcGetDokAll.
            Me.InvokeAsync("fcGetDokAll", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData}, Me.fcGetDokAllOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcGetDokAllOperationCompleted(ByVal arg As Object)
            ' Skips building arguments when nothing is subscribed.
            If (Not (Me.fcGetDokAllCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetDokAllCompleted(Me, New fcGetDokAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same wire shape as fcGetDokAll; only the operation name selects the behaviour on the
        ''' service side.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetNewestDok", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetNewestDok(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Five slots: sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData.
            Dim results() As Object = Me.Invoke("fcGetNewestDok", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData})
            ' May yield Nothing; the cast does not substitute an empty array.
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub fcGetNewestDokAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer)
            Me.fcGetNewestDokAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Reuses one delegate per instance after the first call.
        ''' </summary>
        Public Overloads Sub fcGetNewestDokAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer, ByVal userState As Object)
            If (Me.fcGetNewestDokOperationCompleted Is Nothing) Then
                Me.fcGetNewestDokOperationCompleted = AddressOf Me.OnfcGetNewestDokOperationCompleted
            End If
            ' Argument order matches the blocking fcGetNewestDok.
            Me.InvokeAsync("fcGetNewestDok", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData}, Me.fcGetNewestDokOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcGetNewestDokOperationCompleted(ByVal arg As Object)
            ' Results are discarded when no handler is attached.
            If (Not (Me.fcGetNewestDokCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetNewestDokCompleted(Me, New fcGetNewestDokCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes nP_ProID and no nP_SynchData, like fcGetDok and fcGetDokTree.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetDokKomm", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetDokKomm(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_UserID As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Five slots, with nP_ProID at index 3 and nP_UserID at index 4.
            Dim results() As Object = Me.Invoke("fcGetDokKomm", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_UserID})
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub fcGetDokKommAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_UserID As Integer)
            Me.fcGetDokKommAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_UserID, Nothing)
        End Sub
        
        ''' <summary>
        ''' The completion event for this operation fires once per call and carries that call's
        ''' userState.
        ''' </summary>
        Public Overloads Sub fcGetDokKommAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_UserID As Integer, ByVal userState As Object)
            If (Me.fcGetDokKommOperationCompleted Is Nothing) Then
                Me.fcGetDokKommOperationCompleted = AddressOf Me.OnfcGetDokKommOperationCompleted
            End If
            ' Argument order matches the blocking fcGetDokKomm.
            Me.InvokeAsync("fcGetDokKomm", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_UserID}, Me.fcGetDokKommOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcGetDokKommOperationCompleted(ByVal arg As Object)
            ' Builds event arguments only when a handler exists.
            If (Not (Me.fcGetDokKommCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetDokKommCompleted(Me, New fcGetDokKommCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same parameter list as fcGetDokAll and fcGetNewestDok, returning base64-decoded bytes.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetDokKommAll", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetDokKommAll(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Five slots: sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData.
            Dim results() As Object = Me.Invoke("fcGetDokKommAll", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData})
            ' Callers must handle a Nothing result as well as an empty array.
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub fcGetDokKommAllAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer)
            Me.fcGetDokKommAllAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData, Nothing)
        End Sub
        
        Public Overloads Sub fcGetDokKommAllAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer, ByVal userState As Object)
            ' The delegate is assigned on the first asynchronous call and stays set for the
            ' lifetime of the instance.
            If (Me.fcGetDokKommAllOperationCompleted Is Nothing) Then
                Me.fcGetDokKommAllOperationCompleted = AddressOf Me.OnfcGetDokKommAllOperationCompleted
            End If
            ' Argument order matches the blocking call. The result reaches the caller only through
            ' the stored callback, never as a return value, because this Sub returns once the
            ' request is queued.
            Me.InvokeAsync("fcGetDokKommAll", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData}, Me.fcGetDokKommAllOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
