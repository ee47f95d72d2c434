' Acts as a client for a SOAP web service: the class derives from the framework's SOAP HTTP
' client, so calls are serialized and sent to the address held in Url. The constructor reads that
' address from application settings and decides whether default Windows credentials apply. The
' shadowed Url and UseDefaultCredentials properties share the private flag
' useDefaultCredentialsSetExplicitly, so that an automatic credential choice is undone when the
' address moves away from a local one, while a caller's explicit choice is kept. The
' SendOrPostCallback fields and Completed events are declared for asynchronous calls, named after
' the service operations.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ObvidorWebService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServiceSoap", [Namespace]:="http://webservice.obvidor.example/")>  _
    Partial Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each SendOrPostCallback field is named after one service operation; such a delegate
        ''' takes a single Object argument, the form the framework uses to post a completion back to
        ''' the caller's synchronization context.
        ''' </summary>
        Private fcGetPermissionsOfFolderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetPermissionsOfDocumentOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetNotificationsOfDocumentOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetVirtualFilePathOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetCreateFilePermissionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetWriteDefectPermissionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetUserDataOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetDocumentDataOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcFindFilesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcDeleteDocumentOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcHasReadPermissionForDocumentOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcDeleteFolderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetDocumentPackagesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcAddToDocumentPackageOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcOkOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetDBNrOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetManIDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetManSSLOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetUserIDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetDokBerechtOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetDokPfadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetDokNameInternOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetDokNameExternOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetDokNewOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetDokEndungOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetDokDatumOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetDokAutorOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetDokSizeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetFolderPathOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetNewDokNameOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcDeleteFileOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcInsertDokVerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcUpdateDokVerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcDokLogOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetDokLizOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetMaxUploadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetMinUploadZeitOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcInsertDokOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcBenachrichtigeBenutzerNewFileMitGleicherFirmaHinweisOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcBenachrichtigeBenutzerNewFileOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcMerkeBenachrichtigungOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetFolderAddBerechtOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetFolderAddBerechtNeuOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetFolderAddBerechtDetailOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcAddTreeNodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcSetDokSicherheitsCheckOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcReSetDokSicherheitsCheckOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetDokSicherheitsCheckOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcCheckTreeIDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetIfDokCopyVorhandenOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetProNameOfIDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcDarfAlleDokCopysOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetDokCopyIDsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcFehlFotoVorhandenOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcInsertFehlFotoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetUserGroupsOfProjectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetUsersOfProjectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private fcGetUsersOfGroupOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether the caller chose UseDefaultCredentials; it is False only while the
        ''' constructor's automatic choice for a local address is still in force, and the Url setter
        ''' relies on it to decide whether it may reset that choice.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Me.Url goes through the shadowed setter below, which consults the previous base
            ' address before storing this one.
            Me.Url = My.MySettings.Default.WinClientWPF_ObvidorWebService_Service
            ' A local address turns default credentials on and marks the choice as automatic (flag
            ' False); any other address sets the flag True, which leaves UseDefaultCredentials
            ' unchanged and only stops the Url setter from switching credentials off later.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' The shadowed setter used here sets the flag to True as a side effect, so the
                ' next line must follow it to mark the choice as automatic again.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are dropped only when all three hold: the old address was
                ' local, the credential choice was automatic, and the new address is not local.
                ' Example: built with a local address (credentials on, flag False) and then
                ' assigned a remote one, credentials go off; had the caller set
                ' UseDefaultCredentials in between, they would stay as set.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' MyBase is written directly so the flag stays False; going through the
                    ' shadowed property would mark this automatic reset as an explicit choice.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The test above must read MyBase.Url before this assignment, because it compares
                ' the old address with the new value.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows, not Overrides: the flag is tracked only when the property is reached through a
        ''' Service-typed reference, while a reference typed as the base class writes the base
        ''' property directly and leaves the flag untouched.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any assignment, even one that repeats the current value, makes the choice
                ' explicit, so later Url changes no longer alter the credentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each Completed event has its own handler delegate type; subscribers attach here to
        ''' receive the outcome of the matching asynchronous operation rather than waiting on the
        ''' call.
        ''' </summary>
        Public Event fcGetPermissionsOfFolderCompleted As fcGetPermissionsOfFolderCompletedEventHandler
        
        Public Event fcGetPermissionsOfDocumentCompleted As fcGetPermissionsOfDocumentCompletedEventHandler
        
        Public Event fcGetNotificationsOfDocumentCompleted As fcGetNotificationsOfDocumentCompletedEventHandler
        
        Public Event fcGetVirtualFilePathCompleted As fcGetVirtualFilePathCompletedEventHandler
        
        Public Event fcGetCreateFilePermissionCompleted As fcGetCreateFilePermissionCompletedEventHandler
        
        Public Event fcGetWriteDefectPermissionCompleted As fcGetWriteDefectPermissionCompletedEventHandler
        
        Public Event fcGetUserDataCompleted As fcGetUserDataCompletedEventHandler
        
        Public Event fcGetDocumentDataCompleted As fcGetDocumentDataCompletedEventHandler
        
        Public Event fcFindFilesCompleted As fcFindFilesCompletedEventHandler
        
        Public Event fcDeleteDocumentCompleted As fcDeleteDocumentCompletedEventHandler
        
    End Class
    
End Namespace
