' Client-side SOAP calls for a set of document operations on the partial PhoneService class, which
' inherits SoapHttpClientProtocol. Each operation comes in three forms. The blocking function
' hands its arguments as a positional object array to Invoke, which sends them as a wrapped
' literal request under the operation name and returns the response values, with the return value
' at index 0. The short Async overload forwards Nothing as userState to the full overload. The
' full overload binds a per-operation callback field on first use and calls InvokeAsync; when the
' call finishes, the matching On...OperationCompleted method turns the base-class result into that
' operation's Completed event.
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
        ''' Completion callback given to InvokeAsync for fcGetDokKommAll. The base class calls it
        ''' once per finished call, passing an InvokeCompletedEventArgs typed as Object, on the
        ''' synchronization context captured when the call started.
        ''' </summary>
        Private Sub OnfcGetDokKommAllOperationCompleted(ByVal arg As Object)
            ' Checking the event's backing field first skips the cast and the allocation of event
            ' args when no handler is attached. The outcome of an unobserved call, including any
            ' error, is then dropped without notice.
            If (Not (Me.fcGetDokKommAllCompletedEvent) Is Nothing) Then
                ' The parameter is Object because the callback is a SendOrPostCallback; CType
                ' recovers the InvokeCompletedEventArgs that the base class supplies.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState pass through unchanged. A handler should
                ' test Error and Cancelled before reading the result, because a failed or
                ' cancelled call brings back no usable Results.
                RaiseEvent fcGetDokKommAllCompleted(Me, New fcGetDokKommAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetNewDokName", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetNewDokName(ByVal sP_Key As String, ByVal sP_Path As String, ByVal sP_Extention As String) As String
            ' Blocks until the response arrives. The name string must equal this method's own
            ' name, because Invoke finds the SOAP action, namespaces and parameter list through
            ' it. A SOAP fault reaches the caller as a SoapException, and a transport failure as a
            ' WebException.
            Dim results() As Object = Me.Invoke("fcGetNewDokName", New Object() {sP_Key, sP_Path, sP_Extention})
            ' Index 0 holds the return value. If the response carries Nothing there, the caller
            ' gets Nothing rather than an empty string, so callers should test for both.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetNewDokNameAsync(ByVal sP_Key As String, ByVal sP_Path As String, ByVal sP_Extention As String)
            ' With Nothing as userState, a Completed handler cannot tell overlapping calls apart,
            ' and the caller has no token of its own to pass to CancelAsync.
            Me.fcGetNewDokNameAsync(sP_Key, sP_Path, sP_Extention, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetNewDokNameAsync(ByVal sP_Key As String, ByVal sP_Path As String, ByVal sP_Extention As String, ByVal userState As Object)
            ' The delegate is created on the first async call and reused afterwards. All
            ' overlapping calls of this operation therefore share one callback and differ only by
            ' their userState.
            If (Me.fcGetNewDokNameOperationCompleted Is Nothing) Then
                ' Binding to an instance method sends every completion through this proxy object's
                ' event, no matter which caller started the call.
                Me.fcGetNewDokNameOperationCompleted = AddressOf Me.OnfcGetNewDokNameOperationCompleted
            End If
            ' Returns at once. The operation name and the order of the array follow the same rules
            ' as in fcGetNewDokName, because the base class reads that method's metadata. A remote
            ' failure is not thrown here; it arrives in the Error property of the completion args.
            Me.InvokeAsync("fcGetNewDokName", New Object() {sP_Key, sP_Path, sP_Extention}, Me.fcGetNewDokNameOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises fcGetNewDokNameCompleted with the raw Results array. The generated string sits at
        ''' index 0 of that array, as in the synchronous call.
        ''' </summary>
        Private Sub OnfcGetNewDokNameOperationCompleted(ByVal arg As Object)
            ' Without a subscriber, the name the service produced for this call is lost.
            If (Not (Me.fcGetNewDokNameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetNewDokNameCompleted(Me, New fcGetNewDokNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcDokLog", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub fcDokLog(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal nP_VerNr As Integer, ByVal sP_Log As String)
            ' fcDokLog returns nothing, so the array from Invoke is discarded. Finishing without
            ' an exception is the only sign that the log call went through.
            Me.Invoke("fcDokLog", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_FileID, nP_VerNr, sP_Log})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcDokLogAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal nP_VerNr As Integer, ByVal sP_Log As String)
            ' Forwards Nothing as userState, so overlapping log calls are indistinguishable when
            ' they complete.
            Me.fcDokLogAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_FileID, nP_VerNr, sP_Log, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcDokLogAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal nP_VerNr As Integer, ByVal sP_Log As String, ByVal userState As Object)
            ' The callback is bound lazily, as for the other operations. The field is per
            ' operation, so log completions never reach another operation's handler.
            If (Me.fcDokLogOperationCompleted Is Nothing) Then
                Me.fcDokLogOperationCompleted = AddressOf Me.OnfcDokLogOperationCompleted
            End If
            ' The array is matched to fcDokLog's parameters by position, not by variable name. For
            ' example, swapping nP_UserID and nP_ProID here would still compile, but would send
            ' the user identifier in the project slot.
            Me.InvokeAsync("fcDokLog", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_FileID, nP_VerNr, sP_Log}, Me.fcDokLogOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion for a Sub. It builds a plain AsyncCompletedEventArgs with no Results, since
        ''' the service sends no value back.
        ''' </summary>
        Private Sub OnfcDokLogOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcDokLogCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Only Error and Cancelled tell a handler whether the log call succeeded.
                RaiseEvent fcDokLogCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetDokSchreibBerecht", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetDokSchreibBerecht(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer) As Boolean
            ' Sends the key string followed by five Integer identifiers, in the order of the
            ' parameters above.
            Dim results() As Object = Me.Invoke("fcGetDokSchreibBerecht", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID})
            ' CType(Nothing, Boolean) gives False. A response without a value therefore reads
            ' exactly like an explicit False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetDokSchreibBerechtAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer)
            ' Shortcut overload; the result still arrives only through
            ' fcGetDokSchreibBerechtCompleted.
            Me.fcGetDokSchreibBerechtAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetDokSchreibBerechtAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal userState As Object)
            ' The delegate is created once per proxy instance, on first use.
            If (Me.fcGetDokSchreibBerechtOperationCompleted Is Nothing) Then
                Me.fcGetDokSchreibBerechtOperationCompleted = AddressOf Me.OnfcGetDokSchreibBerechtOperationCompleted
            End If
            ' Boxes the five Integer arguments into the array. The order must stay in step with
            ' fcGetDokSchreibBerecht's parameter list.
            Me.InvokeAsync("fcGetDokSchreibBerecht", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID}, Me.fcGetDokSchreibBerechtOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the base-class completion into fcGetDokSchreibBerechtCompleted, keeping the
        ''' Boolean answer inside Results.
        ''' </summary>
        Private Sub OnfcGetDokSchreibBerechtOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetDokSchreibBerechtCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Boolean stays boxed at index 0 of Results until the event-args type reads
                ' it.
                RaiseEvent fcGetDokSchreibBerechtCompleted(Me, New fcGetDokSchreibBerechtCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetDokNew", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetDokNew(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal nP_VerNr As Integer, ByVal sP_DokDatum As String) As Integer
            ' Eight arguments, ending with nP_VerNr and the date as a string. The proxy does no
            ' parsing or checking of sP_DokDatum, so its format is whatever the caller supplies.
            Dim results() As Object = Me.Invoke("fcGetDokNew", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, nP_VerNr, sP_DokDatum})
            ' A Nothing at index 0 becomes 0 under CType. A returned 0 therefore cannot be told
            ' apart from a missing value.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetDokNewAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal nP_VerNr As Integer, ByVal sP_DokDatum As String)
            ' Passes Nothing as userState to the full overload.
            Me.fcGetDokNewAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, nP_VerNr, sP_DokDatum, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetDokNewAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal nP_VerNr As Integer, ByVal sP_DokDatum As String, ByVal userState As Object)
            ' The callback field is set only if it is still empty, so repeated calls do not
            ' allocate new delegates.
            If (Me.fcGetDokNewOperationCompleted Is Nothing) Then
                Me.fcGetDokNewOperationCompleted = AddressOf Me.OnfcGetDokNewOperationCompleted
            End If
            ' Uses the same name and argument order as fcGetDokNew; changing one without the other
            ' breaks the async path.
            Me.InvokeAsync("fcGetDokNew", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, nP_VerNr, sP_DokDatum}, Me.fcGetDokNewOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards the Integer result, still boxed in Results, through fcGetDokNewCompleted.
        ''' </summary>
        Private Sub OnfcGetDokNewOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetDokNewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetDokNewCompleted(Me, New fcGetDokNewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetDokAenderungen", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetDokAenderungen(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer) As Boolean
            ' Same six-argument shape as fcGetDokSchreibBerecht, sent under a different operation
            ' name.
            Dim results() As Object = Me.Invoke("fcGetDokAenderungen", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID})
            ' A missing value converts to False here, the same as an explicit False answer.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetDokAenderungenAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer)
            ' Nothing as userState: completions of overlapping calls cannot be matched to their
            ' callers.
            Me.fcGetDokAenderungenAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetDokAenderungenAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal userState As Object)
            ' The callback is bound lazily and shared by every async call of this operation.
            If (Me.fcGetDokAenderungenOperationCompleted Is Nothing) Then
                Me.fcGetDokAenderungenOperationCompleted = AddressOf Me.OnfcGetDokAenderungenOperationCompleted
            End If
            ' Any parameter added to fcGetDokAenderungen must be added to this array in the same
            ' slot. Otherwise the array no longer lines up with the parameter list the base class
            ' reads.
            Me.InvokeAsync("fcGetDokAenderungen", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID}, Me.fcGetDokAenderungenOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises fcGetDokAenderungenCompleted only when a handler is attached.
        ''' </summary>
        Private Sub OnfcGetDokAenderungenOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetDokAenderungenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the raw Results array, with the Boolean answer at index 0.
                RaiseEvent fcGetDokAenderungenCompleted(Me, New fcGetDokAenderungenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetDokDownloadGesperrt", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetDokDownloadGesperrt(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer) As Boolean
            ' The request carries the same six values as the other Boolean queries in this class.
            Dim results() As Object = Me.Invoke("fcGetDokDownloadGesperrt", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID})
            ' Nothing at index 0 converts to False, which a caller could mistake for an explicit
            ' answer.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetDokDownloadGesperrtAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer)
            ' Forwards to the overload that takes userState.
            Me.fcGetDokDownloadGesperrtAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetDokDownloadGesperrtAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal userState As Object)
            ' The field holds one delegate for all async fcGetDokDownloadGesperrt calls made on
            ' this instance.
            If (Me.fcGetDokDownloadGesperrtOperationCompleted Is Nothing) Then
                Me.fcGetDokDownloadGesperrtOperationCompleted = AddressOf Me.OnfcGetDokDownloadGesperrtOperationCompleted
            End If
            ' Completes on the context captured at this call, not on the thread that performs the
            ' network I/O.
            Me.InvokeAsync("fcGetDokDownloadGesperrt", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID}, Me.fcGetDokDownloadGesperrtOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises fcGetDokDownloadGesperrtCompleted with the Boolean still inside Results.
        ''' </summary>
        Private Sub OnfcGetDokDownloadGesperrtOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetDokDownloadGesperrtCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetDokDownloadGesperrtCompleted(Me, New fcGetDokDownloadGesperrtCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetDokDatum", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetDokDatum(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal nP_VerNr As Integer, ByVal bP_Max As Boolean) As String
            ' bP_Max is boxed as a Boolean and sent next to nP_VerNr. The proxy does not interpret
            ' either value.
            Dim results() As Object = Me.Invoke("fcGetDokDatum", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, nP_VerNr, bP_Max})
            ' Returns the date as a string without parsing it. Nothing comes through as Nothing,
            ' not as an empty string.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetDokDatumAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal nP_VerNr As Integer, ByVal bP_Max As Boolean)
            ' Shortcut overload that supplies Nothing as userState.
            Me.fcGetDokDatumAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, nP_VerNr, bP_Max, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetDokDatumAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal nP_VerNr As Integer, ByVal bP_Max As Boolean, ByVal userState As Object)
            ' The delegate is created on first use only.
            If (Me.fcGetDokDatumOperationCompleted Is Nothing) Then
                Me.fcGetDokDatumOperationCompleted = AddressOf Me.OnfcGetDokDatumOperationCompleted
            End If
            ' Eight arguments, in the order of fcGetDokDatum's parameters.
            Me.InvokeAsync("fcGetDokDatum", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, nP_VerNr, bP_Max}, Me.fcGetDokDatumOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards the string result through fcGetDokDatumCompleted.
        ''' </summary>
        Private Sub OnfcGetDokDatumOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetDokDatumCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetDokDatumCompleted(Me, New fcGetDokDatumCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcInsertDok", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcInsertDok(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_TreeID As Integer, ByVal sP_VerName As String, ByVal sP_VerNameIntern As String, ByVal sP_VerGroesse As String, ByVal nP_VerGroesseIntern As Decimal, ByVal sP_VerEndung As String, ByVal sP_Berecht As String, ByVal sP_Benach As String, ByVal sP_Beschreib As String, ByVal sP_Text1 As String, ByVal sP_Text2 As String, ByVal sP_Text3 As String, ByVal sP_Text4 As String) As Integer
            ' Eighteen positional values. The size travels twice, as the string sP_VerGroesse and
            ' as the Decimal nP_VerGroesseIntern, and nothing on this side checks that the two
            ' agree.
            Dim results() As Object = Me.Invoke("fcInsertDok", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_TreeID, sP_VerName, sP_VerNameIntern, sP_VerGroesse, nP_VerGroesseIntern, sP_VerEndung, sP_Berecht, sP_Benach, sP_Beschreib, sP_Text1, sP_Text2, sP_Text3, sP_Text4})
            ' Returns the Integer from index 0; a Nothing there becomes 0.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcInsertDokAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_TreeID As Integer, ByVal sP_VerName As String, ByVal sP_VerNameIntern As String, ByVal sP_VerGroesse As String, ByVal nP_VerGroesseIntern As Decimal, ByVal sP_VerEndung As String, ByVal sP_Berecht As String, ByVal sP_Benach As String, ByVal sP_Beschreib As String, ByVal sP_Text1 As String, ByVal sP_Text2 As String, ByVal sP_Text3 As String, ByVal sP_Text4 As String)
            ' Passes all eighteen values on, plus Nothing as userState.
            Me.fcInsertDokAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_TreeID, sP_VerName, sP_VerNameIntern, sP_VerGroesse, nP_VerGroesseIntern, sP_VerEndung, sP_Berecht, sP_Benach, sP_Beschreib, sP_Text1, sP_Text2, sP_Text3, sP_Text4, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcInsertDokAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_TreeID As Integer, ByVal sP_VerName As String, ByVal sP_VerNameIntern As String, ByVal sP_VerGroesse As String, ByVal nP_VerGroesseIntern As Decimal, ByVal sP_VerEndung As String, ByVal sP_Berecht As String, ByVal sP_Benach As String, ByVal sP_Beschreib As String, ByVal sP_Text1 As String, ByVal sP_Text2 As String, ByVal sP_Text3 As String, ByVal sP_Text4 As String, ByVal userState As Object)
            ' Lazily binds the completion callback for this operation.
            If (Me.fcInsertDokOperationCompleted Is Nothing) Then
                Me.fcInsertDokOperationCompleted = AddressOf Me.OnfcInsertDokOperationCompleted
            End If
            ' This array literal repeats the one in fcInsertDok. Both must keep the same order,
            ' because the base class serializes this array against fcInsertDok's parameter list.
            Me.InvokeAsync("fcInsertDok", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_TreeID, sP_VerName, sP_VerNameIntern, sP_VerGroesse, nP_VerGroesseIntern, sP_VerEndung, sP_Berecht, sP_Benach, sP_Beschreib, sP_Text1, sP_Text2, sP_Text3, sP_Text4}, Me.fcInsertDokOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Delivers the Integer result through fcInsertDokCompleted.
        ''' </summary>
        Private Sub OnfcInsertDokOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcInsertDokCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results holds the Integer at index 0, still boxed.
                RaiseEvent fcInsertDokCompleted(Me, New fcInsertDokCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcGetDokSize", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetDokSize(ByVal sP_Key As String, ByVal sP_FilePath As String) As Long
            ' Sends only the key and a path string. The path is passed as given and is not
            ' resolved or checked locally.
            Dim results() As Object = Me.Invoke("fcGetDokSize", New Object() {sP_Key, sP_FilePath})
            ' A Long result. A Nothing value converts to 0, so a reported size of 0 and a missing
            ' value look the same.
            Return CType(results(0),Long)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetDokSizeAsync(ByVal sP_Key As String, ByVal sP_FilePath As String)
            ' Forwards to the full overload with Nothing as userState.
            Me.fcGetDokSizeAsync(sP_Key, sP_FilePath, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetDokSizeAsync(ByVal sP_Key As String, ByVal sP_FilePath As String, ByVal userState As Object)
            ' The delegate is bound once and reused by every later async size request.
            If (Me.fcGetDokSizeOperationCompleted Is Nothing) Then
                Me.fcGetDokSizeOperationCompleted = AddressOf Me.OnfcGetDokSizeOperationCompleted
            End If
            ' Two-argument array, matching fcGetDokSize's parameters.
            Me.InvokeAsync("fcGetDokSize", New Object() {sP_Key, sP_FilePath}, Me.fcGetDokSizeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises fcGetDokSizeCompleted with the Long still boxed in Results.
        ''' </summary>
        Private Sub OnfcGetDokSizeOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetDokSizeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcGetDokSizeCompleted(Me, New fcGetDokSizeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcDeleteFile", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcDeleteFile(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal sP_Path As String) As Boolean
            ' Sends three Integer identifiers and the path. Any checks on them happen only on the
            ' service side.
            Dim results() As Object = Me.Invoke("fcDeleteFile", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, sP_Path})
            ' A missing value reads as False, the same as an explicit refusal.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcDeleteFileAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal sP_Path As String)
            ' Nothing as userState means overlapping deletes cannot be matched to their callers on
            ' completion.
            Me.fcDeleteFileAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, sP_Path, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcDeleteFileAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal sP_Path As String, ByVal userState As Object)
            ' The callback field is set only on the first async delete.
            If (Me.fcDeleteFileOperationCompleted Is Nothing) Then
                Me.fcDeleteFileOperationCompleted = AddressOf Me.OnfcDeleteFileOperationCompleted
            End If
            ' Same name and argument order as fcDeleteFile.
            Me.InvokeAsync("fcDeleteFile", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, sP_Path}, Me.fcDeleteFileOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards the Boolean result through fcDeleteFileCompleted.
        ''' </summary>
        Private Sub OnfcDeleteFileOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcDeleteFileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcDeleteFileCompleted(Me, New fcDeleteFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcInsertDokVer", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcInsertDokVer(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal sP_DokName As String, ByVal sP_DokNameIntern As String, ByVal sP_DokGroesse As String, ByVal nP_DokGroesse As Decimal, ByVal sP_DokEndung As String, ByVal sP_Sprache As String) As Integer
            ' Twelve positional values. nP_DokGroesse is a Decimal next to the string
            ' sP_DokGroesse, and the proxy does not compare them.
            Dim results() As Object = Me.Invoke("fcInsertDokVer", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, sP_DokName, sP_DokNameIntern, sP_DokGroesse, nP_DokGroesse, sP_DokEndung, sP_Sprache})
            ' An Integer result; Nothing becomes 0.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcInsertDokVerAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal sP_DokName As String, ByVal sP_DokNameIntern As String, ByVal sP_DokGroesse As String, ByVal nP_DokGroesse As Decimal, ByVal sP_DokEndung As String, ByVal sP_Sprache As String)
            ' Supplies Nothing as userState.
            Me.fcInsertDokVerAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, sP_DokName, sP_DokNameIntern, sP_DokGroesse, nP_DokGroesse, sP_DokEndung, sP_Sprache, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcInsertDokVerAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_ProID As Integer, ByVal nP_DokID As Integer, ByVal sP_DokName As String, ByVal sP_DokNameIntern As String, ByVal sP_DokGroesse As String, ByVal nP_DokGroesse As Decimal, ByVal sP_DokEndung As String, ByVal sP_Sprache As String, ByVal userState As Object)
            ' The delegate is created on first use and shared by all async fcInsertDokVer calls.
            If (Me.fcInsertDokVerOperationCompleted Is Nothing) Then
                Me.fcInsertDokVerOperationCompleted = AddressOf Me.OnfcInsertDokVerOperationCompleted
            End If
            ' The array must mirror fcInsertDokVer's twelve parameters in order.
            Me.InvokeAsync("fcInsertDokVer", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_ProID, nP_DokID, sP_DokName, sP_DokNameIntern, sP_DokGroesse, nP_DokGroesse, sP_DokEndung, sP_Sprache}, Me.fcInsertDokVerOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises fcInsertDokVerCompleted with the Integer inside Results.
        ''' </summary>
        Private Sub OnfcInsertDokVerOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcInsertDokVerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent fcInsertDokVerCompleted(Me, New fcInsertDokVerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.at/fcDarfAlleDokCopys", RequestNamespace:="http://webservice.obvidor.at/", ResponseNamespace:="http://webservice.obvidor.at/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcDarfAlleDokCopys(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal nP_UserID As Integer) As Boolean
            ' Here the order is nP_ProID, nP_FileID, nP_UserID, while fcDokLog sends nP_UserID
            ' before nP_ProID. Callers passing arguments by position must follow this method's own
            ' signature; a mix-up still compiles.
            Dim results() As Object = Me.Invoke("fcDarfAlleDokCopys", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID, nP_UserID})
            ' A Nothing result converts to False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcDarfAlleDokCopysAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal nP_UserID As Integer)
            ' Forwards the six values with Nothing as userState.
            Me.fcDarfAlleDokCopysAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID, nP_UserID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcDarfAlleDokCopysAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FileID As Integer, ByVal nP_UserID As Integer, ByVal userState As Object)
            ' The callback is bound lazily, like every other operation in this class.
            If (Me.fcDarfAlleDokCopysOperationCompleted Is Nothing) Then
                Me.fcDarfAlleDokCopysOperationCompleted = AddressOf Me.OnfcDarfAlleDokCopysOperationCompleted
            End If
            ' The array keeps the ProID, FileID, UserID order of fcDarfAlleDokCopys; reusing the
            ' order from another method here would send identifiers in the wrong slots.
            Me.InvokeAsync("fcDarfAlleDokCopys", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FileID, nP_UserID}, Me.fcDarfAlleDokCopysOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
