' Calls remote SOAP operations over HTTP, and each operation comes in a blocking form and an
' event-based asynchronous form. A blocking method packs its arguments into an object array,
' passes it to the inherited Invoke and, when the operation has a result, casts the first returned
' element. An Async starter creates a callback delegate on first use and stores it in a field. It
' then starts InvokeAsync with the same array and an optional userState. When the call ends, the
' matching private On...OperationCompleted handler turns the InvokeCompletedEventArgs into a
' Completed event. Each starter, handler, delegate field and event is tied to the others by the
' operation name string and the argument order, so they must be changed together.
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
        
        ''' <summary>
        ''' Completion callback for the fcGetMinUploadZeit asynchronous call. The base class runs it
        ''' when the request finishes, and it forwards the outcome, including the returned data, to
        ''' subscribers of fcGetMinUploadZeitCompleted.
        ''' </summary>
        Private Sub OnfcGetMinUploadZeitOperationCompleted(ByVal arg As Object)
            ' The hidden event backing field is Nothing while no handler is attached. In that case
            ' the outcome is dropped without being raised anywhere, and that includes an Error.
            If (Not (Me.fcGetMinUploadZeitCompletedEvent) Is Nothing) Then
                ' InvokeAsync hands its callback an InvokeCompletedEventArgs typed as Object. This
                ' cast recovers Results, Error, Cancelled and UserState from it.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are copied alongside Results, so a handler has to look at
                ' them before it relies on the returned value.
                RaiseEvent fcGetMinUploadZeitCompleted(Me, New fcGetMinUploadZeitCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The SOAP action and the request and response namespaces must match what the service
        ''' publishes. Literal use with Wrapped style sends the arguments as child elements of one
        ''' element named after the operation, serialized according to the declared parameter types.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcInsertDok", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcInsertDok(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_TreeID As Integer, ByVal sP_VerName As String, ByVal sP_VerNameIntern As String, ByVal sP_VerGroesse As String, ByVal nP_VerGroesseIntern As Decimal, ByVal sP_VerEndung As String, ByVal sP_Berecht As String, ByVal sP_Benach As String, ByVal sP_Beschreib As String, ByVal sP_Text1 As String, ByVal sP_Text2 As String, ByVal sP_Text3 As String, ByVal sP_Text4 As String) As Integer
            ' Invoke looks up this method's metadata by the name string and serializes the array
            ' by position against this parameter list. The string must therefore equal the method
            ' name, and the array must keep the same count and order. Transport errors and SOAP
            ' faults surface here as exceptions in the caller.
            Dim results() As Object = Me.Invoke("fcInsertDok", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_TreeID, sP_VerName, sP_VerNameIntern, sP_VerGroesse, nP_VerGroesseIntern, sP_VerEndung, sP_Berecht, sP_Benach, sP_Beschreib, sP_Text1, sP_Text2, sP_Text3, sP_Text4})
            ' Element 0 of the array returned by Invoke holds the operation's return value,
            ' deserialized as the declared Integer, so this CType only unboxes it.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Convenience overload that sends the same request as the next overload with userState set
        ''' to Nothing. The completion event for this call then carries Nothing as its UserState.
        ''' </summary>
        Public Overloads Sub fcInsertDokAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_TreeID As Integer, ByVal sP_VerName As String, ByVal sP_VerNameIntern As String, ByVal sP_VerGroesse As String, ByVal nP_VerGroesseIntern As Decimal, ByVal sP_VerEndung As String, ByVal sP_Berecht As String, ByVal sP_Benach As String, ByVal sP_Beschreib As String, ByVal sP_Text1 As String, ByVal sP_Text2 As String, ByVal sP_Text3 As String, ByVal sP_Text4 As String)
            ' Forwards every argument unchanged and appends Nothing as the caller token.
            Me.fcInsertDokAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_TreeID, sP_VerName, sP_VerNameIntern, sP_VerGroesse, nP_VerGroesseIntern, sP_VerEndung, sP_Berecht, sP_Benach, sP_Beschreib, sP_Text1, sP_Text2, sP_Text3, sP_Text4, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call and returns immediately, and the outcome arrives only through
        ''' fcInsertDokCompleted. userState comes back unchanged in the event args, and it is also
        ''' the value CancelAsync takes to pick out this call.
        ''' </summary>
        Public Overloads Sub fcInsertDokAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_TreeID As Integer, ByVal sP_VerName As String, ByVal sP_VerNameIntern As String, ByVal sP_VerGroesse As String, ByVal nP_VerGroesseIntern As Decimal, ByVal sP_VerEndung As String, ByVal sP_Berecht As String, ByVal sP_Benach As String, ByVal sP_Beschreib As String, ByVal sP_Text1 As String, ByVal sP_Text2 As String, ByVal sP_Text3 As String, ByVal sP_Text4 As String, ByVal userState As Object)
            ' The callback delegate is created on the first asynchronous call and cached in a
            ' field, so later calls reuse it. If two threads reach this check together, both
            ' assign a delegate to the same handler, so either assignment works.
            If (Me.fcInsertDokOperationCompleted Is Nothing) Then
                Me.fcInsertDokOperationCompleted = AddressOf Me.OnfcInsertDokOperationCompleted
            End If
            ' Uses the same operation name and argument order as the blocking fcInsertDok. The
            ' base class performs the request in the background and runs the cached callback when
            ' it ends, whether the call succeeded, failed or was cancelled.
            Me.InvokeAsync("fcInsertDok", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_TreeID, sP_VerName, sP_VerNameIntern, sP_VerGroesse, nP_VerGroesseIntern, sP_VerEndung, sP_Berecht, sP_Benach, sP_Beschreib, sP_Text1, sP_Text2, sP_Text3, sP_Text4}, Me.fcInsertDokOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Bridges the base-class callback to the public fcInsertDokCompleted event, which is the
        ''' only place the asynchronous Integer result becomes visible.
        ''' </summary>
        Private Sub OnfcInsertDokOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcInsertDokCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results holds the Integer the server returned only when Error is Nothing and
                ' Cancelled is False. Otherwise the handler should treat the call as failed.
                RaiseEvent fcInsertDokCompleted(Me, New fcInsertDokCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The SOAP action literal is split over two lines with an ampersand and a line
        ''' continuation. Together the two pieces must equal the service's action exactly, so an
        ''' extra character at the join would change the action that is sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcBenachrichtigeBenutzerNewFileMitGleicherFi"& _ 
            "rmaHinweis", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub fcBenachrichtigeBenutzerNewFileMitGleicherFirmaHinweis(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileCount As Integer, ByVal sP_FileIDs As String, ByVal sP_FileNamen As String, ByVal nP_EmailAnUserID As Integer, ByVal sP_AnhangFuerDB As String, ByVal sP_Sprache As String, ByVal sP_UserIDs As String)
            ' The operation returns nothing, so the array from Invoke is discarded. The call still
            ' blocks until the response arrives and still throws on a fault.
            Me.Invoke("fcBenachrichtigeBenutzerNewFileMitGleicherFirmaHinweis", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_FileCount, sP_FileIDs, sP_FileNamen, nP_EmailAnUserID, sP_AnhangFuerDB, sP_Sprache, sP_UserIDs})
        End Sub
        
        ''' <summary>
        ''' This overload differs from fcBenachrichtigeBenutzerNewFileAsync only by the trailing
        ''' sP_UserIDs argument. It fills userState with Nothing, like the other short overloads.
        ''' </summary>
        Public Overloads Sub fcBenachrichtigeBenutzerNewFileMitGleicherFirmaHinweisAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileCount As Integer, ByVal sP_FileIDs As String, ByVal sP_FileNamen As String, ByVal nP_EmailAnUserID As Integer, ByVal sP_AnhangFuerDB As String, ByVal sP_Sprache As String, ByVal sP_UserIDs As String)
            Me.fcBenachrichtigeBenutzerNewFileMitGleicherFirmaHinweisAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_FileCount, sP_FileIDs, sP_FileNamen, nP_EmailAnUserID, sP_AnhangFuerDB, sP_Sprache, sP_UserIDs, Nothing)
        End Sub
        
        ''' <summary>
        ''' The parameter order here must match the blocking method, because both send the same
        ''' positional array for the same operation name.
        ''' </summary>
        Public Overloads Sub fcBenachrichtigeBenutzerNewFileMitGleicherFirmaHinweisAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileCount As Integer, ByVal sP_FileIDs As String, ByVal sP_FileNamen As String, ByVal nP_EmailAnUserID As Integer, ByVal sP_AnhangFuerDB As String, ByVal sP_Sprache As String, ByVal sP_UserIDs As String, ByVal userState As Object)
            ' Same lazy setup as the other starters: the handler delegate is stored once and
            ' reused for every later asynchronous call of this operation.
            If (Me.fcBenachrichtigeBenutzerNewFileMitGleicherFirmaHinweisOperationCompleted Is Nothing) Then
                Me.fcBenachrichtigeBenutzerNewFileMitGleicherFirmaHinweisOperationCompleted = AddressOf Me.OnfcBenachrichtigeBenutzerNewFileMitGleicherFirmaHinweisOperationCompleted
            End If
            ' Twelve arguments are sent, in the same positions as in the blocking call. A mismatch
            ' between this array and the one in the blocking method would send different values
            ' for the same parameter.
            Me.InvokeAsync("fcBenachrichtigeBenutzerNewFileMitGleicherFirmaHinweis", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_FileCount, sP_FileIDs, sP_FileNamen, nP_EmailAnUserID, sP_AnhangFuerDB, sP_Sprache, sP_UserIDs}, Me.fcBenachrichtigeBenutzerNewFileMitGleicherFirmaHinweisOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handler for an operation without a return value, so it does not forward
        ''' invokeArgs.Results.
        ''' </summary>
        Private Sub OnfcBenachrichtigeBenutzerNewFileMitGleicherFirmaHinweisOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcBenachrichtigeBenutzerNewFileMitGleicherFirmaHinweisCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A plain AsyncCompletedEventArgs is enough here. Subscribers learn only whether
                ' the call succeeded, failed through Error or was cancelled, plus their own
                ' UserState.
                RaiseEvent fcBenachrichtigeBenutzerNewFileMitGleicherFirmaHinweisCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same binding settings as the other operations. Only the action string and the method
        ''' name differ.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcBenachrichtigeBenutzerNewFile", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub fcBenachrichtigeBenutzerNewFile(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileCount As Integer, ByVal sP_FileIDs As String, ByVal sP_FileNamen As String, ByVal nP_EmailAnUserID As Integer, ByVal sP_AnhangFuerDB As String, ByVal sP_Sprache As String)
            ' Eleven arguments, one fewer than the ...Hinweis operation, because sP_UserIDs is
            ' absent. The array must still follow this method's own parameter list.
            Me.Invoke("fcBenachrichtigeBenutzerNewFile", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_FileCount, sP_FileIDs, sP_FileNamen, nP_EmailAnUserID, sP_AnhangFuerDB, sP_Sprache})
        End Sub
        
        ''' <summary>
        ''' Short overload that leaves userState as Nothing, so the event handler cannot tell
        ''' concurrent calls of this operation apart.
        ''' </summary>
        Public Overloads Sub fcBenachrichtigeBenutzerNewFileAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileCount As Integer, ByVal sP_FileIDs As String, ByVal sP_FileNamen As String, ByVal nP_EmailAnUserID As Integer, ByVal sP_AnhangFuerDB As String, ByVal sP_Sprache As String)
            Me.fcBenachrichtigeBenutzerNewFileAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_FileCount, sP_FileIDs, sP_FileNamen, nP_EmailAnUserID, sP_AnhangFuerDB, sP_Sprache, Nothing)
        End Sub
        
        ''' <summary>
        ''' Full starter: it returns at once and reports only through
        ''' fcBenachrichtigeBenutzerNewFileCompleted.
        ''' </summary>
        Public Overloads Sub fcBenachrichtigeBenutzerNewFileAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileCount As Integer, ByVal sP_FileIDs As String, ByVal sP_FileNamen As String, ByVal nP_EmailAnUserID As Integer, ByVal sP_AnhangFuerDB As String, ByVal sP_Sprache As String, ByVal userState As Object)
            ' The delegate is created only on the first asynchronous call and kept for reuse.
            If (Me.fcBenachrichtigeBenutzerNewFileOperationCompleted Is Nothing) Then
                Me.fcBenachrichtigeBenutzerNewFileOperationCompleted = AddressOf Me.OnfcBenachrichtigeBenutzerNewFileOperationCompleted
            End If
            ' The argument array is identical in order to the blocking call above, so both forms
            ' send the same request body.
            Me.InvokeAsync("fcBenachrichtigeBenutzerNewFile", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_FileCount, sP_FileIDs, sP_FileNamen, nP_EmailAnUserID, sP_AnhangFuerDB, sP_Sprache}, Me.fcBenachrichtigeBenutzerNewFileOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for an operation without a return value. It carries only status and
        ''' the caller's token onward.
        ''' </summary>
        Private Sub OnfcBenachrichtigeBenutzerNewFileOperationCompleted(ByVal arg As Object)
            ' With no subscriber attached, the outcome, a failure included, is not reported
            ' anywhere.
            If (Not (Me.fcBenachrichtigeBenutzerNewFileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' No Results are passed because the operation defines no return value.
                RaiseEvent fcBenachrichtigeBenutzerNewFileCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This operation takes the same sP_FileIDs and sP_UserIDs strings as the notify operations
        ''' but no file count or file names. It follows the same binding settings.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcMerkeBenachrichtigung", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub fcMerkeBenachrichtigung(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal sP_FileIDs As String, ByVal sP_UserIDs As String)
            ' No return value, so the array from Invoke is not kept. Exceptions from the transport
            ' or a SOAP fault still reach the caller.
            Me.Invoke("fcMerkeBenachrichtigung", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, sP_FileIDs, sP_UserIDs})
        End Sub
        
        ''' <summary>
        ''' Short overload that passes Nothing as userState.
        ''' </summary>
        Public Overloads Sub fcMerkeBenachrichtigungAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal sP_FileIDs As String, ByVal sP_UserIDs As String)
            Me.fcMerkeBenachrichtigungAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, sP_FileIDs, sP_UserIDs, Nothing)
        End Sub
        
        ''' <summary>
        ''' Full asynchronous starter. Completion is reported through
        ''' fcMerkeBenachrichtigungCompleted.
        ''' </summary>
        Public Overloads Sub fcMerkeBenachrichtigungAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal sP_FileIDs As String, ByVal sP_UserIDs As String, ByVal userState As Object)
            ' The delegate field is filled on first use so every later call of this operation
            ' shares one callback.
            If (Me.fcMerkeBenachrichtigungOperationCompleted Is Nothing) Then
                Me.fcMerkeBenachrichtigungOperationCompleted = AddressOf Me.OnfcMerkeBenachrichtigungOperationCompleted
            End If
            ' The seven arguments are in the same order as in the blocking method.
            Me.InvokeAsync("fcMerkeBenachrichtigung", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, sP_FileIDs, sP_UserIDs}, Me.fcMerkeBenachrichtigungOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the base-class completion into the public event.
        ''' </summary>
        Private Sub OnfcMerkeBenachrichtigungOperationCompleted(ByVal arg As Object)
            ' The event is raised only when at least one handler is subscribed.
            If (Not (Me.fcMerkeBenachrichtigungCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Status-only event args, because the operation returns nothing.
                RaiseEvent fcMerkeBenachrichtigungCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Boolean operation. Every operation in this file begins with sP_Key, nP_DBNr, nP_ManID
        ''' and nP_UserID in that order, and this one adds only nP_ProID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcGetFolderAddBerecht", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetFolderAddBerecht(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer) As Boolean
            ' The five values go into the array in parameter order, matched by position against
            ' this method's signature.
            Dim results() As Object = Me.Invoke("fcGetFolderAddBerecht", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID})
            ' Element 0 is the deserialized Boolean return value, and CType unboxes it.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Short overload with userState set to Nothing.
        ''' </summary>
        Public Overloads Sub fcGetFolderAddBerechtAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer)
            Me.fcGetFolderAddBerechtAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns immediately. The Boolean arrives later in the fcGetFolderAddBerechtCompleted
        ''' event args.
        ''' </summary>
        Public Overloads Sub fcGetFolderAddBerechtAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal userState As Object)
            ' Creates the callback delegate on first use and reuses it afterwards.
            If (Me.fcGetFolderAddBerechtOperationCompleted Is Nothing) Then
                Me.fcGetFolderAddBerechtOperationCompleted = AddressOf Me.OnfcGetFolderAddBerechtOperationCompleted
            End If
            ' Sends the same five arguments as the blocking call, with the cached callback and the
            ' caller's token.
            Me.InvokeAsync("fcGetFolderAddBerecht", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID}, Me.fcGetFolderAddBerechtOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards completion of fcGetFolderAddBerecht to its subscribers.
        ''' </summary>
        Private Sub OnfcGetFolderAddBerechtOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetFolderAddBerechtCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is passed on so the typed event args can give handlers the Boolean once
                ' Error and Cancelled have been checked.
                RaiseEvent fcGetFolderAddBerechtCompleted(Me, New fcGetFolderAddBerechtCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Has the same parameter list and return type as fcGetFolderAddBerecht. Only the action
        ''' and the operation name differ, so swapping the two names would call the other server
        ''' operation without any compile error.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcGetFolderAddBerechtNeu", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetFolderAddBerechtNeu(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer) As Boolean
            ' The name string must stay fcGetFolderAddBerechtNeu so that Invoke finds this
            ' method's metadata and action.
            Dim results() As Object = Me.Invoke("fcGetFolderAddBerechtNeu", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID})
            ' Element 0 holds the returned Boolean.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Short overload that leaves userState as Nothing.
        ''' </summary>
        Public Overloads Sub fcGetFolderAddBerechtNeuAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer)
            Me.fcGetFolderAddBerechtNeuAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous starter whose result comes back through fcGetFolderAddBerechtNeuCompleted.
        ''' </summary>
        Public Overloads Sub fcGetFolderAddBerechtNeuAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal userState As Object)
            ' The delegate is created once and cached in its own field, separate from the one used
            ' by fcGetFolderAddBerecht.
            If (Me.fcGetFolderAddBerechtNeuOperationCompleted Is Nothing) Then
                Me.fcGetFolderAddBerechtNeuOperationCompleted = AddressOf Me.OnfcGetFolderAddBerechtNeuOperationCompleted
            End If
            ' Arguments are in the same order as the blocking form.
            Me.InvokeAsync("fcGetFolderAddBerechtNeu", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID}, Me.fcGetFolderAddBerechtNeuOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for fcGetFolderAddBerechtNeu.
        ''' </summary>
        Private Sub OnfcGetFolderAddBerechtNeuOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetFolderAddBerechtNeuCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is forwarded for the typed event args, alongside Error, Cancelled and
                ' UserState.
                RaiseEvent fcGetFolderAddBerechtNeuCompleted(Me, New fcGetFolderAddBerechtNeuCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Extends the fcGetFolderAddBerecht parameter list with nP_TreeID as the sixth and last
        ''' argument, and also returns a Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcGetFolderAddBerechtDetail", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetFolderAddBerechtDetail(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_TreeID As Integer) As Boolean
            ' nP_TreeID must stay the last element, matching its place in the signature.
            Dim results() As Object = Me.Invoke("fcGetFolderAddBerechtDetail", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_TreeID})
            ' Element 0 holds the returned Boolean.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Short overload that passes Nothing as userState.
        ''' </summary>
        Public Overloads Sub fcGetFolderAddBerechtDetailAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_TreeID As Integer)
            Me.fcGetFolderAddBerechtDetailAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_TreeID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once. The Boolean is delivered in fcGetFolderAddBerechtDetailCompleted.
        ''' </summary>
        Public Overloads Sub fcGetFolderAddBerechtDetailAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_TreeID As Integer, ByVal userState As Object)
            ' The callback delegate is created lazily and reused.
            If (Me.fcGetFolderAddBerechtDetailOperationCompleted Is Nothing) Then
                Me.fcGetFolderAddBerechtDetailOperationCompleted = AddressOf Me.OnfcGetFolderAddBerechtDetailOperationCompleted
            End If
            ' The six arguments must keep the same order as the blocking call.
            Me.InvokeAsync("fcGetFolderAddBerechtDetail", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_TreeID}, Me.fcGetFolderAddBerechtDetailOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Maps the base-class completion to the public event.
        ''' </summary>
        Private Sub OnfcGetFolderAddBerechtDetailOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetFolderAddBerechtDetailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Typed event args receive Results so the Boolean reaches the handler.
                RaiseEvent fcGetFolderAddBerechtDetailCompleted(Me, New fcGetFolderAddBerechtDetailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike most operations here, sP_UserName and sP_UserPW sit between nP_UserID and
        ''' nP_ProID. Because arguments are matched by position, any array built for this operation
        ''' must keep that order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcAddTreeNode", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcAddTreeNode(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserName As String, ByVal sP_UserPW As String, ByVal nP_ProID As Integer, ByVal nP_TreeId As Integer, ByVal sP_OrdnerText As String, ByVal sP_Berecht As String, ByVal sP_Neu As String) As Integer
            ' Eleven arguments, with the two string credentials fifth and sixth, followed by
            ' nP_ProID, nP_TreeId, sP_OrdnerText, sP_Berecht and sP_Neu.
            Dim results() As Object = Me.Invoke("fcAddTreeNode", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, sP_UserName, sP_UserPW, nP_ProID, nP_TreeId, sP_OrdnerText, sP_Berecht, sP_Neu})
            ' Element 0 is the Integer the server returns.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Short overload with userState set to Nothing.
        ''' </summary>
        Public Overloads Sub fcAddTreeNodeAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserName As String, ByVal sP_UserPW As String, ByVal nP_ProID As Integer, ByVal nP_TreeId As Integer, ByVal sP_OrdnerText As String, ByVal sP_Berecht As String, ByVal sP_Neu As String)
            Me.fcAddTreeNodeAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, sP_UserName, sP_UserPW, nP_ProID, nP_TreeId, sP_OrdnerText, sP_Berecht, sP_Neu, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous starter. The Integer result comes back in fcAddTreeNodeCompleted.
        ''' </summary>
        Public Overloads Sub fcAddTreeNodeAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserName As String, ByVal sP_UserPW As String, ByVal nP_ProID As Integer, ByVal nP_TreeId As Integer, ByVal sP_OrdnerText As String, ByVal sP_Berecht As String, ByVal sP_Neu As String, ByVal userState As Object)
            ' Lazily stores the handler delegate for reuse.
            If (Me.fcAddTreeNodeOperationCompleted Is Nothing) Then
                Me.fcAddTreeNodeOperationCompleted = AddressOf Me.OnfcAddTreeNodeOperationCompleted
            End If
            ' Uses the same positional layout as the blocking fcAddTreeNode, credentials included.
            Me.InvokeAsync("fcAddTreeNode", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, sP_UserName, sP_UserPW, nP_ProID, nP_TreeId, sP_OrdnerText, sP_Berecht, sP_Neu}, Me.fcAddTreeNodeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for fcAddTreeNode.
        ''' </summary>
        Private Sub OnfcAddTreeNodeOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcAddTreeNodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards Results so subscribers can read the returned Integer after checking
                ' Error and Cancelled.
                RaiseEvent fcAddTreeNodeCompleted(Me, New fcAddTreeNodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Its parameter list is identical to fcReSetDokSicherheitsCheck, including the credentials
        ''' before nP_ProID, and it also returns a Boolean. Only the action and the name string tell
        ''' the two apart.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcSetDokSicherheitsCheck", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcSetDokSicherheitsCheck(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserName As String, ByVal sP_UserPW As String, ByVal nP_ProID As Integer) As Boolean
            ' Seven arguments in signature order.
            Dim results() As Object = Me.Invoke("fcSetDokSicherheitsCheck", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, sP_UserName, sP_UserPW, nP_ProID})
            ' Element 0 holds the Boolean result.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Short overload that passes Nothing as userState.
        ''' </summary>
        Public Overloads Sub fcSetDokSicherheitsCheckAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserName As String, ByVal sP_UserPW As String, ByVal nP_ProID As Integer)
            Me.fcSetDokSicherheitsCheckAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, sP_UserName, sP_UserPW, nP_ProID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns immediately and reports through fcSetDokSicherheitsCheckCompleted.
        ''' </summary>
        Public Overloads Sub fcSetDokSicherheitsCheckAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserName As String, ByVal sP_UserPW As String, ByVal nP_ProID As Integer, ByVal userState As Object)
            ' Creates and caches the callback delegate on first use.
            If (Me.fcSetDokSicherheitsCheckOperationCompleted Is Nothing) Then
                Me.fcSetDokSicherheitsCheckOperationCompleted = AddressOf Me.OnfcSetDokSicherheitsCheckOperationCompleted
            End If
            ' The array must match the blocking form in count and order.
            Me.InvokeAsync("fcSetDokSicherheitsCheck", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, sP_UserName, sP_UserPW, nP_ProID}, Me.fcSetDokSicherheitsCheckOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for fcSetDokSicherheitsCheck.
        ''' </summary>
        Private Sub OnfcSetDokSicherheitsCheckOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcSetDokSicherheitsCheckCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results travels with Error and Cancelled in the typed event args.
                RaiseEvent fcSetDokSicherheitsCheckCompleted(Me, New fcSetDokSicherheitsCheckCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shares the exact signature of fcSetDokSicherheitsCheck, so the operation name string is
        ''' the only thing that selects this server operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcReSetDokSicherheitsCheck", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcReSetDokSicherheitsCheck(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserName As String, ByVal sP_UserPW As String, ByVal nP_ProID As Integer) As Boolean
            ' The name string must stay fcReSetDokSicherheitsCheck, or the request would go out
            ' with the other operation's action.
            Dim results() As Object = Me.Invoke("fcReSetDokSicherheitsCheck", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, sP_UserName, sP_UserPW, nP_ProID})
            ' Element 0 holds the Boolean result.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Short overload with userState set to Nothing.
        ''' </summary>
        Public Overloads Sub fcReSetDokSicherheitsCheckAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserName As String, ByVal sP_UserPW As String, ByVal nP_ProID As Integer)
            Me.fcReSetDokSicherheitsCheckAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, sP_UserName, sP_UserPW, nP_ProID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous starter whose outcome arrives through fcReSetDokSicherheitsCheckCompleted.
        ''' </summary>
        Public Overloads Sub fcReSetDokSicherheitsCheckAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal sP_UserName As String, ByVal sP_UserPW As String, ByVal nP_ProID As Integer, ByVal userState As Object)
            ' The delegate is stored in its own field on first use, separate from the one used by
            ' fcSetDokSicherheitsCheck.
            If (Me.fcReSetDokSicherheitsCheckOperationCompleted Is Nothing) Then
                Me.fcReSetDokSicherheitsCheckOperationCompleted = AddressOf Me.OnfcReSetDokSicherheitsCheckOperationCompleted
            End If
            ' Sends the same seven positional arguments as the blocking form.
            Me.InvokeAsync("fcReSetDokSicherheitsCheck", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, sP_UserName, sP_UserPW, nP_ProID}, Me.fcReSetDokSicherheitsCheckOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for fcReSetDokSicherheitsCheck.
        ''' </summary>
        Private Sub OnfcReSetDokSicherheitsCheckOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcReSetDokSicherheitsCheckCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is passed on so the typed event args can expose the Boolean once Error
                ' and Cancelled have been checked.
                RaiseEvent fcReSetDokSicherheitsCheckCompleted(Me, New fcReSetDokSicherheitsCheckCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
