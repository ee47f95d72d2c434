' Client-side SOAP proxy that lets the program call a remote web service's named operations,
' either blocking until the reply arrives or in the background. Each operation has one synchronous
' function. It packs its arguments into an object array in declared order, sends them through the
' inherited Invoke and converts the first returned element to the expected type. Two Async subs
' start the same request through InvokeAsync. A private callback wraps the outcome in an
' event-args object and raises that operation's Completed event. The callback delegate for each
' operation is created on first async use and cached in a per-instance field. The event-args
' classes at the end expose element 0 of the results through Result, which first rethrows any
' stored error or cancellation.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ObvidorWebService
    
    Partial Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetDokSicherheitsCheck", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetDokSicherheitsCheck(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer) As Integer
            ' Invoke looks up the SOAP metadata by this exact method name on the proxy type, so
            ' the string must stay equal to the function's name. The array order must match the
            ' parameter order, because the values fill the wrapped request element positionally. A
            ' SOAP fault or transport failure surfaces here as an exception, and no value is
            ' returned.
            Dim results() As Object = Me.Invoke("fcGetDokSicherheitsCheck", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID})
            ' The returned array holds the return value first, followed by any ByRef values. There
            ' are none here, so index 0 is the only entry and is converted to Integer.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetDokSicherheitsCheckAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer)
            ' Passing Nothing as userState means Completed handlers see Nothing in UserState, so
            ' they cannot tell overlapping calls of this operation apart.
            Me.fcGetDokSicherheitsCheckAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetDokSicherheitsCheckAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal userState As Object)
            ' The delegate is built once per proxy instance and cached in this field, so every
            ' later async call of this operation reuses the same callback instead of allocating a
            ' new one.
            If (Me.fcGetDokSicherheitsCheckOperationCompleted Is Nothing) Then
                Me.fcGetDokSicherheitsCheckOperationCompleted = AddressOf Me.OnfcGetDokSicherheitsCheckOperationCompleted
            End If
            ' InvokeAsync returns at once. When the request ends, the cached callback receives an
            ' InvokeCompletedEventArgs, posted to the synchronization context that was current
            ' when this sub ran; in a UI application the handler therefore runs on the UI thread.
            Me.InvokeAsync("fcGetDokSicherheitsCheck", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID}, Me.fcGetDokSicherheitsCheckOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The callback is shared by every fcGetDokSicherheitsCheckAsync call on this instance. It
        ''' turns the framework's completion data into the operation-specific event arguments.
        ''' </summary>
        Private Sub OnfcGetDokSicherheitsCheckOperationCompleted(ByVal arg As Object)
            ' fcGetDokSicherheitsCheckCompletedEvent is the backing field Visual Basic creates for
            ' the fcGetDokSicherheitsCheckCompleted event. It is Nothing when no handler is
            ' attached, and then the result, and any error, are dropped without notice.
            If (Not (Me.fcGetDokSicherheitsCheckCompletedEvent) Is Nothing) Then
                ' The framework always hands InvokeAsync callbacks an InvokeCompletedEventArgs
                ' boxed as Object, so this cast recovers Results, Error, Cancelled and UserState.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' All four values are forwarded unchanged, so the event fires for failures and
                ' cancellations as well as successes; handlers must inspect Error and Cancelled.
                RaiseEvent fcGetDokSicherheitsCheckCompleted(Me, New fcGetDokSicherheitsCheckCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcCheckTreeID", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcCheckTreeID(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_TreeID As Integer) As Boolean
            ' Five values go out in the listed order; with wrapped literal style each becomes a
            ' child element named after its parameter.
            Dim results() As Object = Me.Invoke("fcCheckTreeID", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_TreeID})
            ' CType(Nothing, Boolean) yields False in Visual Basic, so a Nothing entry would read
            ' as False rather than fail.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcCheckTreeIDAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_TreeID As Integer)
            ' This overload only adds a Nothing user state and defers to the full overload below.
            Me.fcCheckTreeIDAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_TreeID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcCheckTreeIDAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_TreeID As Integer, ByVal userState As Object)
            ' The delegate is created lazily here and kept for the lifetime of the proxy instance,
            ' so concurrent fcCheckTreeID calls share one callback.
            If (Me.fcCheckTreeIDOperationCompleted Is Nothing) Then
                Me.fcCheckTreeIDOperationCompleted = AddressOf Me.OnfcCheckTreeIDOperationCompleted
            End If
            ' The tree ID travels fifth, after the four values shared with the other operations,
            ' matching the synchronous version's order.
            Me.InvokeAsync("fcCheckTreeID", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_TreeID}, Me.fcCheckTreeIDOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once per finished fcCheckTreeIDAsync call, on the context captured when that call
        ''' started.
        ''' </summary>
        Private Sub OnfcCheckTreeIDOperationCompleted(ByVal arg As Object)
            ' No subscriber means nothing is raised and the outcome is lost.
            If (Not (Me.fcCheckTreeIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Boolean stays inside Results until a handler reads it through the args
                ' object.
                RaiseEvent fcCheckTreeIDCompleted(Me, New fcCheckTreeIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetIfDokCopyVorhanden", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetIfDokCopyVorhanden(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer) As Boolean
            ' Same shape as fcCheckTreeID but with a file ID in fifth place. Renaming either the
            ' function or this string alone would break the metadata lookup.
            Dim results() As Object = Me.Invoke("fcGetIfDokCopyVorhanden", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID})
            ' The reply's first element is the Boolean answer. Exceptions from the service have
            ' already been thrown by Invoke before this line.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetIfDokCopyVorhandenAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer)
            ' This is a convenience overload with no user state; results still arrive only through
            ' the fcGetIfDokCopyVorhandenCompleted event.
            Me.fcGetIfDokCopyVorhandenAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetIfDokCopyVorhandenAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal userState As Object)
            ' The cached delegate is created on the first async call and ties InvokeAsync back to
            ' this instance's private handler.
            If (Me.fcGetIfDokCopyVorhandenOperationCompleted Is Nothing) Then
                Me.fcGetIfDokCopyVorhandenOperationCompleted = AddressOf Me.OnfcGetIfDokCopyVorhandenOperationCompleted
            End If
            ' The argument array must keep the same order as in the synchronous call, since both
            ' are matched against the same SOAP method metadata.
            Me.InvokeAsync("fcGetIfDokCopyVorhanden", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID}, Me.fcGetIfDokCopyVorhandenOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcGetIfDokCopyVorhandenOperationCompleted(ByVal arg As Object)
            ' The event is raised only when at least one handler is subscribed at completion time;
            ' a handler attached after the call finished sees nothing.
            If (Not (Me.fcGetIfDokCopyVorhandenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are passed through so the args object can refuse to hand out
                ' a result for an unsuccessful call.
                RaiseEvent fcGetIfDokCopyVorhandenCompleted(Me, New fcGetIfDokCopyVorhandenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetProNameOfID", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetProNameOfID(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer) As String
            ' Four values are sent and a String is returned.
            Dim results() As Object = Me.Invoke("fcGetProNameOfID", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID})
            ' CType of Nothing to String gives Nothing, so callers should allow for a Nothing name
            ' as well as an empty one.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetProNameOfIDAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer)
            ' This forwards with Nothing as state; callers needing to match replies to requests
            ' should use the overload with userState.
            Me.fcGetProNameOfIDAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetProNameOfIDAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal userState As Object)
            ' The delegate is set up once and reused for every later fcGetProNameOfIDAsync call on
            ' this instance.
            If (Me.fcGetProNameOfIDOperationCompleted Is Nothing) Then
                Me.fcGetProNameOfIDOperationCompleted = AddressOf Me.OnfcGetProNameOfIDOperationCompleted
            End If
            ' The request starts in the background, and the method returns before any reply is
            ' received.
            Me.InvokeAsync("fcGetProNameOfID", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID}, Me.fcGetProNameOfIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcGetProNameOfIDOperationCompleted(ByVal arg As Object)
            ' VB's hidden event field is tested here because RaiseEvent on an event with no
            ' handlers would do nothing anyway, and the check also skips building the args object.
            If (Not (Me.fcGetProNameOfIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The String result stays boxed in Results(0) until the handler reads it.
                RaiseEvent fcGetProNameOfIDCompleted(Me, New fcGetProNameOfIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcDarfAlleDokCopys", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcDarfAlleDokCopys(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal nP_UserID As Integer) As Boolean
            ' Six values are sent; the user ID comes last, after the file ID.
            Dim results() As Object = Me.Invoke("fcDarfAlleDokCopys", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID, nP_UserID})
            ' The Boolean answer is the only element in the reply array.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcDarfAlleDokCopysAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal nP_UserID As Integer)
            ' This is the no-state overload; it adds Nothing as the seventh argument to reach the
            ' full version.
            Me.fcDarfAlleDokCopysAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID, nP_UserID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcDarfAlleDokCopysAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal nP_UserID As Integer, ByVal userState As Object)
            ' The lazily created delegate means the first async call does slightly more work than
            ' later ones.
            If (Me.fcDarfAlleDokCopysOperationCompleted Is Nothing) Then
                Me.fcDarfAlleDokCopysOperationCompleted = AddressOf Me.OnfcDarfAlleDokCopysOperationCompleted
            End If
            ' Parameter positions here mirror fcGetDokCopyIDs exactly, so the two operations take
            ' the same six inputs.
            Me.InvokeAsync("fcDarfAlleDokCopys", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID, nP_UserID}, Me.fcDarfAlleDokCopysOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcDarfAlleDokCopysOperationCompleted(ByVal arg As Object)
            ' The result is discarded when no handler is attached.
            If (Not (Me.fcDarfAlleDokCopysCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Any SOAP fault from the service is carried in invokeArgs.Error rather than
                ' thrown on this thread.
                RaiseEvent fcDarfAlleDokCopysCompleted(Me, New fcDarfAlleDokCopysCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetDokCopyIDs", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetDokCopyIDs(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal nP_UserID As Integer) As String
            ' This takes the same six inputs as fcDarfAlleDokCopys but returns a String, whose
            ' content is passed through as the service sent it.
            Dim results() As Object = Me.Invoke("fcGetDokCopyIDs", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID, nP_UserID})
            ' A Nothing element converts to a Nothing String, not an empty one.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetDokCopyIDsAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal nP_UserID As Integer)
            ' Forwards with no user state.
            Me.fcGetDokCopyIDsAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID, nP_UserID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetDokCopyIDsAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal nP_UserID As Integer, ByVal userState As Object)
            ' One delegate per instance serves all fcGetDokCopyIDsAsync calls.
            If (Me.fcGetDokCopyIDsOperationCompleted Is Nothing) Then
                Me.fcGetDokCopyIDsOperationCompleted = AddressOf Me.OnfcGetDokCopyIDsOperationCompleted
            End If
            ' Arguments are boxed into the object array; the integers become boxed Int32 values.
            Me.InvokeAsync("fcGetDokCopyIDs", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID, nP_UserID}, Me.fcGetDokCopyIDsOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcGetDokCopyIDsOperationCompleted(ByVal arg As Object)
            ' Handlers must be attached before the call completes to receive the outcome.
            If (Not (Me.fcGetDokCopyIDsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Success, failure and cancellation all reach handlers through this single event.
                RaiseEvent fcGetDokCopyIDsCompleted(Me, New fcGetDokCopyIDsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcFehlFotoVorhanden", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcFehlFotoVorhanden(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_File As String, ByVal sP_Endung As String) As Boolean
            ' Eight values are sent; the two strings sP_File and sP_Endung come after the integer
            ' IDs and are sent as text, with Nothing omitted or written as nil by the serializer.
            Dim results() As Object = Me.Invoke("fcFehlFotoVorhanden", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_File, sP_Endung})
            ' The reply holds one Boolean at index 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcFehlFotoVorhandenAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_File As String, ByVal sP_Endung As String)
            ' This overload appends Nothing as the ninth argument and delegates.
            Me.fcFehlFotoVorhandenAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_File, sP_Endung, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcFehlFotoVorhandenAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_File As String, ByVal sP_Endung As String, ByVal userState As Object)
            ' The delegate is created on the first asynchronous use and cached afterwards.
            If (Me.fcFehlFotoVorhandenOperationCompleted Is Nothing) Then
                Me.fcFehlFotoVorhandenOperationCompleted = AddressOf Me.OnfcFehlFotoVorhandenOperationCompleted
            End If
            ' The eight-element array must line up with the eight parameters of the synchronous
            ' function.
            Me.InvokeAsync("fcFehlFotoVorhanden", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_File, sP_Endung}, Me.fcFehlFotoVorhandenOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcFehlFotoVorhandenOperationCompleted(ByVal arg As Object)
            ' Without a subscriber the completion is ignored.
            If (Not (Me.fcFehlFotoVorhandenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The args constructor receives the whole Results array; only the first element is
                ' the answer.
                RaiseEvent fcFehlFotoVorhandenCompleted(Me, New fcFehlFotoVorhandenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcInsertFehlFoto", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcInsertFehlFoto(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_File As String, ByVal sP_Endung As String, ByVal bP_Intern As Boolean, ByVal sP_FotoName As String) As Integer
            ' Ten values are sent, in this order; the Boolean bP_Intern is ninth and sP_FotoName
            ' tenth, and swapping positions would send values under the wrong element names.
            Dim results() As Object = Me.Invoke("fcInsertFehlFoto", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_File, sP_Endung, bP_Intern, sP_FotoName})
            ' The integer reply is read from index 0 and converted to Integer.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcInsertFehlFotoAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_File As String, ByVal sP_Endung As String, ByVal bP_Intern As Boolean, ByVal sP_FotoName As String)
            ' This is the short form; it supplies Nothing as the eleventh argument.
            Me.fcInsertFehlFotoAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_File, sP_Endung, bP_Intern, sP_FotoName, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcInsertFehlFotoAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_File As String, ByVal sP_Endung As String, ByVal bP_Intern As Boolean, ByVal sP_FotoName As String, ByVal userState As Object)
            ' The completion delegate is built once and stored for reuse by later calls.
            If (Me.fcInsertFehlFotoOperationCompleted Is Nothing) Then
                Me.fcInsertFehlFotoOperationCompleted = AddressOf Me.OnfcInsertFehlFotoOperationCompleted
            End If
            ' It returns immediately; the Integer arrives later in fcInsertFehlFotoCompleted.
            Me.InvokeAsync("fcInsertFehlFoto", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_File, sP_Endung, bP_Intern, sP_FotoName}, Me.fcInsertFehlFotoOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcInsertFehlFotoOperationCompleted(ByVal arg As Object)
            ' The outcome is raised only when a handler exists.
            If (Not (Me.fcInsertFehlFotoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Cancellation and errors are forwarded alongside the results.
                RaiseEvent fcInsertFehlFotoCompleted(Me, New fcInsertFehlFotoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetUserGroupsOfProject", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetUserGroupsOfProject(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal ProjectID As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' The parameter names Key, DBNr, ClientID and ProjectID become the request element
            ' names. They differ on the wire from the sP_Key and nP_ManID names used above, even
            ' though values go in the same positions.
            Dim results() As Object = Me.Invoke("fcGetUserGroupsOfProject", New Object() {Key, DBNr, ClientID, ProjectID})
            ' The return attribute marks the element as base64Binary, so the serializer decodes
            ' the text into raw bytes; their content is not interpreted here.
            Return CType(results(0),Byte())
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetUserGroupsOfProjectAsync(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal ProjectID As Integer)
            ' Forwards with no user state to the overload that takes one.
            Me.fcGetUserGroupsOfProjectAsync(Key, DBNr, ClientID, ProjectID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetUserGroupsOfProjectAsync(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal ProjectID As Integer, ByVal userState As Object)
            ' The callback delegate is created once per instance.
            If (Me.fcGetUserGroupsOfProjectOperationCompleted Is Nothing) Then
                Me.fcGetUserGroupsOfProjectOperationCompleted = AddressOf Me.OnfcGetUserGroupsOfProjectOperationCompleted
            End If
            ' Like the synchronous call, this sends four values; the byte array is decoded before
            ' the callback runs.
            Me.InvokeAsync("fcGetUserGroupsOfProject", New Object() {Key, DBNr, ClientID, ProjectID}, Me.fcGetUserGroupsOfProjectOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcGetUserGroupsOfProjectOperationCompleted(ByVal arg As Object)
            ' The byte array is dropped when no one handles the event.
            If (Not (Me.fcGetUserGroupsOfProjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The decoded bytes travel inside Results to the event args.
                RaiseEvent fcGetUserGroupsOfProjectCompleted(Me, New fcGetUserGroupsOfProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetUsersOfProject", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetUsersOfProject(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal ProjectID As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' This has the same four inputs and element names as fcGetUserGroupsOfProject; only
            ' the operation name differs.
            Dim results() As Object = Me.Invoke("fcGetUsersOfProject", New Object() {Key, DBNr, ClientID, ProjectID})
            ' The base64 reply has already been decoded to a byte array, which is returned as is.
            Return CType(results(0),Byte())
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetUsersOfProjectAsync(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal ProjectID As Integer)
            ' Short overload with Nothing as state.
            Me.fcGetUsersOfProjectAsync(Key, DBNr, ClientID, ProjectID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetUsersOfProjectAsync(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal ProjectID As Integer, ByVal userState As Object)
            ' The delegate is cached on first use.
            If (Me.fcGetUsersOfProjectOperationCompleted Is Nothing) Then
                Me.fcGetUsersOfProjectOperationCompleted = AddressOf Me.OnfcGetUsersOfProjectOperationCompleted
            End If
            ' This starts the background request for the project's users.
            Me.InvokeAsync("fcGetUsersOfProject", New Object() {Key, DBNr, ClientID, ProjectID}, Me.fcGetUsersOfProjectOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcGetUsersOfProjectOperationCompleted(ByVal arg As Object)
            ' The event is raised only if subscribed.
            If (Not (Me.fcGetUsersOfProjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' All completion data is forwarded to the handler.
                RaiseEvent fcGetUsersOfProjectCompleted(Me, New fcGetUsersOfProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetUsersOfGroup", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetUsersOfGroup(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal ProjectID As Integer, ByVal GroupID As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' GroupID is the fifth value, sent after ProjectID under its own element name.
            Dim results() As Object = Me.Invoke("fcGetUsersOfGroup", New Object() {Key, DBNr, ClientID, ProjectID, GroupID})
            ' The bytes are returned exactly as decoded from the base64 element.
            Return CType(results(0),Byte())
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetUsersOfGroupAsync(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal ProjectID As Integer, ByVal GroupID As Integer)
            ' Short overload with no user state.
            Me.fcGetUsersOfGroupAsync(Key, DBNr, ClientID, ProjectID, GroupID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetUsersOfGroupAsync(ByVal Key As String, ByVal DBNr As Integer, ByVal ClientID As Integer, ByVal ProjectID As Integer, ByVal GroupID As Integer, ByVal userState As Object)
            ' The callback delegate is built once and reused.
            If (Me.fcGetUsersOfGroupOperationCompleted Is Nothing) Then
                Me.fcGetUsersOfGroupOperationCompleted = AddressOf Me.OnfcGetUsersOfGroupOperationCompleted
            End If
            ' The five-value array mirrors the synchronous fcGetUsersOfGroup call.
            Me.InvokeAsync("fcGetUsersOfGroup", New Object() {Key, DBNr, ClientID, ProjectID, GroupID}, Me.fcGetUsersOfGroupOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcGetUsersOfGroupOperationCompleted(ByVal arg As Object)
            ' Without a handler the result is lost.
            If (Not (Me.fcGetUsersOfGroupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, cancellation and user state are passed through unchanged.
                RaiseEvent fcGetUsersOfGroupCompleted(Me, New fcGetUsersOfGroupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows hides the base CancelAsync with an identical signature that only delegates to
        ''' it. The argument must be the same object reference passed as userState to an Async sub
        ''' for that pending call to be cancelled; its Completed event then reports Cancelled as
        ''' True.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns True only for a URL whose host text is localhost, in any letter case, on a port
        ''' of 1024 or higher.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing or the empty string returns False before any parsing is attempted.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' System.Uri throws UriFormatException for a relative or malformed address, so such
            ' input produces an exception rather than False.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetPermissionsOfFolderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This holds the raw values from the finished call; only element 0 is ever read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend limits construction to this assembly. The base class stores the error, the
        ''' cancellation flag and the user state.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                ' RaiseExceptionIfNecessary throws a TargetInvocationException wrapping Error if
                ' the call failed, or an InvalidOperationException if it was cancelled, so results
                ' is read only after a successful call.
                Me.RaiseExceptionIfNecessary
                ' The bytes are returned by reference, so a handler that changes the array changes
                ' what every other reader of Result sees.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetPermissionsOfDocumentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This is the reply array from the completed call, kept as Object values until Result
        ''' converts element 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base constructor keeps the exception, the cancellation flag and the state that
            ' RaiseExceptionIfNecessary checks later.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                ' Reading Result after a failed or cancelled call throws, so handlers should test
                ' Error and Cancelled first or catch the exception.
                Me.RaiseExceptionIfNecessary
                ' The first reply element is converted to a byte array.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetNotificationsOfDocumentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This holds the completed call's raw results; nothing is converted until Result is read.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Error, cancellation and state go to the base class; the results array is stored as
            ' is.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                ' This guard makes Result throw instead of returning stale or missing data when
                ' the call did not succeed.
                Me.RaiseExceptionIfNecessary
                ' Byte data is returned as delivered in element 0 of the reply.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetVirtualFilePathCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This is the raw result array; element 0 is the byte payload.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class records whether the call failed or was cancelled.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                ' Result throws on failure or cancellation before any access to results.
                Me.RaiseExceptionIfNecessary
                ' CType converts the boxed element back to Byte(); a Nothing element returns
                ' Nothing.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class fcGetCreateFilePermissionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This stores the completed call's results, whose first element is a Boolean.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class keeps the error and cancellation state checked by Result.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' This throws for a failed or cancelled call, so a False here always means the
                ' service answered False.
                Me.RaiseExceptionIfNecessary
                ' CType(Nothing, Boolean) would give False, so only the preceding guard separates
                ' failure from a negative answer.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
End Namespace
