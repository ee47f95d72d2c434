' Client-side SOAP proxy methods that call remote operations for documents, document versions,
' files and upload limits over HTTP. Each remote operation has a blocking function, which passes
' its arguments by position to the inherited Invoke and unboxes the first result, and two Async
' overloads, which pass the same argument array to InvokeAsync. On the Async path, a completion
' delegate is created once and kept in a per-operation field. When the call finishes, that
' delegate turns the base class's InvokeCompletedEventArgs into an operation-specific event,
' raised only when a handler is attached. Every operation sends sP_Key first, and most also send
' nP_DBNr, nP_ManID and nP_UserID next, in that order.
Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ObvidorWebService
    
    Partial Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The first argument becomes the SOAPAction header. Literal use with Wrapped style makes
        ''' the request body one element named after the operation, in RequestNamespace, with one
        ''' child element per parameter in declaration order. The response is read from a matching
        ''' wrapper in ResponseNamespace. These strings decide the message shape, so they must stay
        ''' in step with the service description.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcGetDokEndung", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetDokEndung(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal nP_VerNr As Integer) As String
            ' Invoke finds this method by the name string and maps the array onto its parameters
            ' by position, so the seven values must appear in exactly the signature's order. A
            ' SOAP fault comes out of Invoke as a SoapException rather than as a return value.
            Dim results() As Object = Me.Invoke("fcGetDokEndung", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, nP_VerNr})
            ' The return value is element 0 of results. A Nothing there stays Nothing after the
            ' String conversion and does not become an empty string.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with userState set to Nothing, so the completion event for this call reports
        ''' Nothing as its UserState.
        ''' </summary>
        Public Overloads Sub fcGetDokEndungAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal nP_VerNr As Integer)
            Me.fcGetDokEndungAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, nP_VerNr, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call without blocking. userState travels unchanged to the completion event's
        ''' UserState and is the value CancelAsync takes to cancel this particular call.
        ''' </summary>
        Public Overloads Sub fcGetDokEndungAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal nP_VerNr As Integer, ByVal userState As Object)
            ' The callback delegate is built on first use and cached in the field, so later calls
            ' reuse the same delegate instead of allocating a new one.
            If (Me.fcGetDokEndungOperationCompleted Is Nothing) Then
                Me.fcGetDokEndungOperationCompleted = AddressOf Me.OnfcGetDokEndungOperationCompleted
            End If
            ' InvokeAsync returns at once while the request runs in the background. The cached
            ' callback is posted through the synchronization context that was current when this
            ' method was called, so a handler started from a UI thread runs back on that thread.
            Me.InvokeAsync("fcGetDokEndung", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, nP_VerNr}, Me.fcGetDokEndungOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion bridge: takes the base class's InvokeCompletedEventArgs as Object and
        ''' re-raises it as the typed fcGetDokEndungCompleted event. With no handler attached, the
        ''' result and any error are dropped without notice.
        ''' </summary>
        Private Sub OnfcGetDokEndungOperationCompleted(ByVal arg As Object)
            ' fcGetDokEndungCompletedEvent is the hidden backing field Visual Basic creates for
            ' the event. Testing it for Nothing is how the code checks whether anyone is
            ' subscribed.
            If (Not (Me.fcGetDokEndungCompletedEvent) Is Nothing) Then
                ' The cast relies on InvokeAsync passing InvokeCompletedEventArgs as the callback
                ' argument. Calling this method with any other object would throw
                ' InvalidCastException.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState pass through unchanged. An error from
                ' the remote call is not thrown here; it reaches the handler in Error.
                RaiseEvent fcGetDokEndungCompleted(Me, New fcGetDokEndungCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same wiring as fcGetDokEndung, but with an extra Boolean, bP_Max, as the eighth
        ''' parameter after nP_VerNr, and a Date return value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcGetDokDatum", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetDokDatum(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal nP_VerNr As Integer, ByVal bP_Max As Boolean) As Date
            ' Eight values in signature order. bP_Max must stay last so it lines up with the
            ' eighth parameter the attribute-driven serializer expects.
            Dim results() As Object = Me.Invoke("fcGetDokDatum", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, nP_VerNr, bP_Max})
            ' If element 0 were Nothing, CType would return the default Date (midnight on 1
            ' January of year 1) instead of throwing. A caller then cannot tell such a result
            ' apart from that actual date.
            Return CType(results(0),Date)
        End Function
        
        ''' <summary>
        ''' Forwards with userState set to Nothing. bP_Max passes through unchanged, so both
        ''' overloads send identical requests.
        ''' </summary>
        Public Overloads Sub fcGetDokDatumAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal nP_VerNr As Integer, ByVal bP_Max As Boolean)
            Me.fcGetDokDatumAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, nP_VerNr, bP_Max, Nothing)
        End Sub
        
        ''' <summary>
        ''' The full Async form. The eight call values plus userState mirror the blocking
        ''' fcGetDokDatum, and the call returns before the server answers.
        ''' </summary>
        Public Overloads Sub fcGetDokDatumAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal nP_VerNr As Integer, ByVal bP_Max As Boolean, ByVal userState As Object)
            ' Lazy creation of the shared completion delegate, as for the other operations, so one
            ' delegate instance serves every fcGetDokDatum call on this proxy.
            If (Me.fcGetDokDatumOperationCompleted Is Nothing) Then
                Me.fcGetDokDatumOperationCompleted = AddressOf Me.OnfcGetDokDatumOperationCompleted
            End If
            ' The argument array must match the blocking version value for value, because
            ' InvokeAsync maps it onto the fcGetDokDatum parameters in the same positional way.
            Me.InvokeAsync("fcGetDokDatum", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, nP_VerNr, bP_Max}, Me.fcGetDokDatumOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises fcGetDokDatumCompleted only when subscribed. The typed event args receive the raw
        ''' Results array, whose element 0 holds the Date.
        ''' </summary>
        Private Sub OnfcGetDokDatumOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetDokDatumCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' No conversion to Date happens here. Only the object array and status fields are
                ' handed on.
                RaiseEvent fcGetDokDatumCompleted(Me, New fcGetDokDatumCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Identical parameter list to fcGetDokEndung, but the value returned is an Integer rather
        ''' than a String.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcGetDokAutor", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetDokAutor(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal nP_VerNr As Integer) As Integer
            ' Seven values, in the same order as fcGetDokEndung and fcGetDokDatum minus bP_Max.
            Dim results() As Object = Me.Invoke("fcGetDokAutor", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, nP_VerNr})
            ' CType to Integer turns a Nothing element into 0, so a 0 result and an absent value
            ' look the same to the caller.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards with userState set to Nothing. Use the other overload to tell concurrent
        ''' fcGetDokAutor calls apart in the event.
        ''' </summary>
        Public Overloads Sub fcGetDokAutorAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal nP_VerNr As Integer)
            Me.fcGetDokAutorAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, nP_VerNr, Nothing)
        End Sub
        
        Public Overloads Sub fcGetDokAutorAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal nP_VerNr As Integer, ByVal userState As Object)
            ' The delegate field is tested before assignment so the AddressOf binding happens only
            ' once per proxy instance.
            If (Me.fcGetDokAutorOperationCompleted Is Nothing) Then
                Me.fcGetDokAutorOperationCompleted = AddressOf Me.OnfcGetDokAutorOperationCompleted
            End If
            ' Starts the background request. The result arrives later through
            ' OnfcGetDokAutorOperationCompleted and not as a return value.
            Me.InvokeAsync("fcGetDokAutor", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, nP_VerNr}, Me.fcGetDokAutorOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Re-raises completion as fcGetDokAutorCompleted. Any error the server reported is carried
        ''' in Error rather than thrown.
        ''' </summary>
        Private Sub OnfcGetDokAutorOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetDokAutorCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetDokAutorCompleted(Me, New fcGetDokAutorCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike most operations here, this one sends only the key and a file path, without
        ''' nP_DBNr, nP_ManID or nP_UserID, and returns a Long.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcGetDokSize", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetDokSize(ByVal sP_Key As String, ByVal sP_FilePath As String) As Long
            ' Two values in signature order: sP_Key, then sP_FilePath.
            Dim results() As Object = Me.Invoke("fcGetDokSize", New Object() {sP_Key, sP_FilePath})
            ' The Long return holds values beyond the Integer range. For example, 5000000000 fits,
            ' whereas an Integer tops out at 2147483647. A Nothing element would give 0.
            Return CType(results(0),Long)
        End Function
        
        ''' <summary>
        ''' Forwards with userState set to Nothing.
        ''' </summary>
        Public Overloads Sub fcGetDokSizeAsync(ByVal sP_Key As String, ByVal sP_FilePath As String)
            Me.fcGetDokSizeAsync(sP_Key, sP_FilePath, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async form of fcGetDokSize. The two string arguments are sent in the same order as the
        ''' blocking call.
        ''' </summary>
        Public Overloads Sub fcGetDokSizeAsync(ByVal sP_Key As String, ByVal sP_FilePath As String, ByVal userState As Object)
            ' Creates the cached completion delegate on first use only.
            If (Me.fcGetDokSizeOperationCompleted Is Nothing) Then
                Me.fcGetDokSizeOperationCompleted = AddressOf Me.OnfcGetDokSizeOperationCompleted
            End If
            ' The array holds just the key and path. Adding a value here without a matching
            ' parameter on fcGetDokSize would break the positional mapping.
            Me.InvokeAsync("fcGetDokSize", New Object() {sP_Key, sP_FilePath}, Me.fcGetDokSizeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Hands Results, Error, Cancelled and UserState to fcGetDokSizeCompleted when a handler is
        ''' attached; otherwise nothing happens.
        ''' </summary>
        Private Sub OnfcGetDokSizeOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetDokSizeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetDokSizeCompleted(Me, New fcGetDokSizeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only the key and the nP_DBNr, nP_ManID and nP_UserID triple, with no document or
        ''' version identifiers, and returns a String.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcGetFolderPath", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetFolderPath(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer) As String
            ' Four values in signature order.
            Dim results() As Object = Me.Invoke("fcGetFolderPath", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID})
            ' A Nothing in element 0 stays Nothing after the String conversion.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with userState set to Nothing.
        ''' </summary>
        Public Overloads Sub fcGetFolderPathAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer)
            Me.fcGetFolderPathAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async form of fcGetFolderPath. userState is returned untouched in the completion event.
        ''' </summary>
        Public Overloads Sub fcGetFolderPathAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal userState As Object)
            ' Delegate cached on first use, shared by every later fcGetFolderPathAsync call.
            If (Me.fcGetFolderPathOperationCompleted Is Nothing) Then
                Me.fcGetFolderPathOperationCompleted = AddressOf Me.OnfcGetFolderPathOperationCompleted
            End If
            ' Background request. The string result comes back only through the completion event.
            Me.InvokeAsync("fcGetFolderPath", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID}, Me.fcGetFolderPathOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Re-raises completion as fcGetFolderPathCompleted, passing the raw Results array along.
        ''' </summary>
        Private Sub OnfcGetFolderPathOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetFolderPathCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetFolderPathCompleted(Me, New fcGetFolderPathCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends three strings (key, path and sP_Extention) and returns a String. No database, user
        ''' or document identifiers are involved.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcGetNewDokName", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetNewDokName(ByVal sP_Key As String, ByVal sP_Path As String, ByVal sP_Extention As String) As String
            ' With Wrapped literal style the parameter names become the child element names of the
            ' request, so renaming sP_Extention, or any other parameter, changes the XML the
            ' service receives.
            Dim results() As Object = Me.Invoke("fcGetNewDokName", New Object() {sP_Key, sP_Path, sP_Extention})
            ' Element 0 is returned as a String. Nothing stays Nothing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with userState set to Nothing.
        ''' </summary>
        Public Overloads Sub fcGetNewDokNameAsync(ByVal sP_Key As String, ByVal sP_Path As String, ByVal sP_Extention As String)
            Me.fcGetNewDokNameAsync(sP_Key, sP_Path, sP_Extention, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async form of fcGetNewDokName. The three strings go out in the same order as the
        ''' blocking call.
        ''' </summary>
        Public Overloads Sub fcGetNewDokNameAsync(ByVal sP_Key As String, ByVal sP_Path As String, ByVal sP_Extention As String, ByVal userState As Object)
            ' One-time creation of the completion delegate for this operation.
            If (Me.fcGetNewDokNameOperationCompleted Is Nothing) Then
                Me.fcGetNewDokNameOperationCompleted = AddressOf Me.OnfcGetNewDokNameOperationCompleted
            End If
            ' Starts the request. The returned string is available only through
            ' fcGetNewDokNameCompleted.
            Me.InvokeAsync("fcGetNewDokName", New Object() {sP_Key, sP_Path, sP_Extention}, Me.fcGetNewDokNameOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises fcGetNewDokNameCompleted only when someone is subscribed; the Results array
        ''' passes through unchanged.
        ''' </summary>
        Private Sub OnfcGetNewDokNameOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetNewDokNameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetNewDokNameCompleted(Me, New fcGetNewDokNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the identifier triple plus sP_Path after them and returns a Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcDeleteFile", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcDeleteFile(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal sP_Path As String) As Boolean
            ' Five values. sP_Path is last, after nP_UserID, matching the signature.
            Dim results() As Object = Me.Invoke("fcDeleteFile", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, sP_Path})
            ' CType to Boolean turns a Nothing element into False, so a missing value reads the
            ' same as a False answer.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Forwards with userState set to Nothing.
        ''' </summary>
        Public Overloads Sub fcDeleteFileAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal sP_Path As String)
            Me.fcDeleteFileAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, sP_Path, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async form of fcDeleteFile. The Boolean outcome is delivered later through the
        ''' completion event.
        ''' </summary>
        Public Overloads Sub fcDeleteFileAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal sP_Path As String, ByVal userState As Object)
            ' Creates the delegate once and reuses it afterwards.
            If (Me.fcDeleteFileOperationCompleted Is Nothing) Then
                Me.fcDeleteFileOperationCompleted = AddressOf Me.OnfcDeleteFileOperationCompleted
            End If
            ' Same five-value array as the blocking call. The order must stay identical because
            ' mapping is by position.
            Me.InvokeAsync("fcDeleteFile", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, sP_Path}, Me.fcDeleteFileOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Re-raises completion as fcDeleteFileCompleted. If no handler is attached, the outcome is
        ''' not seen by anyone.
        ''' </summary>
        Private Sub OnfcDeleteFileOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcDeleteFileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcDeleteFileCompleted(Me, New fcDeleteFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The largest request so far, 13 values. It carries both a String sP_DokGroesse and a
        ''' Decimal nP_DokGroesse, sent side by side as separate elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcInsertDokVer", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcInsertDokVer(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal nP_VerNr As Integer, ByVal sP_DokName As String, ByVal sP_DokNameIntern As String, ByVal sP_DokGroesse As String, ByVal nP_DokGroesse As Decimal, ByVal sP_DokEndung As String, ByVal sP_Sprache As String) As Integer
            ' Thirteen values in signature order. The string and decimal size arguments sit at
            ' positions 10 and 11 and must not be swapped, since they differ in type.
            Dim results() As Object = Me.Invoke("fcInsertDokVer", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, nP_VerNr, sP_DokName, sP_DokNameIntern, sP_DokGroesse, nP_DokGroesse, sP_DokEndung, sP_Sprache})
            ' Integer result from element 0. Nothing would become 0.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards all thirteen values with userState set to Nothing.
        ''' </summary>
        Public Overloads Sub fcInsertDokVerAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal nP_VerNr As Integer, ByVal sP_DokName As String, ByVal sP_DokNameIntern As String, ByVal sP_DokGroesse As String, ByVal nP_DokGroesse As Decimal, ByVal sP_DokEndung As String, ByVal sP_Sprache As String)
            Me.fcInsertDokVerAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, nP_VerNr, sP_DokName, sP_DokNameIntern, sP_DokGroesse, nP_DokGroesse, sP_DokEndung, sP_Sprache, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async form of fcInsertDokVer. userState is the fourteenth argument and is not sent to
        ''' the server.
        ''' </summary>
        Public Overloads Sub fcInsertDokVerAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal nP_VerNr As Integer, ByVal sP_DokName As String, ByVal sP_DokNameIntern As String, ByVal sP_DokGroesse As String, ByVal nP_DokGroesse As Decimal, ByVal sP_DokEndung As String, ByVal sP_Sprache As String, ByVal userState As Object)
            ' Delegate created on first use and cached.
            If (Me.fcInsertDokVerOperationCompleted Is Nothing) Then
                Me.fcInsertDokVerOperationCompleted = AddressOf Me.OnfcInsertDokVerOperationCompleted
            End If
            ' The array must match the blocking fcInsertDokVer value for value. userState travels
            ' separately as InvokeAsync's last argument.
            Me.InvokeAsync("fcInsertDokVer", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, nP_VerNr, sP_DokName, sP_DokNameIntern, sP_DokGroesse, nP_DokGroesse, sP_DokEndung, sP_Sprache}, Me.fcInsertDokVerOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises fcInsertDokVerCompleted with the raw Results array when subscribed.
        ''' </summary>
        Private Sub OnfcInsertDokVerOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcInsertDokVerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcInsertDokVerCompleted(Me, New fcInsertDokVerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same as fcInsertDokVer but with 14 parameters: sP_Path is inserted between sP_DokEndung
        ''' and sP_Sprache.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcUpdateDokVer", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcUpdateDokVer(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal nP_VerNr As Integer, ByVal sP_DokName As String, ByVal sP_DokNameIntern As String, ByVal sP_DokGroesse As String, ByVal nP_DokGroesse As Decimal, ByVal sP_DokEndung As String, ByVal sP_Path As String, ByVal sP_Sprache As String) As Integer
            ' sP_Path and sP_Sprache are both strings. Putting them in the wrong slots would
            ' compile and run, but would silently send each value as the other's element.
            Dim results() As Object = Me.Invoke("fcUpdateDokVer", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, nP_VerNr, sP_DokName, sP_DokNameIntern, sP_DokGroesse, nP_DokGroesse, sP_DokEndung, sP_Path, sP_Sprache})
            ' Integer result from element 0. Nothing would become 0.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards all fourteen values with userState set to Nothing.
        ''' </summary>
        Public Overloads Sub fcUpdateDokVerAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal nP_VerNr As Integer, ByVal sP_DokName As String, ByVal sP_DokNameIntern As String, ByVal sP_DokGroesse As String, ByVal nP_DokGroesse As Decimal, ByVal sP_DokEndung As String, ByVal sP_Path As String, ByVal sP_Sprache As String)
            Me.fcUpdateDokVerAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, nP_VerNr, sP_DokName, sP_DokNameIntern, sP_DokGroesse, nP_DokGroesse, sP_DokEndung, sP_Path, sP_Sprache, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async form of fcUpdateDokVer. userState is the fifteenth argument and stays on the
        ''' client.
        ''' </summary>
        Public Overloads Sub fcUpdateDokVerAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal nP_VerNr As Integer, ByVal sP_DokName As String, ByVal sP_DokNameIntern As String, ByVal sP_DokGroesse As String, ByVal nP_DokGroesse As Decimal, ByVal sP_DokEndung As String, ByVal sP_Path As String, ByVal sP_Sprache As String, ByVal userState As Object)
            ' One-time creation of the completion delegate.
            If (Me.fcUpdateDokVerOperationCompleted Is Nothing) Then
                Me.fcUpdateDokVerOperationCompleted = AddressOf Me.OnfcUpdateDokVerOperationCompleted
            End If
            ' Fourteen-value array, in the same order as the blocking call, including sP_Path
            ' before sP_Sprache.
            Me.InvokeAsync("fcUpdateDokVer", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, nP_VerNr, sP_DokName, sP_DokNameIntern, sP_DokGroesse, nP_DokGroesse, sP_DokEndung, sP_Path, sP_Sprache}, Me.fcUpdateDokVerOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Re-raises completion as fcUpdateDokVerCompleted with the raw results.
        ''' </summary>
        Private Sub OnfcUpdateDokVerOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcUpdateDokVerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcUpdateDokVerCompleted(Me, New fcUpdateDokVerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' A Sub: the service returns no value, so the blocking call only waits for the response or
        ''' throws on a fault.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcDokLog", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub fcDokLog(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal nP_VerNr As Integer, ByVal sP_Log As String)
            ' Invoke's results array is discarded here because there is no return value to unbox.
            Me.Invoke("fcDokLog", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, nP_VerNr, sP_Log})
        End Sub
        
        ''' <summary>
        ''' Forwards with userState set to Nothing.
        ''' </summary>
        Public Overloads Sub fcDokLogAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal nP_VerNr As Integer, ByVal sP_Log As String)
            Me.fcDokLogAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, nP_VerNr, sP_Log, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async form of fcDokLog. Completion carries no result, only the outcome and userState.
        ''' </summary>
        Public Overloads Sub fcDokLogAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal nP_VerNr As Integer, ByVal sP_Log As String, ByVal userState As Object)
            ' Delegate created once and reused.
            If (Me.fcDokLogOperationCompleted Is Nothing) Then
                Me.fcDokLogOperationCompleted = AddressOf Me.OnfcDokLogOperationCompleted
            End If
            ' Eight values, with sP_Log last after nP_VerNr.
            Me.InvokeAsync("fcDokLog", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, nP_VerNr, sP_Log}, Me.fcDokLogOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Unlike the other completion bridges, this one has no Results to forward.
        ''' </summary>
        Private Sub OnfcDokLogOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcDokLogCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Uses the plain AsyncCompletedEventArgs, so handlers see only Error, Cancelled
                ' and UserState; invokeArgs.Results is not passed on.
                RaiseEvent fcDokLogCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only the key and identifier triple and returns a Decimal.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcGetDokLiz", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetDokLiz(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer) As Decimal
            ' Four values in signature order.
            Dim results() As Object = Me.Invoke("fcGetDokLiz", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID})
            ' Unboxed as Decimal. A Nothing element would become 0D.
            Return CType(results(0),Decimal)
        End Function
        
        ''' <summary>
        ''' Forwards with userState set to Nothing.
        ''' </summary>
        Public Overloads Sub fcGetDokLizAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer)
            Me.fcGetDokLizAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async form of fcGetDokLiz. The Decimal result arrives only through the completion event.
        ''' </summary>
        Public Overloads Sub fcGetDokLizAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal userState As Object)
            ' Delegate created on first use and kept for later calls.
            If (Me.fcGetDokLizOperationCompleted Is Nothing) Then
                Me.fcGetDokLizOperationCompleted = AddressOf Me.OnfcGetDokLizOperationCompleted
            End If
            ' Starts the four-value request in the background.
            Me.InvokeAsync("fcGetDokLiz", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID}, Me.fcGetDokLizOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises fcGetDokLizCompleted with the raw results when subscribed.
        ''' </summary>
        Private Sub OnfcGetDokLizOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetDokLizCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetDokLizCompleted(Me, New fcGetDokLizCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same four inputs as fcGetDokLiz, with a Decimal result.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcGetMaxUpload", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetMaxUpload(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer) As Decimal
            ' Four values in signature order.
            Dim results() As Object = Me.Invoke("fcGetMaxUpload", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID})
            ' Decimal unboxing. A Nothing element would become 0D.
            Return CType(results(0),Decimal)
        End Function
        
        ''' <summary>
        ''' Forwards with userState set to Nothing.
        ''' </summary>
        Public Overloads Sub fcGetMaxUploadAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer)
            Me.fcGetMaxUploadAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async form of fcGetMaxUpload, with userState echoed back in the event.
        ''' </summary>
        Public Overloads Sub fcGetMaxUploadAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal userState As Object)
            ' Completion delegate cached after its first creation.
            If (Me.fcGetMaxUploadOperationCompleted Is Nothing) Then
                Me.fcGetMaxUploadOperationCompleted = AddressOf Me.OnfcGetMaxUploadOperationCompleted
            End If
            ' Background request with the same four values as the blocking call.
            Me.InvokeAsync("fcGetMaxUpload", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID}, Me.fcGetMaxUploadOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Re-raises completion as fcGetMaxUploadCompleted when a handler is attached.
        ''' </summary>
        Private Sub OnfcGetMaxUploadOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetMaxUploadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetMaxUploadCompleted(Me, New fcGetMaxUploadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same four inputs as fcGetMaxUpload but returns an Integer instead of a Decimal.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcGetMinUploadZeit", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetMinUploadZeit(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer) As Integer
            ' Four values in signature order.
            Dim results() As Object = Me.Invoke("fcGetMinUploadZeit", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID})
            ' Integer unboxing. Nothing would become 0, which looks the same as a real zero.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards with userState set to Nothing.
        ''' </summary>
        Public Overloads Sub fcGetMinUploadZeitAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer)
            Me.fcGetMinUploadZeitAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async form of fcGetMinUploadZeit, following the same caching and dispatch pattern as
        ''' every other operation.
        ''' </summary>
        Public Overloads Sub fcGetMinUploadZeitAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal userState As Object)
            ' Creates and caches the completion delegate on first use.
            If (Me.fcGetMinUploadZeitOperationCompleted Is Nothing) Then
                Me.fcGetMinUploadZeitOperationCompleted = AddressOf Me.OnfcGetMinUploadZeitOperationCompleted
            End If
            ' Starts the four-value request. The Integer result arrives later through
            ' OnfcGetMinUploadZeitOperationCompleted.
            Me.InvokeAsync("fcGetMinUploadZeit", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID}, Me.fcGetMinUploadZeitOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
