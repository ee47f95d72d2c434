' Acts as a client-side SOAP proxy: calls made through this class go over HTTP to the
' PhoneServiceSoap binding, and the inherited SoapHttpClientProtocol handles serialization and
' transport. The endpoint address comes from application settings at construction. A long list of
' SendOrPostCallback fields gives each remote operation its own slot for an asynchronous
' completion callback, alongside events such as fcDeleteFehlCompleted. The Url and
' UseDefaultCredentials properties shadow the base ones and share one flag, so moving from a local
' file-system endpoint to a remote one can undo credentials that were switched on automatically,
' but not ones a caller set through this class's property.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ObvidorPhoneWebService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="PhoneServiceSoap", [Namespace]:="http://webservice.obvidor.example/")>  _
    Partial Public Class PhoneService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Callback slot for the asynchronous completion of fcDeleteFehl, paired by name with the
        ''' fcDeleteFehlCompleted event declared at the end of the class; every field down to
        ''' fcUpdateFehlArtOperationCompleted follows the same one-field-per-operation naming, so a
        ''' new remote operation needs its own field here.
        ''' </summary>
        Private fcDeleteFehlOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcDeleteFehlFotoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetProFavOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetDokProOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetDokTreeAllOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetDokTreeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetDokOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetDokAllOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetNewestDokOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetDokKommOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetDokKommAllOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetNewDokNameOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcDokLogOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetDokSchreibBerechtOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetDokNewOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetDokAenderungenOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetDokDownloadGesperrtOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetDokDatumOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcInsertDokOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetDokSizeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcDeleteFileOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcInsertDokVerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcDarfAlleDokCopysOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetDokCopyIDsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetIfDokCopyVorhandenOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcInsertDokKommOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcUpdateDokKommOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcDeleteDokKommOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcUpdateDokVerNameOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcUpdateDokBeschreibOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcUpdateDokTextOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcDeleteDokOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetProBeteiligtOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetTexteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcInsertTextOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcUpdateTextOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcDeleteTextOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetTextBerechtOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcPersBenachOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcSendFehlMailOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcOkOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetDBNrOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetManIDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetFolderPathOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetUserIDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetLizenzAblaufOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetFehlVersOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetFehlVersSignOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetLizenzModuleOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcDocInfoTextsEnabledOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetDokZusatzTexteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetUserProOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetUsers_mitEinschraenkungOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetUsersOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetKonOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetVerteilOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetVerteilUserOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcInsertKonOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcInsertUserProOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcUpdateUserAnredeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcUpdateUserVornameOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcUpdateUserNachnameOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcUpdateUserFirmaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcUpdateUserTelOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcUpdateUserMobilOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcUpdateUserEmailOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcUpdateUserFaxOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcUpdateUserStrasseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcUpdateUserPlzOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcUpdateUserOrtOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcUpdateUserLandOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcUpdateUserInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcUpdateUserHomepageOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcUpdateUserSkypeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcDeleteKonOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcRemoveKonFromVerteilerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetGewerkVersOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetGewerkGroupOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetGewerkeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetFehlFotoDeleteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetFehlFotoDeleteMaxOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetFehlTreeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetFehlTreeAllOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetFehlProOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetFehlOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetFehlAllOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcIsFehlFotoUpToDateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetFehlFotoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetFehlFotoAllOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetFehlKommOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetFehlKommAllOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcInsertFehlKommOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcUpdateFehlKommOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcDeleteFehlKommOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcInsertFehlOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcInsertFehlFotoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcFehlFotoVorhandenOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcUpdateFehlFotoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetFileLizOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcUpdateFehlTitelOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcUpdateFehlBeschreibOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcUpdateFehlZustaendigOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcUpdateFehlAusfuehrendOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcUpdateFehlPersonOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcUpdateFehlGewerkOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcUpdateFehlStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcUpdateFehlErledigBisOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcUpdateFehlPriorityOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcUpdateFehlArtOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True when UseDefaultCredentials counts as a caller's choice, False when it was switched
        ''' on automatically for a local endpoint; the Url setter only turns default credentials off
        ''' while this is False, which is also its default value before the constructor sets it.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' Visual Basic requires the base constructor call as the first statement; it
            ' initializes the SoapHttpClientProtocol state that the following assignments change.
            MyBase.New
            ' Assigns through the shadowing Url setter rather than the base property; at this
            ' point useDefaultCredentialsSetExplicitly still holds its default False, so the
            ' setter's credential reset depends only on the local/remote checks of the old and new
            ' address.
            Me.Url = My.MySettings.Default.WinClientWPF_ObvidorPhoneWebService_PhoneService
            ' For a local file-system endpoint, default credentials are enabled automatically and
            ' the flag is left False to mark them as automatic, so a later move to a remote Url
            ' may turn them off again.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Goes through the shadowing property, whose setter sets the flag to True; the
                ' next line must come after it to put the flag back to False, otherwise the
                ' automatic choice would look like a caller's choice.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A remote endpoint at startup counts as an explicit credential choice, which
                ' stops the Url setter from ever changing UseDefaultCredentials later, even if the
                ' address is switched to a local one and back.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows hides the base Url instead of overriding it, so this logic runs only when the
        ''' object is used through a PhoneService reference; an assignment through a
        ''' SoapHttpClientProtocol-typed reference goes straight to the base property and skips the
        ''' credential reset.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Example: constructed with a local address, so UseDefaultCredentials is True and
                ' the flag False; assigning a remote http address then makes all three tests true
                ' and default credentials are turned off before the address changes. Had the
                ' caller set UseDefaultCredentials through this class, the flag would be True and
                ' their setting would carry over.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the flag stays False; going through the
                    ' shadowing UseDefaultCredentials setter here would record this automatic
                    ' reset as a caller's choice.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new address is stored only after the check, because the check must read the
                ' old address from MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property so that any assignment through this class, even one repeating
        ''' the current value, marks the credential setting as explicit and keeps the Url setter
        ''' from overriding it.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Set after the base value is written; the only place in this class that puts the
                ' flag back to False is the constructor's local branch, so once a caller has
                ' chosen, later Url changes leave that choice alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event fcDeleteFehlCompleted As fcDeleteFehlCompletedEventHandler
    End Class
    
End Namespace
