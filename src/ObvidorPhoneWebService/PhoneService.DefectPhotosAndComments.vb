' Client-side SOAP proxy calls for defect photos and defect comments, where each remote operation
' is exposed as a blocking function plus Async overloads. The blocking function hands its
' arguments to the inherited Invoke. Invoke serializes them in declared order into a wrapped,
' literal SOAP request and returns the response values as an object array whose first item is the
' return value. The Async overloads without userState forward Nothing to the full overload. The
' full overload creates one callback delegate per operation on first use and starts InvokeAsync,
' and on completion a private On...OperationCompleted handler wraps the outcome in typed event
' args and raises the matching Completed event. The operation name string given to Invoke and
' InvokeAsync must equal the name of a proxy method carrying the SoapDocumentMethod attribute,
' because the base class looks up the serialization metadata by that name.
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
        Public Overloads Sub fcIsFehlFotoUpToDateAsync(ByVal key As String, ByVal dbNr As Integer, ByVal clientID As Integer, ByVal proID As Integer, ByVal defectID As Integer, ByVal imageID As Integer, ByVal hash As String, ByVal userState As Object)
            ' The completion delegate is created on the first asynchronous call and kept in the
            ' field, so later calls reuse it instead of allocating a new delegate every time.
            If (Me.fcIsFehlFotoUpToDateOperationCompleted Is Nothing) Then
                Me.fcIsFehlFotoUpToDateOperationCompleted = AddressOf Me.OnfcIsFehlFotoUpToDateOperationCompleted
            End If
            ' The argument array must follow the parameter order of the proxy method named
            ' fcIsFehlFotoUpToDate, because the base class pairs values with parameters by
            ' position. Swapping two Integer ids here would compile but send wrong data. The
            ' userState is handed back untouched in the completed event so that concurrent calls
            ' can be told apart.
            Me.InvokeAsync("fcIsFehlFotoUpToDate", New Object() {key, dbNr, clientID, proID, defectID, imageID, hash}, Me.fcIsFehlFotoUpToDateOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This runs when InvokeAsync finishes. If a synchronization context was captured when the
        ''' call began, such as a UI thread, the base class posts this callback there, so handlers
        ''' run on the thread that started the call.
        ''' </summary>
        Private Sub OnfcIsFehlFotoUpToDateOperationCompleted(ByVal arg As Object)
            ' Tests the backing field that Visual Basic generates for the event. With no
            ' subscriber, the outcome is dropped without building event args, including any error
            ' the call produced.
            If (Not (Me.fcIsFehlFotoUpToDateCompletedEvent) Is Nothing) Then
                ' The base class delivers an InvokeCompletedEventArgs as the untyped argument. Its
                ' Results array is the same array the blocking call would return, and Error is
                ' filled instead of an exception being thrown.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Failure and cancellation travel in the event args rather than as exceptions, so
                ' subscribers need to look at Error and Cancelled before using any result value.
                RaiseEvent fcIsFehlFotoUpToDateCompleted(Me, New fcIsFehlFotoUpToDateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcGetFehlFoto", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetFehlFoto(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_UserID As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Invoke blocks the calling thread until the response arrives. A SOAP fault from the
            ' server surfaces as a SoapException and a transport failure as a WebException, so no
            ' value is returned in those cases.
            Dim results() As Object = Me.Invoke("fcGetFehlFoto", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_UserID})
            ' The response element is typed base64Binary, so the XML serializer has already
            ' decoded the base64 text into a byte array by the time index 0 is cast.
            Return CType(results(0),Byte())
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetFehlFotoAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_UserID As Integer)
            ' Passing Nothing as userState means completed events for overlapping fcGetFehlFoto
            ' calls carry no state to tell them apart.
            Me.fcGetFehlFotoAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_UserID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetFehlFotoAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_UserID As Integer, ByVal userState As Object)
            ' If two threads race through this check, each assigns a delegate pointing at the same
            ' handler, so whichever assignment wins behaves identically.
            If (Me.fcGetFehlFotoOperationCompleted Is Nothing) Then
                Me.fcGetFehlFotoOperationCompleted = AddressOf Me.OnfcGetFehlFotoOperationCompleted
            End If
            ' Returns at once; the request runs in the background and its outcome arrives through
            ' OnfcGetFehlFotoOperationCompleted below.
            Me.InvokeAsync("fcGetFehlFoto", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_UserID}, Me.fcGetFehlFotoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for fcGetFehlFoto; it only translates the untyped callback argument
        ''' into the typed event.
        ''' </summary>
        Private Sub OnfcGetFehlFotoOperationCompleted(ByVal arg As Object)
            If (Not (Me.fcGetFehlFotoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Results array is passed through whole, so the decoded bytes remain its first
                ' element for the typed event args to expose.
                RaiseEvent fcGetFehlFotoCompleted(Me, New fcGetFehlFotoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcGetFehlFotoAll", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetFehlFotoAll(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Same request shape as fcGetFehlFoto except that no project id is sent and
            ' nP_SynchData occupies the fifth position. The client does not interpret this
            ' integer; it is serialized as a plain int element.
            Dim results() As Object = Me.Invoke("fcGetFehlFotoAll", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData})
            ' The whole response body is deserialized in memory before this cast returns, so a
            ' large payload is held completely as one byte array.
            Return CType(results(0),Byte())
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetFehlFotoAllAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer)
            ' Forwards with Nothing as userState, so the completed event for this call carries no
            ' caller state.
            Me.fcGetFehlFotoAllAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetFehlFotoAllAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer, ByVal userState As Object)
            ' Shares the same lazy delegate set-up as the other operations; the field is specific
            ' to fcGetFehlFotoAll so its completions never reach another operation's handler.
            If (Me.fcGetFehlFotoAllOperationCompleted Is Nothing) Then
                Me.fcGetFehlFotoAllOperationCompleted = AddressOf Me.OnfcGetFehlFotoAllOperationCompleted
            End If
            ' Argument order must match fcGetFehlFotoAll's parameter list, with nP_UserID before
            ' nP_SynchData, because the values are matched to parameters by position.
            Me.InvokeAsync("fcGetFehlFotoAll", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData}, Me.fcGetFehlFotoAllOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcGetFehlFotoAllOperationCompleted(ByVal arg As Object)
            ' Without subscribers to fcGetFehlFotoAllCompleted, the downloaded bytes are
            ' discarded.
            If (Not (Me.fcGetFehlFotoAllCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState are copied from the base event args so
                ' subscribers see the same outcome data the base class recorded.
                RaiseEvent fcGetFehlFotoAllCompleted(Me, New fcGetFehlFotoAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcGetFehlKomm", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetFehlKomm(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_UserID As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' The parameter list mirrors fcGetFehlFoto exactly. Only the operation name and
            ' therefore the SOAP action differ, so the server distinguishes the two calls by name
            ' alone.
            Dim results() As Object = Me.Invoke("fcGetFehlKomm", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_UserID})
            ' The comment data comes back as base64-decoded bytes, not as text; any string
            ' decoding is left to the caller.
            Return CType(results(0),Byte())
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetFehlKommAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_UserID As Integer)
            ' Convenience overload; it supplies Nothing for userState and otherwise passes every
            ' argument straight through.
            Me.fcGetFehlKommAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_UserID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetFehlKommAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_UserID As Integer, ByVal userState As Object)
            ' Creates the fcGetFehlKomm completion delegate once and keeps it for later calls.
            If (Me.fcGetFehlKommOperationCompleted Is Nothing) Then
                Me.fcGetFehlKommOperationCompleted = AddressOf Me.OnfcGetFehlKommOperationCompleted
            End If
            ' The operation name string must stay identical to the one in the blocking
            ' fcGetFehlKomm, or the base class would look up different metadata.
            Me.InvokeAsync("fcGetFehlKomm", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_UserID}, Me.fcGetFehlKommOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcGetFehlKommOperationCompleted(ByVal arg As Object)
            ' Skips building event args when nobody listens to fcGetFehlKommCompleted.
            If (Not (Me.fcGetFehlKommCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised on the captured synchronization context when one exists, so UI code can
                ' handle the result directly.
                RaiseEvent fcGetFehlKommCompleted(Me, New fcGetFehlKommCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcGetFehlKommAll", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcGetFehlKommAll(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Like fcGetFehlFotoAll, this sends no project id and adds nP_SynchData last; the five
            ' values go out in exactly this order.
            Dim results() As Object = Me.Invoke("fcGetFehlKommAll", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData})
            ' Index 0 is the only return value for this operation, because the method has no ByRef
            ' parameters that would add further entries to results.
            Return CType(results(0),Byte())
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcGetFehlKommAllAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer)
            ' Supplies Nothing as userState and defers to the full overload below.
            Me.fcGetFehlKommAllAsync(sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcGetFehlKommAllAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_UserID As Integer, ByVal nP_SynchData As Integer, ByVal userState As Object)
            ' Delegate set-up specific to fcGetFehlKommAll; each operation keeps its own field so
            ' completions are routed to the right event.
            If (Me.fcGetFehlKommAllOperationCompleted Is Nothing) Then
                Me.fcGetFehlKommAllOperationCompleted = AddressOf Me.OnfcGetFehlKommAllOperationCompleted
            End If
            ' Starts the call without waiting; exceptions from the transport appear later in the
            ' event's Error rather than here.
            Me.InvokeAsync("fcGetFehlKommAll", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_UserID, nP_SynchData}, Me.fcGetFehlKommAllOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcGetFehlKommAllOperationCompleted(ByVal arg As Object)
            ' Without subscribers to fcGetFehlKommAllCompleted, the completion is silently
            ' dropped.
            If (Not (Me.fcGetFehlKommAllCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the untyped results so subscribers get a typed
                ' fcGetFehlKommAllCompletedEventArgs.
                RaiseEvent fcGetFehlKommAllCompleted(Me, New fcGetFehlKommAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcInsertFehlKomm", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcInsertFehlKomm(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_KommText As String, ByVal bP_Intern As Boolean) As Integer
            ' Adds a comment to the defect given by nP_FehlID. The text and the bP_Intern flag
            ' follow the user id, and bP_Intern is serialized as an xs:boolean element.
            Dim results() As Object = Me.Invoke("fcInsertFehlKomm", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_KommText, bP_Intern})
            ' The server's integer is returned to the caller unchanged; any meaning of particular
            ' values is left to the caller.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcInsertFehlKommAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_KommText As String, ByVal bP_Intern As Boolean)
            ' Forwards all eight values plus Nothing as userState.
            Me.fcInsertFehlKommAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_KommText, bP_Intern, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcInsertFehlKommAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_KommText As String, ByVal bP_Intern As Boolean, ByVal userState As Object)
            ' Creates the fcInsertFehlKomm completion delegate on first use only.
            If (Me.fcInsertFehlKommOperationCompleted Is Nothing) Then
                Me.fcInsertFehlKommOperationCompleted = AddressOf Me.OnfcInsertFehlKommOperationCompleted
            End If
            ' Eight values in the same order as the blocking fcInsertFehlKomm; reordering
            ' sP_KommText and bP_Intern would break serialization, since each is paired with its
            ' parameter by position.
            Me.InvokeAsync("fcInsertFehlKomm", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_KommText, bP_Intern}, Me.fcInsertFehlKommOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcInsertFehlKommOperationCompleted(ByVal arg As Object)
            ' No subscriber means the integer returned by the server is discarded.
            If (Not (Me.fcInsertFehlKommCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The integer stays boxed in the Results array until the typed event args hand it
                ' out.
                RaiseEvent fcInsertFehlKommCompleted(Me, New fcInsertFehlKommCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcUpdateFehlKomm", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcUpdateFehlKomm(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal nP_KommNr As Integer, ByVal sP_KommText As String, ByVal bP_Intern As Boolean) As Boolean
            ' nP_KommNr sits after nP_UserID and before the text. For example, a call for comment
            ' 3 by user 12 sends 12 then 3, so swapping the two Integer arguments compiles but
            ' targets the wrong comment.
            Dim results() As Object = Me.Invoke("fcUpdateFehlKomm", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, nP_KommNr, sP_KommText, bP_Intern})
            ' The Boolean comes back boxed in results and is unboxed here; a SOAP fault raises an
            ' exception instead of returning False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcUpdateFehlKommAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal nP_KommNr As Integer, ByVal sP_KommText As String, ByVal bP_Intern As Boolean)
            ' Forwards nine arguments and Nothing as userState.
            Me.fcUpdateFehlKommAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, nP_KommNr, sP_KommText, bP_Intern, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcUpdateFehlKommAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal nP_KommNr As Integer, ByVal sP_KommText As String, ByVal bP_Intern As Boolean, ByVal userState As Object)
            ' Lazily creates the fcUpdateFehlKomm completion delegate.
            If (Me.fcUpdateFehlKommOperationCompleted Is Nothing) Then
                Me.fcUpdateFehlKommOperationCompleted = AddressOf Me.OnfcUpdateFehlKommOperationCompleted
            End If
            ' Nine values in the same order as the blocking fcUpdateFehlKomm.
            Me.InvokeAsync("fcUpdateFehlKomm", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, nP_KommNr, sP_KommText, bP_Intern}, Me.fcUpdateFehlKommOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcUpdateFehlKommOperationCompleted(ByVal arg As Object)
            ' Builds event args only when fcUpdateFehlKommCompleted has a subscriber.
            If (Not (Me.fcUpdateFehlKommCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Subscribers must check Error first, because a failed call still raises this
                ' event.
                RaiseEvent fcUpdateFehlKommCompleted(Me, New fcUpdateFehlKommCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcDeleteFehlKomm", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcDeleteFehlKomm(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal nP_KommNr As Integer) As Boolean
            ' Identifies the comment by the same ids as fcUpdateFehlKomm, with nP_KommNr last and
            ' no text or flag.
            Dim results() As Object = Me.Invoke("fcDeleteFehlKomm", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, nP_KommNr})
            ' A SOAP fault surfaces as an exception rather than as a False result.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcDeleteFehlKommAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal nP_KommNr As Integer)
            ' Supplies Nothing for userState to the full overload.
            Me.fcDeleteFehlKommAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, nP_KommNr, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcDeleteFehlKommAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal nP_KommNr As Integer, ByVal userState As Object)
            ' Lazily creates the fcDeleteFehlKomm completion delegate.
            If (Me.fcDeleteFehlKommOperationCompleted Is Nothing) Then
                Me.fcDeleteFehlKommOperationCompleted = AddressOf Me.OnfcDeleteFehlKommOperationCompleted
            End If
            ' Seven values in blocking-method order; the call returns before the server acts.
            Me.InvokeAsync("fcDeleteFehlKomm", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, nP_KommNr}, Me.fcDeleteFehlKommOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcDeleteFehlKommOperationCompleted(ByVal arg As Object)
            ' Drops the result when nobody listens to fcDeleteFehlKommCompleted.
            If (Not (Me.fcDeleteFehlKommCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the base outcome on unchanged inside the typed event args.
                RaiseEvent fcDeleteFehlKommCompleted(Me, New fcDeleteFehlKommCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcInsertFehl", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcInsertFehl(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_UserID As Integer, ByVal nP_TreeID As Integer, ByVal sP_fehl_titel As String, ByVal sP_fehl_priority As String, ByVal dtP_fehl_erledig_bis As Date, ByVal sP_fehl_status As String, ByVal nP_fehl_gewerk As Integer, ByVal nP_fehl_zustaendig As Integer, ByVal nP_fehl_ausfuehrend As Integer, ByVal nP_fehl_person As Integer, ByVal sP_fehl_beschreib As String, ByVal sP_fehl_art As String, ByVal nP_fehl_kunde As Integer, ByVal sP_fehl_kunde_zusatz As String, ByVal sP_fehl_kunde_oewg As String, ByVal sP_fehl_OSP_intervall As String) As Integer
            ' Sends twenty values in declared order. dtP_fehl_erledig_bis is a Date value type, so
            ' it is always serialized as an xs:dateTime element even when left at its default
            ' value. The many adjacent String and Integer parameters make positional mistakes
            ' easy, and the compiler cannot catch them.
            Dim results() As Object = Me.Invoke("fcInsertFehl", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_UserID, nP_TreeID, sP_fehl_titel, sP_fehl_priority, dtP_fehl_erledig_bis, sP_fehl_status, nP_fehl_gewerk, nP_fehl_zustaendig, nP_fehl_ausfuehrend, nP_fehl_person, sP_fehl_beschreib, sP_fehl_art, nP_fehl_kunde, sP_fehl_kunde_zusatz, sP_fehl_kunde_oewg, sP_fehl_OSP_intervall})
            ' Returns the server's integer unchanged; nothing on the client checks it.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcInsertFehlAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_UserID As Integer, ByVal nP_TreeID As Integer, ByVal sP_fehl_titel As String, ByVal sP_fehl_priority As String, ByVal dtP_fehl_erledig_bis As Date, ByVal sP_fehl_status As String, ByVal nP_fehl_gewerk As Integer, ByVal nP_fehl_zustaendig As Integer, ByVal nP_fehl_ausfuehrend As Integer, ByVal nP_fehl_person As Integer, ByVal sP_fehl_beschreib As String, ByVal sP_fehl_art As String, ByVal nP_fehl_kunde As Integer, ByVal sP_fehl_kunde_zusatz As String, ByVal sP_fehl_kunde_oewg As String, ByVal sP_fehl_OSP_intervall As String)
            ' Forwards all twenty values and Nothing as userState; keep the order identical to the
            ' overload below when changing parameters.
            Me.fcInsertFehlAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_UserID, nP_TreeID, sP_fehl_titel, sP_fehl_priority, dtP_fehl_erledig_bis, sP_fehl_status, nP_fehl_gewerk, nP_fehl_zustaendig, nP_fehl_ausfuehrend, nP_fehl_person, sP_fehl_beschreib, sP_fehl_art, nP_fehl_kunde, sP_fehl_kunde_zusatz, sP_fehl_kunde_oewg, sP_fehl_OSP_intervall, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcInsertFehlAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_UserID As Integer, ByVal nP_TreeID As Integer, ByVal sP_fehl_titel As String, ByVal sP_fehl_priority As String, ByVal dtP_fehl_erledig_bis As Date, ByVal sP_fehl_status As String, ByVal nP_fehl_gewerk As Integer, ByVal nP_fehl_zustaendig As Integer, ByVal nP_fehl_ausfuehrend As Integer, ByVal nP_fehl_person As Integer, ByVal sP_fehl_beschreib As String, ByVal sP_fehl_art As String, ByVal nP_fehl_kunde As Integer, ByVal sP_fehl_kunde_zusatz As String, ByVal sP_fehl_kunde_oewg As String, ByVal sP_fehl_OSP_intervall As String, ByVal userState As Object)
            ' Lazily creates the fcInsertFehl completion delegate.
            If (Me.fcInsertFehlOperationCompleted Is Nothing) Then
                Me.fcInsertFehlOperationCompleted = AddressOf Me.OnfcInsertFehlOperationCompleted
            End If
            ' The array repeats the twenty arguments of the blocking fcInsertFehl in the same
            ' order.
            Me.InvokeAsync("fcInsertFehl", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_UserID, nP_TreeID, sP_fehl_titel, sP_fehl_priority, dtP_fehl_erledig_bis, sP_fehl_status, nP_fehl_gewerk, nP_fehl_zustaendig, nP_fehl_ausfuehrend, nP_fehl_person, sP_fehl_beschreib, sP_fehl_art, nP_fehl_kunde, sP_fehl_kunde_zusatz, sP_fehl_kunde_oewg, sP_fehl_OSP_intervall}, Me.fcInsertFehlOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcInsertFehlOperationCompleted(ByVal arg As Object)
            ' Skips building event args when fcInsertFehlCompleted has no subscribers.
            If (Not (Me.fcInsertFehlCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args wrap the same Results array, so the integer remains its first
                ' element.
                RaiseEvent fcInsertFehlCompleted(Me, New fcInsertFehlCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcInsertFehlFoto", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcInsertFehlFoto(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_File As String, ByVal sP_Endung As String, ByVal bP_Intern As Boolean, ByVal sP_FotoName As String) As Integer
            ' sP_File is declared as String, so its content is sent as escaped XML text rather
            ' than as a base64Binary element. The file extension in sP_Endung and the bP_Intern
            ' flag are separate elements.
            Dim results() As Object = Me.Invoke("fcInsertFehlFoto", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_File, sP_Endung, bP_Intern, sP_FotoName})
            ' The server's integer result is unboxed and returned without interpretation.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcInsertFehlFotoAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_File As String, ByVal sP_Endung As String, ByVal bP_Intern As Boolean, ByVal sP_FotoName As String)
            ' Supplies Nothing as userState to the full overload.
            Me.fcInsertFehlFotoAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_File, sP_Endung, bP_Intern, sP_FotoName, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcInsertFehlFotoAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_File As String, ByVal sP_Endung As String, ByVal bP_Intern As Boolean, ByVal sP_FotoName As String, ByVal userState As Object)
            ' Lazily creates the fcInsertFehlFoto completion delegate.
            If (Me.fcInsertFehlFotoOperationCompleted Is Nothing) Then
                Me.fcInsertFehlFotoOperationCompleted = AddressOf Me.OnfcInsertFehlFotoOperationCompleted
            End If
            ' Ten values in blocking-method order. A large sP_File string is serialized into the
            ' request body in full.
            Me.InvokeAsync("fcInsertFehlFoto", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_File, sP_Endung, bP_Intern, sP_FotoName}, Me.fcInsertFehlFotoOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcInsertFehlFotoOperationCompleted(ByVal arg As Object)
            ' Without subscribers to fcInsertFehlFotoCompleted, the result and any error are
            ' dropped.
            If (Not (Me.fcInsertFehlFotoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised on the captured synchronization context when one exists.
                RaiseEvent fcInsertFehlFotoCompleted(Me, New fcInsertFehlFotoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcFehlFotoVorhanden", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcFehlFotoVorhanden(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_File As String, ByVal sP_Endung As String) As Boolean
            ' Takes the same first eight values as fcInsertFehlFoto, without the intern flag and
            ' photo name, so both can be fed from one set of variables.
            Dim results() As Object = Me.Invoke("fcFehlFotoVorhanden", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_File, sP_Endung})
            ' Unboxes the Boolean answer; a fault raises an exception instead of yielding False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcFehlFotoVorhandenAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_File As String, ByVal sP_Endung As String)
            ' Forwards eight values with Nothing as userState.
            Me.fcFehlFotoVorhandenAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_File, sP_Endung, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub fcFehlFotoVorhandenAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_UserID As Integer, ByVal sP_File As String, ByVal sP_Endung As String, ByVal userState As Object)
            ' Lazily creates the fcFehlFotoVorhanden completion delegate.
            If (Me.fcFehlFotoVorhandenOperationCompleted Is Nothing) Then
                Me.fcFehlFotoVorhandenOperationCompleted = AddressOf Me.OnfcFehlFotoVorhandenOperationCompleted
            End If
            ' Eight values in blocking-method order, sent in the background.
            Me.InvokeAsync("fcFehlFotoVorhanden", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_UserID, sP_File, sP_Endung}, Me.fcFehlFotoVorhandenOperationCompleted, userState)
        End Sub
        
        Private Sub OnfcFehlFotoVorhandenOperationCompleted(ByVal arg As Object)
            ' Builds event args only when fcFehlFotoVorhandenCompleted has a subscriber.
            If (Not (Me.fcFehlFotoVorhandenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Subscribers read the Boolean from the typed args after checking Error and
                ' Cancelled.
                RaiseEvent fcFehlFotoVorhandenCompleted(Me, New fcFehlFotoVorhandenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.obvidor.example/fcUpdateFehlFoto", RequestNamespace:="http://webservice.obvidor.example/", ResponseNamespace:="http://webservice.obvidor.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function fcUpdateFehlFoto(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_FotoNr As Integer, ByVal nP_UserID As Integer, ByVal sP_File As String, ByVal sP_Endung As String) As Boolean
            ' Unlike fcUpdateFehlKomm, the item number nP_FotoNr comes before nP_UserID here. For
            ' example, photo 2 by user 12 sends 2 then 12, and mixing up the two orders sends the
            ' ids to the wrong parameters.
            Dim results() As Object = Me.Invoke("fcUpdateFehlFoto", New Object() {sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_FotoNr, nP_UserID, sP_File, sP_Endung})
            ' Unboxes the Boolean from index 0 of the response values.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub fcUpdateFehlFotoAsync(ByVal sP_Key As String, ByVal nP_DBNr As Integer, ByVal nP_ManID As Integer, ByVal nP_ProID As Integer, ByVal nP_FehlID As Integer, ByVal nP_FotoNr As Integer, ByVal nP_UserID As Integer, ByVal sP_File As String, ByVal sP_Endung As String)
            ' Passes Nothing as userState to the overload that takes one, adding no behaviour of
            ' its own.
            Me.fcUpdateFehlFotoAsync(sP_Key, nP_DBNr, nP_ManID, nP_ProID, nP_FehlID, nP_FotoNr, nP_UserID, sP_File, sP_Endung, Nothing)
        End Sub
        
    End Class
    
End Namespace
