Option Strict Off
Option Explicit On

Namespace ObvidorPhoneWebService

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcDeleteFehlFotoCompletedEventHandler(ByVal sender As Object, ByVal e As fcDeleteFehlFotoCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetProFavCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetProFavCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetDokProCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetDokProCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetDokTreeAllCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetDokTreeAllCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetDokTreeCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetDokTreeCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetDokCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetDokCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetDokAllCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetDokAllCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetNewestDokCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetNewestDokCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetDokKommCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetDokKommCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetDokKommAllCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetDokKommAllCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetNewDokNameCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetNewDokNameCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcDokLogCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetDokSchreibBerechtCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetDokSchreibBerechtCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetDokNewCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetDokNewCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetDokAenderungenCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetDokAenderungenCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetDokDownloadGesperrtCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetDokDownloadGesperrtCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetDokDatumCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetDokDatumCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcInsertDokCompletedEventHandler(ByVal sender As Object, ByVal e As fcInsertDokCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetDokSizeCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetDokSizeCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcDeleteFileCompletedEventHandler(ByVal sender As Object, ByVal e As fcDeleteFileCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcInsertDokVerCompletedEventHandler(ByVal sender As Object, ByVal e As fcInsertDokVerCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcDarfAlleDokCopysCompletedEventHandler(ByVal sender As Object, ByVal e As fcDarfAlleDokCopysCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetDokCopyIDsCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetDokCopyIDsCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetIfDokCopyVorhandenCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetIfDokCopyVorhandenCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcInsertDokKommCompletedEventHandler(ByVal sender As Object, ByVal e As fcInsertDokKommCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcUpdateDokKommCompletedEventHandler(ByVal sender As Object, ByVal e As fcUpdateDokKommCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcDeleteDokKommCompletedEventHandler(ByVal sender As Object, ByVal e As fcDeleteDokKommCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcUpdateDokVerNameCompletedEventHandler(ByVal sender As Object, ByVal e As fcUpdateDokVerNameCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcUpdateDokBeschreibCompletedEventHandler(ByVal sender As Object, ByVal e As fcUpdateDokBeschreibCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcUpdateDokTextCompletedEventHandler(ByVal sender As Object, ByVal e As fcUpdateDokTextCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcDeleteDokCompletedEventHandler(ByVal sender As Object, ByVal e As fcDeleteDokCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetProBeteiligtCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetProBeteiligtCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetTexteCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetTexteCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcInsertTextCompletedEventHandler(ByVal sender As Object, ByVal e As fcInsertTextCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcUpdateTextCompletedEventHandler(ByVal sender As Object, ByVal e As fcUpdateTextCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcDeleteTextCompletedEventHandler(ByVal sender As Object, ByVal e As fcDeleteTextCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetTextBerechtCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetTextBerechtCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcPersBenachCompletedEventHandler(ByVal sender As Object, ByVal e As fcPersBenachCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcSendFehlMailCompletedEventHandler(ByVal sender As Object, ByVal e As fcSendFehlMailCompletedEventArgs)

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
    Public Delegate Sub fcGetFolderPathCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetFolderPathCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetUserIDCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetUserIDCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetLizenzAblaufCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetLizenzAblaufCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetFehlVersCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetFehlVersCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetFehlVersSignCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetFehlVersSignCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetLizenzModuleCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetLizenzModuleCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcDocInfoTextsEnabledCompletedEventHandler(ByVal sender As Object, ByVal e As fcDocInfoTextsEnabledCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetDokZusatzTexteCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetDokZusatzTexteCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetUserProCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetUserProCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetUsers_mitEinschraenkungCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetUsers_mitEinschraenkungCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetUsersCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetUsersCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetKonCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetKonCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetVerteilCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetVerteilCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetVerteilUserCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetVerteilUserCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcInsertKonCompletedEventHandler(ByVal sender As Object, ByVal e As fcInsertKonCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcInsertUserProCompletedEventHandler(ByVal sender As Object, ByVal e As fcInsertUserProCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcUpdateUserAnredeCompletedEventHandler(ByVal sender As Object, ByVal e As fcUpdateUserAnredeCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcUpdateUserVornameCompletedEventHandler(ByVal sender As Object, ByVal e As fcUpdateUserVornameCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcUpdateUserNachnameCompletedEventHandler(ByVal sender As Object, ByVal e As fcUpdateUserNachnameCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcUpdateUserFirmaCompletedEventHandler(ByVal sender As Object, ByVal e As fcUpdateUserFirmaCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcUpdateUserTelCompletedEventHandler(ByVal sender As Object, ByVal e As fcUpdateUserTelCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcUpdateUserMobilCompletedEventHandler(ByVal sender As Object, ByVal e As fcUpdateUserMobilCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcUpdateUserEmailCompletedEventHandler(ByVal sender As Object, ByVal e As fcUpdateUserEmailCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcUpdateUserFaxCompletedEventHandler(ByVal sender As Object, ByVal e As fcUpdateUserFaxCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcUpdateUserStrasseCompletedEventHandler(ByVal sender As Object, ByVal e As fcUpdateUserStrasseCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcUpdateUserPlzCompletedEventHandler(ByVal sender As Object, ByVal e As fcUpdateUserPlzCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcUpdateUserOrtCompletedEventHandler(ByVal sender As Object, ByVal e As fcUpdateUserOrtCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcUpdateUserLandCompletedEventHandler(ByVal sender As Object, ByVal e As fcUpdateUserLandCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcUpdateUserInfoCompletedEventHandler(ByVal sender As Object, ByVal e As fcUpdateUserInfoCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcUpdateUserHomepageCompletedEventHandler(ByVal sender As Object, ByVal e As fcUpdateUserHomepageCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcUpdateUserSkypeCompletedEventHandler(ByVal sender As Object, ByVal e As fcUpdateUserSkypeCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcDeleteKonCompletedEventHandler(ByVal sender As Object, ByVal e As fcDeleteKonCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcRemoveKonFromVerteilerCompletedEventHandler(ByVal sender As Object, ByVal e As fcRemoveKonFromVerteilerCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetGewerkVersCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetGewerkVersCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetGewerkGroupCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetGewerkGroupCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetGewerkeCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetGewerkeCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetFehlFotoDeleteCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetFehlFotoDeleteCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetFehlFotoDeleteMaxCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetFehlFotoDeleteMaxCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetFehlTreeCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetFehlTreeCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetFehlTreeAllCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetFehlTreeAllCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetFehlProCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetFehlProCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetFehlCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetFehlCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetFehlAllCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetFehlAllCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcIsFehlFotoUpToDateCompletedEventHandler(ByVal sender As Object, ByVal e As fcIsFehlFotoUpToDateCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetFehlFotoCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetFehlFotoCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetFehlFotoAllCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetFehlFotoAllCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetFehlKommCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetFehlKommCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetFehlKommAllCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetFehlKommAllCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcInsertFehlKommCompletedEventHandler(ByVal sender As Object, ByVal e As fcInsertFehlKommCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcUpdateFehlKommCompletedEventHandler(ByVal sender As Object, ByVal e As fcUpdateFehlKommCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcDeleteFehlKommCompletedEventHandler(ByVal sender As Object, ByVal e As fcDeleteFehlKommCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcInsertFehlCompletedEventHandler(ByVal sender As Object, ByVal e As fcInsertFehlCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcInsertFehlFotoCompletedEventHandler(ByVal sender As Object, ByVal e As fcInsertFehlFotoCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcFehlFotoVorhandenCompletedEventHandler(ByVal sender As Object, ByVal e As fcFehlFotoVorhandenCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcUpdateFehlFotoCompletedEventHandler(ByVal sender As Object, ByVal e As fcUpdateFehlFotoCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcGetFileLizCompletedEventHandler(ByVal sender As Object, ByVal e As fcGetFileLizCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcUpdateFehlTitelCompletedEventHandler(ByVal sender As Object, ByVal e As fcUpdateFehlTitelCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcUpdateFehlBeschreibCompletedEventHandler(ByVal sender As Object, ByVal e As fcUpdateFehlBeschreibCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcUpdateFehlZustaendigCompletedEventHandler(ByVal sender As Object, ByVal e As fcUpdateFehlZustaendigCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcUpdateFehlAusfuehrendCompletedEventHandler(ByVal sender As Object, ByVal e As fcUpdateFehlAusfuehrendCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcUpdateFehlPersonCompletedEventHandler(ByVal sender As Object, ByVal e As fcUpdateFehlPersonCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcUpdateFehlGewerkCompletedEventHandler(ByVal sender As Object, ByVal e As fcUpdateFehlGewerkCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcUpdateFehlStatusCompletedEventHandler(ByVal sender As Object, ByVal e As fcUpdateFehlStatusCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcUpdateFehlErledigBisCompletedEventHandler(ByVal sender As Object, ByVal e As fcUpdateFehlErledigBisCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcUpdateFehlPriorityCompletedEventHandler(ByVal sender As Object, ByVal e As fcUpdateFehlPriorityCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcUpdateFehlArtCompletedEventHandler(ByVal sender As Object, ByVal e As fcUpdateFehlArtCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcDeleteFehlCompletedEventHandler(ByVal sender As Object, ByVal e As fcDeleteFehlCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcUpdateFehlOSPIntervallCompletedEventHandler(ByVal sender As Object, ByVal e As fcUpdateFehlOSPIntervallCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcUpdateFehlKundeCompletedEventHandler(ByVal sender As Object, ByVal e As fcUpdateFehlKundeCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcUpdateFehlKundeZusatzCompletedEventHandler(ByVal sender As Object, ByVal e As fcUpdateFehlKundeZusatzCompletedEventArgs)

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub fcUpdateFehlKundeOewgCompletedEventHandler(ByVal sender As Object, ByVal e As fcUpdateFehlKundeOewgCompletedEventArgs)
End Namespace
