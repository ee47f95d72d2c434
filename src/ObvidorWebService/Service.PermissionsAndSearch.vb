' Wraps remote SOAP operations as client calls on the Service proxy. The operations cover folder
' and document permissions, notifications, virtual file paths, user and document data, file search
' and document deletion. Each operation is built from up to four pieces. A synchronous function
' sends its arguments through Invoke and casts the first result slot. A short Async overload
' forwards with a Nothing user state. The full Async overload caches a callback delegate in a
' per-operation field and starts InvokeAsync. A private completion method turns the library's
' InvokeCompletedEventArgs into that operation's own Completed event. The permission checks and
' the delete return Boolean, and the other operations return byte arrays carried as base64.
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
        Public Event fcFehlFotoVorhandenCompleted As fcFehlFotoVorhandenCompletedEventHandler
        
        '''<remarks/>
        Public Event fcInsertFehlFotoCompleted As fcInsertFehlFotoCompletedEventHandler
        
        '''<remarks/>
        Public Event fcGetUserGroupsOfProjectCompleted As fcGetUserGroupsOfProjectCompletedEventHandler
        
        '''<remarks/>
        Public Event fcGetUsersOfProjectCompleted As fcGetUsersOfProjectCompletedEventHandler
        
        '''<remarks/>
        Public Event fcGetUsersOfGroupCompleted As fcGetUsersOfGroupCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetPermissionsOfFolder", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetPermissionsOfFolder(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal ProjectID As Integer, ByVal TreeNodeID As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Invoke looks up the SOAP metadata by this method name string, so the string must
            ' match the function's own name. The object array is serialized by position against
            ' the parameter list, so the order Key, DBNr, ClientID, ProjectID, TreeNodeID must
            ' match the signature. A SOAP fault from the server comes out of this call as a
            ' SoapException, not as a return value.
            Dim results() As Object = Me.Invoke("fcGetPermissionsOfFolder", New Object() {Key, DBNr, ClientID, ProjectID, TreeNodeID})
            ' With the wrapped, literal binding the single return value sits at index 0 of the
            ' results array. The base64Binary element attribute on the return type makes the
            ' serializer decode the response text back into these bytes.
            Return CType(results(0),Byte())
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetPermissionsOfFolderAsync(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal ProjectID As Integer, ByVal TreeNodeID As Integer)
            ' The user state is Nothing here, so completion handlers receive Nothing in UserState
            ' and cannot match the result to a particular call.
            Me.fcGetPermissionsOfFolderAsync(Key, DBNr, ClientID, ProjectID, TreeNodeID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetPermissionsOfFolderAsync(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal ProjectID As Integer, ByVal TreeNodeID As Integer, ByVal userState As Object)
            ' The callback delegate is created on the first asynchronous call only, then reused
            ' from this field by every later call of this operation on the same proxy instance.
            If (Me.fcGetPermissionsOfFolderOperationCompleted Is Nothing) Then
                Me.fcGetPermissionsOfFolderOperationCompleted = AddressOf Me.OnfcGetPermissionsOfFolderOperationCompleted
            End If
            ' InvokeAsync returns at once. The answer, an error or a cancellation is reported
            ' later through the cached callback, which receives InvokeCompletedEventArgs carrying
            ' the userState given here. Server errors arrive in its Error property and are not
            ' thrown to this caller.
            Me.InvokeAsync("fcGetPermissionsOfFolder", New Object() {Key, DBNr, ClientID, ProjectID, TreeNodeID}, Me.fcGetPermissionsOfFolderOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion target for fcGetPermissionsOfFolderAsync. The parameter is typed Object
        ''' because the callback delegate passed to InvokeAsync takes an Object argument.
        ''' </summary>
        Private Sub OnfcGetPermissionsOfFolderOperationCompleted(ByVal arg As Object)
            ' fcGetPermissionsOfFolderCompletedEvent is the backing delegate that Visual Basic
            ' generates for the fcGetPermissionsOfFolderCompleted event. It is Nothing while no
            ' handler is attached, and in that case the result is dropped without building any
            ' event arguments.
            If (Not (Me.fcGetPermissionsOfFolderCompletedEvent) Is Nothing) Then
                ' The cast matches what InvokeAsync hands to its callback, so it succeeds for
                ' calls started by the overload above.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed on unchanged into the
                ' operation-specific event arguments, with this proxy as sender.
                RaiseEvent fcGetPermissionsOfFolderCompleted(Me, New fcGetPermissionsOfFolderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetPermissionsOfDocument", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetPermissionsOfDocument(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal ProjectID As Integer, ByVal FileID As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Same wire shape as the folder permission query, but the last argument is a FileID
            ' instead of a tree node ID. The array order must stay Key, DBNr, ClientID, ProjectID,
            ' FileID.
            Dim results() As Object = Me.Invoke("fcGetPermissionsOfDocument", New Object() {Key, DBNr, ClientID, ProjectID, FileID})
            ' If the response carries no value, results(0) is Nothing and CType to Byte() yields
            ' Nothing, so callers should test for Nothing before reading the bytes.
            Return CType(results(0),Byte())
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetPermissionsOfDocumentAsync(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal ProjectID As Integer, ByVal FileID As Integer)
            ' Delegates to the six-argument overload, so both entry points share one callback
            ' field and one completion path.
            Me.fcGetPermissionsOfDocumentAsync(Key, DBNr, ClientID, ProjectID, FileID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetPermissionsOfDocumentAsync(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal ProjectID As Integer, ByVal FileID As Integer, ByVal userState As Object)
            ' Testing the field before assigning keeps one delegate instance per proxy, so
            ' repeated asynchronous calls do not allocate a new callback each time.
            If (Me.fcGetPermissionsOfDocumentOperationCompleted Is Nothing) Then
                Me.fcGetPermissionsOfDocumentOperationCompleted = AddressOf Me.OnfcGetPermissionsOfDocumentOperationCompleted
            End If
            ' userState travels alongside the request and comes back untouched in the completion
            ' arguments, so a handler can tell which of several pending document queries has
            ' finished.
            Me.InvokeAsync("fcGetPermissionsOfDocument", New Object() {Key, DBNr, ClientID, ProjectID, FileID}, Me.fcGetPermissionsOfDocumentOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcGetPermissionsOfDocumentOperationCompleted(ByVal arg As Object)
            ' With no subscriber to fcGetPermissionsOfDocumentCompleted, the finished call leaves
            ' no trace, including any error it carried.
            If (Not (Me.fcGetPermissionsOfDocumentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event is raised from the completion callback and not from the thread that
                ' called the Async method.
                RaiseEvent fcGetPermissionsOfDocumentCompleted(Me, New fcGetPermissionsOfDocumentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetNotificationsOfDocument", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetNotificationsOfDocument(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal ProjectID As Integer, ByVal FileID As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Takes the same five arguments as fcGetPermissionsOfDocument, in the same order, but
            ' asks the server for the document's notifications.
            Dim results() As Object = Me.Invoke("fcGetNotificationsOfDocument", New Object() {Key, DBNr, ClientID, ProjectID, FileID})
            ' Index 0 holds the only wrapped return element. Indexing past it would fail, because
            ' this operation declares no out parameters.
            Return CType(results(0),Byte())
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetNotificationsOfDocumentAsync(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal ProjectID As Integer, ByVal FileID As Integer)
            ' Same forwarding as the other short overloads: the Nothing user state is the only
            ' difference from calling the full overload directly.
            Me.fcGetNotificationsOfDocumentAsync(Key, DBNr, ClientID, ProjectID, FileID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetNotificationsOfDocumentAsync(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal ProjectID As Integer, ByVal FileID As Integer, ByVal userState As Object)
            ' The field is shared by every notification request made through this proxy instance,
            ' not just by the current call.
            If (Me.fcGetNotificationsOfDocumentOperationCompleted Is Nothing) Then
                Me.fcGetNotificationsOfDocumentOperationCompleted = AddressOf Me.OnfcGetNotificationsOfDocumentOperationCompleted
            End If
            ' The operation name string passed here must equal the one used by the synchronous
            ' function, because both calls resolve the same SOAP method metadata by name.
            Me.InvokeAsync("fcGetNotificationsOfDocument", New Object() {Key, DBNr, ClientID, ProjectID, FileID}, Me.fcGetNotificationsOfDocumentOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcGetNotificationsOfDocumentOperationCompleted(ByVal arg As Object)
            ' Handlers must be attached before the call completes. Attaching one after completion
            ' does not replay the result.
            If (Not (Me.fcGetNotificationsOfDocumentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Error and Cancelled values are forwarded as received. Handlers should check
                ' them before reading any result.
                RaiseEvent fcGetNotificationsOfDocumentCompleted(Me, New fcGetNotificationsOfDocumentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetVirtualFilePath", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetVirtualFilePath(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal ProjectID As Integer, ByVal TreeID As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' The fifth argument is named TreeID here and TreeNodeID in the folder permission
            ' query. Only its position matters on the wire, and the SOAP element name comes from
            ' the parameter name.
            Dim results() As Object = Me.Invoke("fcGetVirtualFilePath", New Object() {Key, DBNr, ClientID, ProjectID, TreeID})
            ' The virtual path comes back as raw bytes, not as a string. Any text decoding is left
            ' to the caller.
            Return CType(results(0),Byte())
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetVirtualFilePathAsync(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal ProjectID As Integer, ByVal TreeID As Integer)
            ' Lets callers who need no correlation token start the path request with the five
            ' identifying arguments alone.
            Me.fcGetVirtualFilePathAsync(Key, DBNr, ClientID, ProjectID, TreeID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetVirtualFilePathAsync(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal ProjectID As Integer, ByVal TreeID As Integer, ByVal userState As Object)
            ' Lazy assignment means the completion method is bound only once an asynchronous path
            ' request is actually made.
            If (Me.fcGetVirtualFilePathOperationCompleted Is Nothing) Then
                Me.fcGetVirtualFilePathOperationCompleted = AddressOf Me.OnfcGetVirtualFilePathOperationCompleted
            End If
            ' The argument array must list TreeID last, matching the synchronous call, so both
            ' forms send identical SOAP bodies.
            Me.InvokeAsync("fcGetVirtualFilePath", New Object() {Key, DBNr, ClientID, ProjectID, TreeID}, Me.fcGetVirtualFilePathOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcGetVirtualFilePathOperationCompleted(ByVal arg As Object)
            ' The same null test on the generated event field protects every completion method in
            ' this class from raising an event with no listeners.
            If (Not (Me.fcGetVirtualFilePathCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Me is passed as sender, so a handler shared by several proxy instances can tell
                ' which one completed.
                RaiseEvent fcGetVirtualFilePathCompleted(Me, New fcGetVirtualFilePathCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetCreateFilePermission", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetCreateFilePermission(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal UserID As Integer, ByVal ProjectID As Integer, ByVal TreeID As Integer) As Boolean
            ' Adds UserID between ClientID and ProjectID, giving six arguments. Swapping UserID
            ' and ProjectID would still compile, because both are Integer, but would send the
            ' wrong values.
            Dim results() As Object = Me.Invoke("fcGetCreateFilePermission", New Object() {Key, DBNr, ClientID, UserID, ProjectID, TreeID})
            ' CType unboxes the server's Boolean. Should the slot ever be Nothing, Visual Basic
            ' converts it to False, which reads the same as a denied permission.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetCreateFilePermissionAsync(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal UserID As Integer, ByVal ProjectID As Integer, ByVal TreeID As Integer)
            ' The seven-argument overload receives the same values plus Nothing, so the permission
            ' answer arrives only through the Completed event.
            Me.fcGetCreateFilePermissionAsync(Key, DBNr, ClientID, UserID, ProjectID, TreeID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetCreateFilePermissionAsync(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal UserID As Integer, ByVal ProjectID As Integer, ByVal TreeID As Integer, ByVal userState As Object)
            ' Kept separate from the other operations' callback fields, so each operation raises
            ' only its own Completed event.
            If (Me.fcGetCreateFilePermissionOperationCompleted Is Nothing) Then
                Me.fcGetCreateFilePermissionOperationCompleted = AddressOf Me.OnfcGetCreateFilePermissionOperationCompleted
            End If
            ' The order Key, DBNr, ClientID, UserID, ProjectID, TreeID must match the synchronous
            ' call and the signature.
            Me.InvokeAsync("fcGetCreateFilePermission", New Object() {Key, DBNr, ClientID, UserID, ProjectID, TreeID}, Me.fcGetCreateFilePermissionOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcGetCreateFilePermissionOperationCompleted(ByVal arg As Object)
            ' A permission answer with no subscriber is discarded, so callers relying on it must
            ' subscribe to fcGetCreateFilePermissionCompleted before starting the call.
            If (Not (Me.fcGetCreateFilePermissionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Boolean answer stays inside Results at this point. The typed event arguments
                ' take the whole array, not the unboxed value.
                RaiseEvent fcGetCreateFilePermissionCompleted(Me, New fcGetCreateFilePermissionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetWriteDefectPermission", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetWriteDefectPermission(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal UserID As Integer, ByVal ProjectID As Integer, ByVal DefectID As Integer) As Boolean
            ' Same six-argument layout as fcGetCreateFilePermission, except that the last position
            ' carries a DefectID instead of a TreeID.
            Dim results() As Object = Me.Invoke("fcGetWriteDefectPermission", New Object() {Key, DBNr, ClientID, UserID, ProjectID, DefectID})
            ' A False result is returned as a plain value and raises nothing, so callers must test
            ' it themselves.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetWriteDefectPermissionAsync(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal UserID As Integer, ByVal ProjectID As Integer, ByVal DefectID As Integer)
            ' Forwards with Nothing, so handlers cannot tell two concurrent write-defect checks
            ' apart by their user state.
            Me.fcGetWriteDefectPermissionAsync(Key, DBNr, ClientID, UserID, ProjectID, DefectID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetWriteDefectPermissionAsync(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal UserID As Integer, ByVal ProjectID As Integer, ByVal DefectID As Integer, ByVal userState As Object)
            ' The same lazy caching pattern used throughout this class: the callback is assigned
            ' once, then reused by every later call.
            If (Me.fcGetWriteDefectPermissionOperationCompleted Is Nothing) Then
                Me.fcGetWriteDefectPermissionOperationCompleted = AddressOf Me.OnfcGetWriteDefectPermissionOperationCompleted
            End If
            ' The request starts here, and control returns before the server answers.
            Me.InvokeAsync("fcGetWriteDefectPermission", New Object() {Key, DBNr, ClientID, UserID, ProjectID, DefectID}, Me.fcGetWriteDefectPermissionOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcGetWriteDefectPermissionOperationCompleted(ByVal arg As Object)
            ' Skips building the event arguments when nothing listens to
            ' fcGetWriteDefectPermissionCompleted.
            If (Not (Me.fcGetWriteDefectPermissionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Cancelled and Error come from the library's completion arguments and are not
                ' changed on the way to handlers.
                RaiseEvent fcGetWriteDefectPermissionCompleted(Me, New fcGetWriteDefectPermissionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetUserData", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetUserData(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal UserID As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Takes only four arguments with no project scope: Key, DBNr, ClientID and UserID, in
            ' that order.
            Dim results() As Object = Me.Invoke("fcGetUserData", New Object() {Key, DBNr, ClientID, UserID})
            ' The user data is returned as an opaque byte array. Its layout is defined by the
            ' server, not by this proxy.
            Return CType(results(0),Byte())
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetUserDataAsync(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal UserID As Integer)
            ' Forwards the four identifying values plus a Nothing user state to the five-argument
            ' overload.
            Me.fcGetUserDataAsync(Key, DBNr, ClientID, UserID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetUserDataAsync(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal UserID As Integer, ByVal userState As Object)
            ' The callback field is created on demand, so a proxy that never requests user data
            ' asynchronously never binds this completion method.
            If (Me.fcGetUserDataOperationCompleted Is Nothing) Then
                Me.fcGetUserDataOperationCompleted = AddressOf Me.OnfcGetUserDataOperationCompleted
            End If
            ' The array has four elements here, because InvokeAsync must receive exactly as many
            ' values as the operation has parameters.
            Me.InvokeAsync("fcGetUserData", New Object() {Key, DBNr, ClientID, UserID}, Me.fcGetUserDataOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcGetUserDataOperationCompleted(ByVal arg As Object)
            ' No subscriber means the fetched user data is dropped once the call completes.
            If (Not (Me.fcGetUserDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event arguments receive the raw Results array, from which the byte array at
                ' index 0 is read.
                RaiseEvent fcGetUserDataCompleted(Me, New fcGetUserDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetDocumentData", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetDocumentData(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal ProjectID As Integer, ByVal FileID As Integer, ByVal FileVersion As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Six arguments: FileVersion comes after FileID, so the server can return the data for
            ' one specific version of the document.
            Dim results() As Object = Me.Invoke("fcGetDocumentData", New Object() {Key, DBNr, ClientID, ProjectID, FileID, FileVersion})
            ' The result bytes are decoded from the base64 element in the response. Larger
            ' documents therefore mean proportionally larger SOAP bodies.
            Return CType(results(0),Byte())
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetDocumentDataAsync(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal ProjectID As Integer, ByVal FileID As Integer, ByVal FileVersion As Integer)
            ' Passes FileVersion through unchanged, followed by Nothing as the user state.
            Me.fcGetDocumentDataAsync(Key, DBNr, ClientID, ProjectID, FileID, FileVersion, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetDocumentDataAsync(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal ProjectID As Integer, ByVal FileID As Integer, ByVal FileVersion As Integer, ByVal userState As Object)
            ' One callback serves every document data request made through this proxy, whatever
            ' the file or version.
            If (Me.fcGetDocumentDataOperationCompleted Is Nothing) Then
                Me.fcGetDocumentDataOperationCompleted = AddressOf Me.OnfcGetDocumentDataOperationCompleted
            End If
            ' FileVersion must remain the sixth element, because a version number placed where
            ' FileID belongs would still serialize without error.
            Me.InvokeAsync("fcGetDocumentData", New Object() {Key, DBNr, ClientID, ProjectID, FileID, FileVersion}, Me.fcGetDocumentDataOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcGetDocumentDataOperationCompleted(ByVal arg As Object)
            ' The null test prevents constructing event arguments, and keeping the response alive,
            ' when nobody handles fcGetDocumentDataCompleted.
            If (Not (Me.fcGetDocumentDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' UserState lets a handler match the returned bytes to the file and version it
                ' asked for, if the caller supplied a token.
                RaiseEvent fcGetDocumentDataCompleted(Me, New fcGetDocumentDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcFindFiles", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcFindFiles(ByVal Key As String, ByVal DBNr As Integer, ByVal ProjectID As Integer, ByVal TreeID As Integer, ByVal MatchingField As Integer, ByVal matcher As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Unlike most operations here, this one sends no ClientID. The order is Key, DBNr,
            ' ProjectID, TreeID, MatchingField, matcher, with matcher the only string besides Key.
            Dim results() As Object = Me.Invoke("fcFindFiles", New Object() {Key, DBNr, ProjectID, TreeID, MatchingField, matcher})
            ' Search results come back in one byte array at index 0. An empty match set is
            ' whatever the server encodes for it, possibly Nothing.
            Return CType(results(0),Byte())
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcFindFilesAsync(ByVal Key As String, ByVal DBNr As Integer, ByVal ProjectID As Integer, ByVal TreeID As Integer, ByVal MatchingField As Integer, ByVal matcher As String)
            ' Forwards the search criteria unchanged and adds a Nothing user state.
            Me.fcFindFilesAsync(Key, DBNr, ProjectID, TreeID, MatchingField, matcher, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcFindFilesAsync(ByVal Key As String, ByVal DBNr As Integer, ByVal ProjectID As Integer, ByVal TreeID As Integer, ByVal MatchingField As Integer, ByVal matcher As String, ByVal userState As Object)
            ' Like the other operations, the search caches its callback in its own field on the
            ' first asynchronous call.
            If (Me.fcFindFilesOperationCompleted Is Nothing) Then
                Me.fcFindFilesOperationCompleted = AddressOf Me.OnfcFindFilesOperationCompleted
            End If
            ' matcher is sent as given, and no trimming or escaping happens in the proxy.
            Me.InvokeAsync("fcFindFiles", New Object() {Key, DBNr, ProjectID, TreeID, MatchingField, matcher}, Me.fcFindFilesOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcFindFilesOperationCompleted(ByVal arg As Object)
            ' Search results arriving with no subscriber to fcFindFilesCompleted are discarded.
            If (Not (Me.fcFindFilesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed event arguments hold the whole Results array, which contains the byte
                ' array at index 0.
                RaiseEvent fcFindFilesCompleted(Me, New fcFindFilesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcDeleteDocument", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcDeleteDocument(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal UserID As Integer, ByVal ProjectID As Integer, ByVal FileID As Integer) As Boolean
            ' Shares the six-argument order of the permission checks, with FileID last, and the
            ' call changes data on the server instead of only reading it.
            Dim results() As Object = Me.Invoke("fcDeleteDocument", New Object() {Key, DBNr, ClientID, UserID, ProjectID, FileID})
            ' Deletion reports its outcome only through this Boolean. A False result throws
            ' nothing here, so callers must check it.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcDeleteDocumentAsync(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal UserID As Integer, ByVal ProjectID As Integer, ByVal FileID As Integer)
            ' Starts an asynchronous delete with no user state, so the outcome can only be matched
            ' to its call by order or by a single pending request.
            Me.fcDeleteDocumentAsync(Key, DBNr, ClientID, UserID, ProjectID, FileID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcDeleteDocumentAsync(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal UserID As Integer, ByVal ProjectID As Integer, ByVal FileID As Integer, ByVal userState As Object)
            ' The delete completion delegate is cached here, and every asynchronous delete made
            ' through this proxy reuses it.
            If (Me.fcDeleteDocumentOperationCompleted Is Nothing) Then
                Me.fcDeleteDocumentOperationCompleted = AddressOf Me.OnfcDeleteDocumentOperationCompleted
            End If
            ' The argument order must mirror the synchronous delete exactly, or a different FileID
            ' could be sent.
            Me.InvokeAsync("fcDeleteDocument", New Object() {Key, DBNr, ClientID, UserID, ProjectID, FileID}, Me.fcDeleteDocumentOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcDeleteDocumentOperationCompleted(ByVal arg As Object)
            ' Without a subscriber, the Boolean outcome of the asynchronous delete is lost, though
            ' the server-side deletion has still run.
            If (Not (Me.fcDeleteDocumentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error is forwarded, so a handler can tell a failed call apart from a server
                ' answer of False.
                RaiseEvent fcDeleteDocumentCompleted(Me, New fcDeleteDocumentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcHasReadPermissionForDocument", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcHasReadPermissionForDocument(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer) As Boolean
            ' The parameter names differ in style, but the wire shape matches fcDeleteDocument: a
            ' string key followed by five Integers, in the same order.
            Dim results() As Object = Me.Invoke("fcHasReadPermissionForDocument", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID})
            ' If the slot is Nothing, CType yields False, which callers cannot tell apart from a
            ' denied read.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcHasReadPermissionForDocumentAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer)
            ' Delegates to the seven-argument overload with Nothing as the user state, like the
            ' other short Async forms.
            Me.fcHasReadPermissionForDocumentAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, Nothing)
        End Sub
        
    End Class
    
End Namespace
