' Client-side SOAP proxy calls for a set of remote operations: fcHasReadPermissionForDocument,
' fcDeleteFolder, fcGetDocumentPackages, fcAddToDocumentPackage, fcOk, fcGetDBNr, fcGetManID,
' fcGetManSSL, fcGetUserID, fcGetDokBerecht, fcGetDokPfad, fcGetDokNameIntern, fcGetDokNameExtern
' and fcGetDokNew. For each operation, a blocking function passes its arguments to
' SoapHttpClientProtocol.Invoke and casts the first result to the declared return type. A short
' async overload forwards with a Nothing user state, and a full overload creates the completion
' callback on first use and calls InvokeAsync. When the request finishes, the private
' On...OperationCompleted handler wraps the InvokeCompletedEventArgs in an operation-specific
' event-args object and raises the matching Completed event. The operation name strings and the
' order of the argument arrays must match the signature of the synchronous method with the same
' name.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ObvidorWebService
    
    Partial Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Overloads Sub fcHasReadPermissionForDocumentAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal userState As Object)
            ' The callback delegate is built only on the first async call and then kept in this
            ' instance's field, so every later call reuses the same SendOrPostCallback instead of
            ' creating a new one.
            If (Me.fcHasReadPermissionForDocumentOperationCompleted Is Nothing) Then
                Me.fcHasReadPermissionForDocumentOperationCompleted = AddressOf Me.OnfcHasReadPermissionForDocumentOperationCompleted
            End If
            ' InvokeAsync finds the operation's SOAP metadata through the name
            ' "fcHasReadPermissionForDocument", so the six values must follow that method's
            ' parameter order. userState is returned unchanged in the event args, which lets a
            ' handler tell overlapping calls apart and lets CancelAsync target one of them.
            Me.InvokeAsync("fcHasReadPermissionForDocument", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID}, Me.fcHasReadPermissionForDocumentOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when InvokeAsync finishes. It is posted through the AsyncOperation that the
        ''' event-based pattern creates when the call starts, so subscribers run on the
        ''' synchronization context that was current at that moment.
        ''' </summary>
        Private Sub OnfcHasReadPermissionForDocumentOperationCompleted(ByVal arg As Object)
            ' VB generates the hidden field fcHasReadPermissionForDocumentCompletedEvent for the
            ' event. If it is Nothing, nobody has subscribed, and the outcome of the call,
            ' including an error or a cancellation, is discarded without notice.
            If (Not (Me.fcHasReadPermissionForDocumentCompletedEvent) Is Nothing) Then
                ' The callback signature only allows Object, so the argument is cast back to the
                ' InvokeCompletedEventArgs that the protocol base passes in.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw Results array, the Error, the Cancelled flag and the caller's UserState
                ' are passed through untouched. Nothing here reads Results, so a failed call shows
                ' up only through Error.
                RaiseEvent fcHasReadPermissionForDocumentCompleted(Me, New fcHasReadPermissionForDocumentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcDeleteFolder", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcDeleteFolder(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal UserID As Integer, ByVal ProjectID As Integer, ByVal TreeID As Integer) As Boolean
            ' Invoke blocks until the response arrives. Under the Wrapped, Literal style, each
            ' argument becomes a child element named after the parameter of this function, so
            ' renaming Key or TreeID changes the request XML. A SOAP fault or a transport failure
            ' is thrown from this line to the caller.
            Dim results() As Object = Me.Invoke("fcDeleteFolder", New Object() {Key, DBNr, ClientID, UserID, ProjectID, TreeID})
            ' results(0) holds the deserialized return element. This operation declares no ByRef
            ' parameters, so no further entries are read.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcDeleteFolderAsync(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal UserID As Integer, ByVal ProjectID As Integer, ByVal TreeID As Integer)
            ' This overload is for callers that need no tracking state. With Nothing as userState,
            ' the completion event args carry Nothing in UserState.
            Me.fcDeleteFolderAsync(Key, DBNr, ClientID, UserID, ProjectID, TreeID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcDeleteFolderAsync(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal UserID As Integer, ByVal ProjectID As Integer, ByVal TreeID As Integer, ByVal userState As Object)
            ' The same one-time callback setup as the other async calls, using the delegate field
            ' for this operation only.
            If (Me.fcDeleteFolderOperationCompleted Is Nothing) Then
                Me.fcDeleteFolderOperationCompleted = AddressOf Me.OnfcDeleteFolderOperationCompleted
            End If
            ' The array order Key, DBNr, ClientID, UserID, ProjectID, TreeID must match
            ' fcDeleteFolder's parameters, because InvokeAsync matches them by position against
            ' that method's metadata.
            Me.InvokeAsync("fcDeleteFolder", New Object() {Key, DBNr, ClientID, UserID, ProjectID, TreeID}, Me.fcDeleteFolderOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for fcDeleteFolder. It is reached only through the callback stored by
        ''' the full async overload.
        ''' </summary>
        Private Sub OnfcDeleteFolderOperationCompleted(ByVal arg As Object)
            ' If no handler is attached to fcDeleteFolderCompleted, the Boolean result is never
            ' seen by anyone.
            If (Not (Me.fcDeleteFolderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A cancelled call still raises the event, with Cancelled set to True. Handlers
                ' should check Cancelled and Error before reading a result.
                RaiseEvent fcDeleteFolderCompleted(Me, New fcDeleteFolderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcGetDocumentPackages", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetDocumentPackages(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal UserID As Integer, ByVal ProjectID As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' The request sends the key string and four integers. The XmlElementAttribute on the
            ' return type tells the serializer to read the response element as base64 text and
            ' decode it into bytes.
            Dim results() As Object = Me.Invoke("fcGetDocumentPackages", New Object() {Key, DBNr, ClientID, UserID, ProjectID})
            ' The decoded bytes are returned as they are, with no parsing here. If the response
            ' carries no value, CType of Nothing to Byte() gives Nothing rather than an empty
            ' array.
            Return CType(results(0),Byte())
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetDocumentPackagesAsync(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal UserID As Integer, ByVal ProjectID As Integer)
            ' Forwards with Nothing as the user state. The five positional values pass through
            ' unchanged.
            Me.fcGetDocumentPackagesAsync(Key, DBNr, ClientID, UserID, ProjectID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetDocumentPackagesAsync(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal UserID As Integer, ByVal ProjectID As Integer, ByVal userState As Object)
            ' The fcGetDocumentPackages callback field is filled on first use and shared by later
            ' calls on this instance.
            If (Me.fcGetDocumentPackagesOperationCompleted Is Nothing) Then
                Me.fcGetDocumentPackagesOperationCompleted = AddressOf Me.OnfcGetDocumentPackagesOperationCompleted
            End If
            ' This call has five arguments, one fewer than most operations here, so the array has
            ' no sixth entry. Adding one would no longer match the method metadata.
            Me.InvokeAsync("fcGetDocumentPackages", New Object() {Key, DBNr, ClientID, UserID, ProjectID}, Me.fcGetDocumentPackagesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the completion into fcGetDocumentPackagesCompletedEventArgs. The byte array
        ''' stays in the untyped Results array until that type exposes it.
        ''' </summary>
        Private Sub OnfcGetDocumentPackagesOperationCompleted(ByVal arg As Object)
            ' Skipped when there are no subscribers. The downloaded bytes are then dropped.
            If (Not (Me.fcGetDocumentPackagesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetDocumentPackagesCompleted(Me, New fcGetDocumentPackagesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcAddToDocumentPackage", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcAddToDocumentPackage(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal UserID As Integer, ByVal ProjectID As Integer, ByVal FileID As Integer, ByVal PackageID As Integer) As Boolean
            ' Seven values are sent. FileID comes before PackageID, and swapping the two would
            ' still compile but would send each value under the other's element name.
            Dim results() As Object = Me.Invoke("fcAddToDocumentPackage", New Object() {Key, DBNr, ClientID, UserID, ProjectID, FileID, PackageID})
            ' The Boolean comes straight from the first result slot. Any meaning of True or False
            ' is decided by the server.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcAddToDocumentPackageAsync(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal UserID As Integer, ByVal ProjectID As Integer, ByVal FileID As Integer, ByVal PackageID As Integer)
            ' Convenience overload that delegates with Nothing as userState.
            Me.fcAddToDocumentPackageAsync(Key, DBNr, ClientID, UserID, ProjectID, FileID, PackageID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcAddToDocumentPackageAsync(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal UserID As Integer, ByVal ProjectID As Integer, ByVal FileID As Integer, ByVal PackageID As Integer, ByVal userState As Object)
            ' The delegate for fcAddToDocumentPackage is created once and reused.
            If (Me.fcAddToDocumentPackageOperationCompleted Is Nothing) Then
                Me.fcAddToDocumentPackageOperationCompleted = AddressOf Me.OnfcAddToDocumentPackageOperationCompleted
            End If
            ' The argument array mirrors fcAddToDocumentPackage's seven parameters in order.
            Me.InvokeAsync("fcAddToDocumentPackage", New Object() {Key, DBNr, ClientID, UserID, ProjectID, FileID, PackageID}, Me.fcAddToDocumentPackageOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion path for fcAddToDocumentPackage. It follows the same cast-and-raise steps as
        ''' every other handler in this class.
        ''' </summary>
        Private Sub OnfcAddToDocumentPackageOperationCompleted(ByVal arg As Object)
            ' The event is raised only when at least one handler has been added.
            If (Not (Me.fcAddToDocumentPackageCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcAddToDocumentPackageCompleted(Me, New fcAddToDocumentPackageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcOk", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcOk(ByVal sP_Key As String) As Boolean
            ' fcOk takes only the key string, which makes it the smallest request in this class.
            Dim results() As Object = Me.Invoke("fcOk", New Object() {sP_Key})
            ' The single Boolean result is returned as is.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcOkAsync(ByVal sP_Key As String)
            ' Forwards with a Nothing user state.
            Me.fcOkAsync(sP_Key, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcOkAsync(ByVal sP_Key As String, ByVal userState As Object)
            ' One-time creation of the fcOk callback.
            If (Me.fcOkOperationCompleted Is Nothing) Then
                Me.fcOkOperationCompleted = AddressOf Me.OnfcOkOperationCompleted
            End If
            ' The one-element array must keep the key as its only entry.
            Me.InvokeAsync("fcOk", New Object() {sP_Key}, Me.fcOkOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises fcOkCompleted with the wrapped completion data.
        ''' </summary>
        Private Sub OnfcOkOperationCompleted(ByVal arg As Object)
            ' No subscribers means the result is discarded.
            If (Not (Me.fcOkCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcOkCompleted(Me, New fcOkCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcGetDBNr", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetDBNr(ByVal sP_Key As String, ByVal sP_Subdomain As String) As Integer
            ' Both arguments are strings. A Nothing string is left out of the request, while an
            ' empty string is sent as an empty element, so the server can tell the two apart.
            Dim results() As Object = Me.Invoke("fcGetDBNr", New Object() {sP_Key, sP_Subdomain})
            ' The first result is cast to Integer. The Integer comes back unchanged; this code
            ' gives no value a special meaning.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetDBNrAsync(ByVal sP_Key As String, ByVal sP_Subdomain As String)
            ' Delegates with Nothing as userState.
            Me.fcGetDBNrAsync(sP_Key, sP_Subdomain, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetDBNrAsync(ByVal sP_Key As String, ByVal sP_Subdomain As String, ByVal userState As Object)
            ' Lazily stores the fcGetDBNr callback.
            If (Me.fcGetDBNrOperationCompleted Is Nothing) Then
                Me.fcGetDBNrOperationCompleted = AddressOf Me.OnfcGetDBNrOperationCompleted
            End If
            ' The order is sP_Key, then sP_Subdomain, matching fcGetDBNr's parameters.
            Me.InvokeAsync("fcGetDBNr", New Object() {sP_Key, sP_Subdomain}, Me.fcGetDBNrOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the finished fcGetDBNr call for its Completed event.
        ''' </summary>
        Private Sub OnfcGetDBNrOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetDBNrCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetDBNrCompleted(Me, New fcGetDBNrCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcGetManID", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetManID(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal sP_Subdomain As String) As Integer
            ' The argument order is sP_Key, nP_DBNr, sP_Subdomain. The integer sits between the
            ' two strings, so a positional mistake here can pass type checks when the array is
            ' built.
            Dim results() As Object = Me.Invoke("fcGetManID", New Object() {sP_Key, nP_DBNr, sP_Subdomain})
            ' The integer result is returned without any validation.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetManIDAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal sP_Subdomain As String)
            ' Forwards with Nothing as the user state.
            Me.fcGetManIDAsync(sP_Key, nP_DBNr, sP_Subdomain, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetManIDAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal sP_Subdomain As String, ByVal userState As Object)
            ' The callback field is set on the first async call only.
            If (Me.fcGetManIDOperationCompleted Is Nothing) Then
                Me.fcGetManIDOperationCompleted = AddressOf Me.OnfcGetManIDOperationCompleted
            End If
            ' The array follows fcGetManID's three parameters.
            Me.InvokeAsync("fcGetManID", New Object() {sP_Key, nP_DBNr, sP_Subdomain}, Me.fcGetManIDOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for fcGetManID.
        ''' </summary>
        Private Sub OnfcGetManIDOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetManIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetManIDCompleted(Me, New fcGetManIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcGetManSSL", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetManSSL(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer) As Boolean
            ' Three values are sent: the key and two integers. The Boolean reply comes back in
            ' results(0).
            Dim results() As Object = Me.Invoke("fcGetManSSL", New Object() {sP_Key, nP_DBNr, nP_ManID})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetManSSLAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer)
            ' Delegates with Nothing as userState.
            Me.fcGetManSSLAsync(sP_Key, nP_DBNr, nP_ManID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetManSSLAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal userState As Object)
            ' Creates the fcGetManSSL callback once.
            If (Me.fcGetManSSLOperationCompleted Is Nothing) Then
                Me.fcGetManSSLOperationCompleted = AddressOf Me.OnfcGetManSSLOperationCompleted
            End If
            ' The array order must match fcGetManSSL's parameters.
            Me.InvokeAsync("fcGetManSSL", New Object() {sP_Key, nP_DBNr, nP_ManID}, Me.fcGetManSSLOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises fcGetManSSLCompleted if it has subscribers.
        ''' </summary>
        Private Sub OnfcGetManSSLOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetManSSLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetManSSLCompleted(Me, New fcGetManSSLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcGetUserID", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetUserID(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal sP_User As String, ByVal sP_Kennwort As String) As Integer
            ' sP_User and sP_Kennwort are sent as ordinary string elements in the request body,
            ' alongside the key and the two integers. Their values are used here only as request
            ' arguments.
            Dim results() As Object = Me.Invoke("fcGetUserID", New Object() {sP_Key, nP_DBNr, nP_ManID, sP_User, sP_Kennwort})
            ' The integer result is returned without any check.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetUserIDAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal sP_User As String, ByVal sP_Kennwort As String)
            ' Forwards with Nothing as the user state. The two string arguments pass through
            ' unchanged.
            Me.fcGetUserIDAsync(sP_Key, nP_DBNr, nP_ManID, sP_User, sP_Kennwort, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetUserIDAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal sP_User As String, ByVal sP_Kennwort As String, ByVal userState As Object)
            ' One-time setup of the fcGetUserID callback.
            If (Me.fcGetUserIDOperationCompleted Is Nothing) Then
                Me.fcGetUserIDOperationCompleted = AddressOf Me.OnfcGetUserIDOperationCompleted
            End If
            ' The five-element array follows fcGetUserID's parameter order.
            Me.InvokeAsync("fcGetUserID", New Object() {sP_Key, nP_DBNr, nP_ManID, sP_User, sP_Kennwort}, Me.fcGetUserIDOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the fcGetUserID completion. The handler then reads the result from the event args.
        ''' </summary>
        Private Sub OnfcGetUserIDOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetUserIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetUserIDCompleted(Me, New fcGetUserIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcGetDokBerecht", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetDokBerecht(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer) As Boolean
            ' The parameters match fcHasReadPermissionForDocument's async call exactly, but the
            ' operation name differs, so a separate remote method is called.
            Dim results() As Object = Me.Invoke("fcGetDokBerecht", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID})
            ' The Boolean is taken from the first result slot.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetDokBerechtAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer)
            ' Delegates with Nothing as userState.
            Me.fcGetDokBerechtAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetDokBerechtAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal userState As Object)
            ' Lazily creates the fcGetDokBerecht callback.
            If (Me.fcGetDokBerechtOperationCompleted Is Nothing) Then
                Me.fcGetDokBerechtOperationCompleted = AddressOf Me.OnfcGetDokBerechtOperationCompleted
            End If
            ' The six values follow fcGetDokBerecht's parameter order.
            Me.InvokeAsync("fcGetDokBerecht", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID}, Me.fcGetDokBerechtOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises fcGetDokBerechtCompleted when it has handlers.
        ''' </summary>
        Private Sub OnfcGetDokBerechtOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetDokBerechtCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetDokBerechtCompleted(Me, New fcGetDokBerechtCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcGetDokPfad", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetDokPfad(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal nP_VerNr As Integer) As String
            ' Seven values are sent, and nP_VerNr is the last entry in the array.
            ' fcGetDokNameIntern and fcGetDokNameExtern take the same parameter list.
            Dim results() As Object = Me.Invoke("fcGetDokPfad", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, nP_VerNr})
            ' CType of a missing string element gives Nothing, so callers should be ready for
            ' Nothing as well as an empty string.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetDokPfadAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal nP_VerNr As Integer)
            ' Forwards with a Nothing user state.
            Me.fcGetDokPfadAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, nP_VerNr, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetDokPfadAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal nP_VerNr As Integer, ByVal userState As Object)
            ' Stores the fcGetDokPfad callback once.
            If (Me.fcGetDokPfadOperationCompleted Is Nothing) Then
                Me.fcGetDokPfadOperationCompleted = AddressOf Me.OnfcGetDokPfadOperationCompleted
            End If
            ' The order must match fcGetDokPfad's parameters.
            Me.InvokeAsync("fcGetDokPfad", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, nP_VerNr}, Me.fcGetDokPfadOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for fcGetDokPfad.
        ''' </summary>
        Private Sub OnfcGetDokPfadOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetDokPfadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetDokPfadCompleted(Me, New fcGetDokPfadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcGetDokNameIntern", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetDokNameIntern(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal nP_VerNr As Integer) As String
            ' Same argument list as fcGetDokPfad, but sent to the operation fcGetDokNameIntern.
            Dim results() As Object = Me.Invoke("fcGetDokNameIntern", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, nP_VerNr})
            ' The string result may be Nothing if the response has no value.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetDokNameInternAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal nP_VerNr As Integer)
            ' Delegates with Nothing as userState.
            Me.fcGetDokNameInternAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, nP_VerNr, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetDokNameInternAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal nP_VerNr As Integer, ByVal userState As Object)
            ' One-time creation of the fcGetDokNameIntern callback.
            If (Me.fcGetDokNameInternOperationCompleted Is Nothing) Then
                Me.fcGetDokNameInternOperationCompleted = AddressOf Me.OnfcGetDokNameInternOperationCompleted
            End If
            ' The seven-value array follows fcGetDokNameIntern's parameters.
            Me.InvokeAsync("fcGetDokNameIntern", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, nP_VerNr}, Me.fcGetDokNameInternOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the finished call for fcGetDokNameInternCompleted.
        ''' </summary>
        Private Sub OnfcGetDokNameInternOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetDokNameInternCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetDokNameInternCompleted(Me, New fcGetDokNameInternCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcGetDokNameExtern", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetDokNameExtern(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal nP_VerNr As Integer) As String
            ' Same arguments again, sent to fcGetDokNameExtern. Only the operation name tells it
            ' apart from the two operations above.
            Dim results() As Object = Me.Invoke("fcGetDokNameExtern", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, nP_VerNr})
            ' Returns the string result, which may be Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetDokNameExternAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal nP_VerNr As Integer)
            ' Forwards with Nothing as the user state.
            Me.fcGetDokNameExternAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, nP_VerNr, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetDokNameExternAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal nP_VerNr As Integer, ByVal userState As Object)
            ' Lazily sets the fcGetDokNameExtern callback.
            If (Me.fcGetDokNameExternOperationCompleted Is Nothing) Then
                Me.fcGetDokNameExternOperationCompleted = AddressOf Me.OnfcGetDokNameExternOperationCompleted
            End If
            ' The order matches fcGetDokNameExtern's parameters.
            Me.InvokeAsync("fcGetDokNameExtern", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, nP_VerNr}, Me.fcGetDokNameExternOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises fcGetDokNameExternCompleted if it has subscribers.
        ''' </summary>
        Private Sub OnfcGetDokNameExternOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetDokNameExternCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetDokNameExternCompleted(Me, New fcGetDokNameExternCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcGetDokNew", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetDokNew(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal nP_VerNr As Integer, ByVal dtP_DokDatum As Date) As Integer
            ' dtP_DokDatum is written as an XML dateTime. The serializer adds a local offset for
            ' Local values, Z for Utc values and no zone for Unspecified values, so the Kind of
            ' the Date affects what the server receives.
            Dim results() As Object = Me.Invoke("fcGetDokNew", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, nP_VerNr, dtP_DokDatum})
            ' The integer result is cast and returned unchanged.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetDokNewAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal nP_VerNr As Integer, ByVal dtP_DokDatum As Date)
            ' Forwards all eight arguments with Nothing as userState.
            Me.fcGetDokNewAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, nP_VerNr, dtP_DokDatum, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetDokNewAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal nP_VerNr As Integer, ByVal dtP_DokDatum As Date, ByVal userState As Object)
            ' One-time setup of the fcGetDokNew callback.
            If (Me.fcGetDokNewOperationCompleted Is Nothing) Then
                Me.fcGetDokNewOperationCompleted = AddressOf Me.OnfcGetDokNewOperationCompleted
            End If
            ' The eight-value array must keep the Date in the last position, as in fcGetDokNew's
            ' signature.
            Me.InvokeAsync("fcGetDokNew", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, nP_VerNr, dtP_DokDatum}, Me.fcGetDokNewOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for fcGetDokNew.
        ''' </summary>
        Private Sub OnfcGetDokNewOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetDokNewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are passed on for the handler to check before it reads the
                ' integer result.
                RaiseEvent fcGetDokNewCompleted(Me, New fcGetDokNewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
