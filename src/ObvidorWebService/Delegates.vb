Option Strict Off
Option Explicit On

Namespace ObvidorWebService

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcHasReadPermissionForDocumentCompletedEventHandler(ByVal sender As Object, ByVal e As fcHasReadPermissionForDocumentCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcDeleteFolderCompletedEventHandler(ByVal sender As Object, ByVal e As fcDeleteFolderCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetDocumentPackagesCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetDocumentPackagesCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcAddToDocumentPackageCompletedEventHandler(ByVal sender As Object, ByVal e As fcAddToDocumentPackageCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcOkCompletedEventHandler(ByVal sender As Object, ByVal e As fcOkCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetDBNrCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetDBNrCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetManIDCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetManIDCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetManSSLCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetManSSLCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetUserIDCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetUserIDCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetDokBerechtCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetDokBerechtCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetDokPfadCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetDokPfadCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetDokNameInternCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetDokNameInternCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetDokNameExternCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetDokNameExternCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetDokNewCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetDokNewCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetDokEndungCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetDokEndungCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetDokDatumCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetDokDatumCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetDokAutorCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetDokAutorCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetDokSizeCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetDokSizeCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetFolderPathCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetFolderPathCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetNewDokNameCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetNewDokNameCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcDeleteFileCompletedEventHandler(ByVal sender As Object, ByVal e As fcDeleteFileCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcInsertDokVerCompletedEventHandler(ByVal sender As Object, ByVal e As fcInsertDokVerCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcUpdateDokVerCompletedEventHandler(ByVal sender As Object, ByVal e As fcUpdateDokVerCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcDokLogCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetDokLizCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetDokLizCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetMaxUploadCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetMaxUploadCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetMinUploadZeitCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetMinUploadZeitCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcInsertDokCompletedEventHandler(ByVal sender As Object, ByVal e As fcInsertDokCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcBenachrichtigeBenutzerNewFileMitGleicherFirmaHinweisCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcBenachrichtigeBenutzerNewFileCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcMerkeBenachrichtigungCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetFolderAddBerechtCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetFolderAddBerechtCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetFolderAddBerechtNeuCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetFolderAddBerechtNeuCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetFolderAddBerechtDetailCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetFolderAddBerechtDetailCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcAddTreeNodeCompletedEventHandler(ByVal sender As Object, ByVal e As fcAddTreeNodeCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcSetDokSicherheitsCheckCompletedEventHandler(ByVal sender As Object, ByVal e As fcSetDokSicherheitsCheckCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcReSetDokSicherheitsCheckCompletedEventHandler(ByVal sender As Object, ByVal e As fcReSetDokSicherheitsCheckCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetDokSicherheitsCheckCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetDokSicherheitsCheckCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcCheckTreeIDCompletedEventHandler(ByVal sender As Object, ByVal e As fcCheckTreeIDCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetIfDokCopyVorhandenCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetIfDokCopyVorhandenCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetProNameOfIDCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetProNameOfIDCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcDarfAlleDokCopysCompletedEventHandler(ByVal sender As Object, ByVal e As fcDarfAlleDokCopysCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetDokCopyIDsCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetDokCopyIDsCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcFehlFotoVorhandenCompletedEventHandler(ByVal sender As Object, ByVal e As fcFehlFotoVorhandenCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcInsertFehlFotoCompletedEventHandler(ByVal sender As Object, ByVal e As fcInsertFehlFotoCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetUserGroupsOfProjectCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetUserGroupsOfProjectCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetUsersOfProjectCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetUsersOfProjectCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetUsersOfGroupCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetUsersOfGroupCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetPermissionsOfFolderCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetPermissionsOfFolderCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetPermissionsOfDocumentCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetPermissionsOfDocumentCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetNotificationsOfDocumentCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetNotificationsOfDocumentCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetVirtualFilePathCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetVirtualFilePathCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetCreateFilePermissionCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetCreateFilePermissionCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetWriteDefectPermissionCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetWriteDefectPermissionCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetUserDataCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetUserDataCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetDocumentDataCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetDocumentDataCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcFindFilesCompletedEventHandler(ByVal sender As Object, ByVal e As fcFindFilesCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcDeleteDocumentCompletedEventHandler(ByVal sender As Object, ByVal e As fcDeleteDocumentCompletedEventArgs)
End Namespace
