' Wraps a set of remote SOAP operations as typed client calls, each offered three ways: a blocking
' function, two asynchronous start overloads (with and without a caller token), and a private
' completion handler. The blocking function packs its arguments in declaration order into an
' object array. It hands that array to the inherited Invoke under the operation's name and casts
' the first element of the returned array to the declared type. The asynchronous path lazily
' stores one callback delegate per operation in a field and passes it to InvokeAsync; when the
' call ends, the handler turns the base completion data into that operation's typed event
' arguments and raises the matching Completed event. Every call shares the inherited proxy state,
' so URL, credentials and timeout set on the instance apply to all operations, and Option Strict
' Off permits late binding although each conversion here is an explicit CType.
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
        Private Sub OnfcDarfAlleDokCopysOperationCompleted(ByVal arg As Object)
            ' Runs when the asynchronous call behind this handler finishes. Reading the implicit
            ' event backing field skips the cast and the allocation of event arguments when no
            ' handler has subscribed; RaiseEvent alone would then do nothing anyway.
            If (Not (Me.fcDarfAlleDokCopysCompletedEvent) Is Nothing) Then
                ' The base class passes completion data as Object. InvokeAsync reports completion
                ' as InvokeCompletedEventArgs, which carries the deserialized results array, any
                ' exception, the cancellation flag and the caller's token.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' All four pieces are forwarded unchanged, so a failed or cancelled call still
                ' raises the event. Subscribers must check Error and Cancelled before they use the
                ' results.
                RaiseEvent fcDarfAlleDokCopysCompleted(Me, New fcDarfAlleDokCopysCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetDokCopyIDs", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetDokCopyIDs(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal nP_UserID As Integer) As String
            ' Invoke serializes the array by position into the wrapped, literal SOAP request that
            ' the attribute above describes, so the element order must match the parameter order
            ' of the service operation. For example, fcGetDokCopyIDs("k", 1, 2, 3, 4, 5) sends six
            ' values in exactly that order. The call blocks until the reply arrives, and a SOAP
            ' fault surfaces as an exception rather than as a return value.
            Dim results() As Object = Me.Invoke("fcGetDokCopyIDs", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID, nP_UserID})
            ' The service's return value comes back as the first element of the results array;
            ' ByRef values would follow it, and none are declared here. A Nothing element stays
            ' Nothing after the String cast.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetDokCopyIDsAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal nP_UserID As Integer)
            ' This overload is for callers that do not need to tell concurrent calls apart. It
            ' forwards with userState set to Nothing, so the completed event's UserState is
            ' Nothing too.
            Me.fcGetDokCopyIDsAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID, nP_UserID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetDokCopyIDsAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal nP_UserID As Integer, ByVal userState As Object)
            ' The callback delegate is created on first use and then reused for every later
            ' asynchronous call of this operation on this instance.
            If (Me.fcGetDokCopyIDsOperationCompleted Is Nothing) Then
                Me.fcGetDokCopyIDsOperationCompleted = AddressOf Me.OnfcGetDokCopyIDsOperationCompleted
            End If
            ' InvokeAsync returns at once, and the stored callback runs later with the completion
            ' data. userState comes back in the event arguments and is also the value the
            ' inherited CancelAsync takes to cancel this particular call.
            Me.InvokeAsync("fcGetDokCopyIDs", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID, nP_UserID}, Me.fcGetDokCopyIDsOperationCompleted, userState)
        End Sub
        
        '''<remarks/>
        Private Sub OnfcGetDokCopyIDsOperationCompleted(ByVal arg As Object)
            ' Same guard as in the other handlers: without subscribers, the completion is dropped
            ' without building arguments.
            If (Not (Me.fcGetDokCopyIDsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed arguments receive the whole results array; its first element is the
                ' value that the synchronous fcGetDokCopyIDs casts to String.
                RaiseEvent fcGetDokCopyIDsCompleted(Me, New fcGetDokCopyIDsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetIfDokCopyVorhanden", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetIfDokCopyVorhanden(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer) As Boolean
            ' Sends five values without nP_UserID, unlike fcGetDokCopyIDs, in the order sP_Key,
            ' nP_DBNr, nP_ManID, nP_ProID, nP_FileID, which must stay aligned with the service
            ' signature.
            Dim results() As Object = Me.Invoke("fcGetIfDokCopyVorhanden", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID})
            ' CType unboxes the deserialized Boolean. If results(0) were Nothing, VB's CType would
            ' give False instead of throwing.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetIfDokCopyVorhandenAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer)
            ' Forwards with a Nothing token, like the other short overloads.
            Me.fcGetIfDokCopyVorhandenAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetIfDokCopyVorhandenAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal userState As Object)
            ' Lazy, one-time setup of the shared callback field for this operation; a second call
            ' finds it already set and skips the assignment.
            If (Me.fcGetIfDokCopyVorhandenOperationCompleted Is Nothing) Then
                Me.fcGetIfDokCopyVorhandenOperationCompleted = AddressOf Me.OnfcGetIfDokCopyVorhandenOperationCompleted
            End If
            ' The array sent asynchronously must list the same values in the same order as the
            ' synchronous version, because both reach the same SOAP operation name.
            Me.InvokeAsync("fcGetIfDokCopyVorhanden", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID}, Me.fcGetIfDokCopyVorhandenOperationCompleted, userState)
        End Sub
        
        '''<remarks/>
        Private Sub OnfcGetIfDokCopyVorhandenOperationCompleted(ByVal arg As Object)
            ' Skips the completion entirely when nothing listens to
            ' fcGetIfDokCopyVorhandenCompleted.
            If (Not (Me.fcGetIfDokCopyVorhandenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is passed as the raw array; its first element is the Boolean that the
                ' blocking call would have returned.
                RaiseEvent fcGetIfDokCopyVorhandenCompleted(Me, New fcGetIfDokCopyVorhandenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcInsertDokKomm", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcInsertDokKomm(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal nP_VerNr As Integer, ByVal nP_UserID As Integer, ByVal sP_KommText As String) As Integer
            ' Sends eight values in order, with nP_VerNr before nP_UserID and sP_KommText last;
            ' the reply is an Integer rather than a success flag.
            Dim results() As Object = Me.Invoke("fcInsertDokKomm", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID, nP_VerNr, nP_UserID, sP_KommText})
            ' Unboxes the Integer return value; under VB's CType rules, a Nothing element would
            ' become 0.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcInsertDokKommAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal nP_VerNr As Integer, ByVal nP_UserID As Integer, ByVal sP_KommText As String)
            ' Delegates to the full overload with no token, so completions of concurrent insert
            ' calls cannot be told apart by UserState.
            Me.fcInsertDokKommAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID, nP_VerNr, nP_UserID, sP_KommText, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcInsertDokKommAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal nP_VerNr As Integer, ByVal nP_UserID As Integer, ByVal sP_KommText As String, ByVal userState As Object)
            ' Stores the handler delegate on first use so that later inserts reuse it.
            If (Me.fcInsertDokKommOperationCompleted Is Nothing) Then
                Me.fcInsertDokKommOperationCompleted = AddressOf Me.OnfcInsertDokKommOperationCompleted
            End If
            ' Starts the insert without waiting; any server error appears only later, in the
            ' completed event's Error.
            Me.InvokeAsync("fcInsertDokKomm", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID, nP_VerNr, nP_UserID, sP_KommText}, Me.fcInsertDokKommOperationCompleted, userState)
        End Sub
        
        '''<remarks/>
        Private Sub OnfcInsertDokKommOperationCompleted(ByVal arg As Object)
            ' No event arguments are built unless a handler is attached to
            ' fcInsertDokKommCompleted.
            If (Not (Me.fcInsertDokKommCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Integer that the synchronous fcInsertDokKomm returns sits at index 0 of the
                ' forwarded Results.
                RaiseEvent fcInsertDokKommCompleted(Me, New fcInsertDokKommCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcUpdateDokKomm", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcUpdateDokKomm(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal nP_VerNr As Integer, ByVal nP_UserID As Integer, ByVal nP_KommNr As Integer, ByVal sP_KommText As String) As Boolean
            ' nP_KommNr sits between nP_UserID and sP_KommText. Swapping two Integer arguments
            ' would still compile and serialize, yet address a different item on the server,
            ' because only position distinguishes them.
            Dim results() As Object = Me.Invoke("fcUpdateDokKomm", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID, nP_VerNr, nP_UserID, nP_KommNr, sP_KommText})
            ' Returns the server's Boolean; under CType, a Nothing element would give False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcUpdateDokKommAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal nP_VerNr As Integer, ByVal nP_UserID As Integer, ByVal nP_KommNr As Integer, ByVal sP_KommText As String)
            ' Token-free overload; it passes Nothing as userState.
            Me.fcUpdateDokKommAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID, nP_VerNr, nP_UserID, nP_KommNr, sP_KommText, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcUpdateDokKommAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal nP_VerNr As Integer, ByVal nP_UserID As Integer, ByVal nP_KommNr As Integer, ByVal sP_KommText As String, ByVal userState As Object)
            ' Lazily creates the update callback once per instance.
            If (Me.fcUpdateDokKommOperationCompleted Is Nothing) Then
                Me.fcUpdateDokKommOperationCompleted = AddressOf Me.OnfcUpdateDokKommOperationCompleted
            End If
            ' The nine values must keep the synchronous order, with nP_KommNr before sP_KommText.
            Me.InvokeAsync("fcUpdateDokKomm", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID, nP_VerNr, nP_UserID, nP_KommNr, sP_KommText}, Me.fcUpdateDokKommOperationCompleted, userState)
        End Sub
        
        '''<remarks/>
        Private Sub OnfcUpdateDokKommOperationCompleted(ByVal arg As Object)
            ' Guard against building completion arguments when there are no subscribers.
            If (Not (Me.fcUpdateDokKommCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are passed along unchanged, so a failed update still raises
                ' fcUpdateDokKommCompleted.
                RaiseEvent fcUpdateDokKommCompleted(Me, New fcUpdateDokKommCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcDeleteDokKomm", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcDeleteDokKomm(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal nP_UserID As Integer, ByVal nP_KommNr As Integer) As Boolean
            ' Sends seven values and carries no nP_VerNr, unlike insert and update; nP_KommNr
            ' comes last, after nP_UserID.
            Dim results() As Object = Me.Invoke("fcDeleteDokKomm", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID, nP_UserID, nP_KommNr})
            ' Returns the Boolean from the reply's first result element.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcDeleteDokKommAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal nP_UserID As Integer, ByVal nP_KommNr As Integer)
            ' Forwards with no user token.
            Me.fcDeleteDokKommAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID, nP_UserID, nP_KommNr, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcDeleteDokKommAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal nP_UserID As Integer, ByVal nP_KommNr As Integer, ByVal userState As Object)
            ' Lazily creates the delete callback once and then keeps it for reuse.
            If (Me.fcDeleteDokKommOperationCompleted Is Nothing) Then
                Me.fcDeleteDokKommOperationCompleted = AddressOf Me.OnfcDeleteDokKommOperationCompleted
            End If
            ' Returns immediately; the outcome arrives only through fcDeleteDokKommCompleted.
            Me.InvokeAsync("fcDeleteDokKomm", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID, nP_UserID, nP_KommNr}, Me.fcDeleteDokKommOperationCompleted, userState)
        End Sub
        
        '''<remarks/>
        Private Sub OnfcDeleteDokKommOperationCompleted(ByVal arg As Object)
            ' Skips the work when no handler is subscribed.
            If (Not (Me.fcDeleteDokKommCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the four completion values into the typed delete event arguments.
                RaiseEvent fcDeleteDokKommCompleted(Me, New fcDeleteDokKommCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcUpdateDokVerName", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcUpdateDokVerName(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal nP_VerNr As Integer, ByVal nP_UserID As Integer, ByVal sP_VerName As String) As Boolean
            ' Sends eight values, with sP_VerName last after nP_VerNr and nP_UserID.
            Dim results() As Object = Me.Invoke("fcUpdateDokVerName", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID, nP_VerNr, nP_UserID, sP_VerName})
            ' Unboxes the Boolean result at index 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcUpdateDokVerNameAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal nP_VerNr As Integer, ByVal nP_UserID As Integer, ByVal sP_VerName As String)
            ' Overload without a token; UserState in the event will be Nothing.
            Me.fcUpdateDokVerNameAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID, nP_VerNr, nP_UserID, sP_VerName, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcUpdateDokVerNameAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal nP_VerNr As Integer, ByVal nP_UserID As Integer, ByVal sP_VerName As String, ByVal userState As Object)
            ' Lazily creates the rename callback once per proxy instance.
            If (Me.fcUpdateDokVerNameOperationCompleted Is Nothing) Then
                Me.fcUpdateDokVerNameOperationCompleted = AddressOf Me.OnfcUpdateDokVerNameOperationCompleted
            End If
            ' Uses the same value order as the blocking fcUpdateDokVerName.
            Me.InvokeAsync("fcUpdateDokVerName", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID, nP_VerNr, nP_UserID, sP_VerName}, Me.fcUpdateDokVerNameOperationCompleted, userState)
        End Sub
        
        '''<remarks/>
        Private Sub OnfcUpdateDokVerNameOperationCompleted(ByVal arg As Object)
            ' Returns without effect when there is no listener.
            If (Not (Me.fcUpdateDokVerNameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the raw results through; index 0 holds the Boolean.
                RaiseEvent fcUpdateDokVerNameCompleted(Me, New fcUpdateDokVerNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcUpdateDokBeschreib", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcUpdateDokBeschreib(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal nP_VerNr As Integer, ByVal nP_UserID As Integer, ByVal sP_DokBeschreib As String) As Boolean
            ' Same shape as fcUpdateDokVerName, with sP_DokBeschreib in the last position.
            Dim results() As Object = Me.Invoke("fcUpdateDokBeschreib", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID, nP_VerNr, nP_UserID, sP_DokBeschreib})
            ' Casts the first result element to Boolean.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcUpdateDokBeschreibAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal nP_VerNr As Integer, ByVal nP_UserID As Integer, ByVal sP_DokBeschreib As String)
            ' Forwards with Nothing as userState.
            Me.fcUpdateDokBeschreibAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID, nP_VerNr, nP_UserID, sP_DokBeschreib, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcUpdateDokBeschreibAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal nP_VerNr As Integer, ByVal nP_UserID As Integer, ByVal sP_DokBeschreib As String, ByVal userState As Object)
            ' One-time creation of the callback field for this operation.
            If (Me.fcUpdateDokBeschreibOperationCompleted Is Nothing) Then
                Me.fcUpdateDokBeschreibOperationCompleted = AddressOf Me.OnfcUpdateDokBeschreibOperationCompleted
            End If
            ' The asynchronous twin of fcUpdateDokBeschreib, sending the identical eight-value
            ' array.
            Me.InvokeAsync("fcUpdateDokBeschreib", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID, nP_VerNr, nP_UserID, sP_DokBeschreib}, Me.fcUpdateDokBeschreibOperationCompleted, userState)
        End Sub
        
        '''<remarks/>
        Private Sub OnfcUpdateDokBeschreibOperationCompleted(ByVal arg As Object)
            ' No subscribers means no cast and no event.
            If (Not (Me.fcUpdateDokBeschreibCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the completion data for fcUpdateDokBeschreibCompleted.
                RaiseEvent fcUpdateDokBeschreibCompleted(Me, New fcUpdateDokBeschreibCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcUpdateDokText", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcUpdateDokText(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal nP_VerNr As Integer, ByVal nP_UserID As Integer, ByVal nP_TextID As Integer, ByVal sP_DokText As String) As Boolean
            ' Sends nine values, with nP_TextID after nP_UserID and the new text sP_DokText last.
            Dim results() As Object = Me.Invoke("fcUpdateDokText", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID, nP_VerNr, nP_UserID, nP_TextID, sP_DokText})
            ' Unboxes the Boolean from index 0 of the reply.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcUpdateDokTextAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal nP_VerNr As Integer, ByVal nP_UserID As Integer, ByVal nP_TextID As Integer, ByVal sP_DokText As String)
            ' Token-free overload forwarding Nothing.
            Me.fcUpdateDokTextAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID, nP_VerNr, nP_UserID, nP_TextID, sP_DokText, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcUpdateDokTextAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal nP_VerNr As Integer, ByVal nP_UserID As Integer, ByVal nP_TextID As Integer, ByVal sP_DokText As String, ByVal userState As Object)
            ' Lazily creates the callback for this operation.
            If (Me.fcUpdateDokTextOperationCompleted Is Nothing) Then
                Me.fcUpdateDokTextOperationCompleted = AddressOf Me.OnfcUpdateDokTextOperationCompleted
            End If
            ' Keeps the synchronous order, with nP_TextID before sP_DokText.
            Me.InvokeAsync("fcUpdateDokText", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID, nP_VerNr, nP_UserID, nP_TextID, sP_DokText}, Me.fcUpdateDokTextOperationCompleted, userState)
        End Sub
        
        '''<remarks/>
        Private Sub OnfcUpdateDokTextOperationCompleted(ByVal arg As Object)
            ' Skips the completion when nothing listens.
            If (Not (Me.fcUpdateDokTextCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A cancelled or failed call still reaches subscribers, through Cancelled or
                ' Error.
                RaiseEvent fcUpdateDokTextCompleted(Me, New fcUpdateDokTextCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcDeleteDok", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcDeleteDok(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal nP_UserID As Integer, ByVal sP_Sprache As String) As Boolean
            ' Sends seven values, with the string sP_Sprache last after nP_UserID.
            Dim results() As Object = Me.Invoke("fcDeleteDok", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID, nP_UserID, sP_Sprache})
            ' Returns the Boolean reply element.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcDeleteDokAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal nP_UserID As Integer, ByVal sP_Sprache As String)
            ' Forwards with no token.
            Me.fcDeleteDokAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID, nP_UserID, sP_Sprache, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcDeleteDokAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal nP_UserID As Integer, ByVal sP_Sprache As String, ByVal userState As Object)
            ' Creates the callback once and reuses it afterwards.
            If (Me.fcDeleteDokOperationCompleted Is Nothing) Then
                Me.fcDeleteDokOperationCompleted = AddressOf Me.OnfcDeleteDokOperationCompleted
            End If
            ' Starts the call and returns immediately; the result arrives through
            ' fcDeleteDokCompleted.
            Me.InvokeAsync("fcDeleteDok", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID, nP_UserID, sP_Sprache}, Me.fcDeleteDokOperationCompleted, userState)
        End Sub
        
        '''<remarks/>
        Private Sub OnfcDeleteDokOperationCompleted(ByVal arg As Object)
            ' Guard that skips the completion without subscribers.
            If (Not (Me.fcDeleteDokCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the four completion values unchanged.
                RaiseEvent fcDeleteDokCompleted(Me, New fcDeleteDokCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetProBeteiligt", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetProBeteiligt(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer) As Boolean
            ' Here nP_UserID comes before nP_ProID, both in the signature and in the array, which
            ' is the reverse of the document operations above. Callers copying arguments from
            ' those calls must reorder them.
            Dim results() As Object = Me.Invoke("fcGetProBeteiligt", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID})
            ' Unboxes the Boolean result.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetProBeteiligtAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer)
            ' Forwards with a Nothing userState.
            Me.fcGetProBeteiligtAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetProBeteiligtAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal userState As Object)
            ' Lazily creates the callback for this operation.
            If (Me.fcGetProBeteiligtOperationCompleted Is Nothing) Then
                Me.fcGetProBeteiligtOperationCompleted = AddressOf Me.OnfcGetProBeteiligtOperationCompleted
            End If
            ' Keeps the same reversed order, nP_UserID then nP_ProID, as the blocking call.
            Me.InvokeAsync("fcGetProBeteiligt", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID}, Me.fcGetProBeteiligtOperationCompleted, userState)
        End Sub
        
        '''<remarks/>
        Private Sub OnfcGetProBeteiligtOperationCompleted(ByVal arg As Object)
            ' Returns early when nobody subscribes.
            If (Not (Me.fcGetProBeteiligtCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Index 0 of the forwarded Results holds the Boolean.
                RaiseEvent fcGetProBeteiligtCompleted(Me, New fcGetProBeteiligtCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetTexte", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetTexte(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Sends only four values, none of them nP_ProID or nP_FileID. The return element is
            ' declared base64Binary, so the serializer decodes the reply's base64 text into the
            ' byte array that is returned.
            Dim results() As Object = Me.Invoke("fcGetTexte", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID})
            ' Casts the decoded result to a byte array; a Nothing element stays Nothing.
            Return CType(results(0),Byte())
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetTexteAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer)
            ' Overload without a token, forwarding Nothing.
            Me.fcGetTexteAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetTexteAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal userState As Object)
            ' Creates the callback once per instance.
            If (Me.fcGetTexteOperationCompleted Is Nothing) Then
                Me.fcGetTexteOperationCompleted = AddressOf Me.OnfcGetTexteOperationCompleted
            End If
            ' The asynchronous call sends the same four values as fcGetTexte.
            Me.InvokeAsync("fcGetTexte", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID}, Me.fcGetTexteOperationCompleted, userState)
        End Sub
        
        '''<remarks/>
        Private Sub OnfcGetTexteOperationCompleted(ByVal arg As Object)
            ' Skips building arguments when there are no listeners.
            If (Not (Me.fcGetTexteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The forwarded Results array carries the decoded byte array at index 0.
                RaiseEvent fcGetTexteCompleted(Me, New fcGetTexteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcInsertText", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcInsertText(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal sP_Text As String) As Integer
            ' Sends five values, with sP_Text last after nP_UserID; the reply is an Integer, as it
            ' is for fcInsertDokKomm.
            Dim results() As Object = Me.Invoke("fcInsertText", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, sP_Text})
            ' Unboxes the Integer at index 0; under CType, Nothing would become 0.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcInsertTextAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal sP_Text As String)
            ' Forwards with Nothing as userState.
            Me.fcInsertTextAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, sP_Text, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcInsertTextAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal sP_Text As String, ByVal userState As Object)
            ' Lazily creates and keeps the callback for this operation.
            If (Me.fcInsertTextOperationCompleted Is Nothing) Then
                Me.fcInsertTextOperationCompleted = AddressOf Me.OnfcInsertTextOperationCompleted
            End If
            ' Starts the insert and returns at once; errors surface only in the completed event.
            Me.InvokeAsync("fcInsertText", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, sP_Text}, Me.fcInsertTextOperationCompleted, userState)
        End Sub
        
        '''<remarks/>
        Private Sub OnfcInsertTextOperationCompleted(ByVal arg As Object)
            ' No subscribers means the completion is ignored.
            If (Not (Me.fcInsertTextCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises fcInsertTextCompleted with the results, error, cancellation flag and
                ' token unchanged.
                RaiseEvent fcInsertTextCompleted(Me, New fcInsertTextCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
