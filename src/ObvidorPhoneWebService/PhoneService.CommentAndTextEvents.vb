' Declares a set of public Completed events on the SOAP client class, which inherits
' SoapHttpClientProtocol. Each event is typed by its own handler delegate, so a subscriber
' receives arguments shaped for that one call. These declarations add no state or methods; they
' only give callers points to attach handlers with AddHandler or Handles.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ObvidorPhoneWebService
    
    Partial Public Class PhoneService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Declaring the event triggers nothing by itself, so attached handlers run only when the
        ''' class raises this event.
        ''' </summary>
        Public Event fcGetDokCopyIDsCompleted As fcGetDokCopyIDsCompletedEventHandler
        
        Public Event fcGetIfDokCopyVorhandenCompleted As fcGetIfDokCopyVorhandenCompletedEventHandler
        
        Public Event fcInsertDokKommCompleted As fcInsertDokKommCompletedEventHandler
        
        Public Event fcUpdateDokKommCompleted As fcUpdateDokKommCompletedEventHandler
        
        Public Event fcDeleteDokKommCompleted As fcDeleteDokKommCompletedEventHandler
        
        Public Event fcUpdateDokVerNameCompleted As fcUpdateDokVerNameCompletedEventHandler
        
        Public Event fcUpdateDokBeschreibCompleted As fcUpdateDokBeschreibCompletedEventHandler
        
        Public Event fcUpdateDokTextCompleted As fcUpdateDokTextCompletedEventHandler
        
        Public Event fcDeleteDokCompleted As fcDeleteDokCompletedEventHandler
        
        Public Event fcGetProBeteiligtCompleted As fcGetProBeteiligtCompletedEventHandler
        
        Public Event fcGetTexteCompleted As fcGetTexteCompletedEventHandler
        
        Public Event fcInsertTextCompleted As fcInsertTextCompletedEventHandler
        
        Public Event fcUpdateTextCompleted As fcUpdateTextCompletedEventHandler
        
        Public Event fcDeleteTextCompleted As fcDeleteTextCompletedEventHandler
        
        Public Event fcGetTextBerechtCompleted As fcGetTextBerechtCompletedEventHandler
        
        Public Event fcPersBenachCompleted As fcPersBenachCompletedEventHandler
        
        Public Event fcSendFehlMailCompleted As fcSendFehlMailCompletedEventHandler
        
        ''' <summary>
        ''' In Visual Basic, raising an event that has no attached handlers does nothing and throws
        ''' no error.
        ''' </summary>
        Public Event fcOkCompleted As fcOkCompletedEventHandler
        
        Public Event fcGetDBNrCompleted As fcGetDBNrCompletedEventHandler
        
        Public Event fcGetManIDCompleted As fcGetManIDCompletedEventHandler
        
        Public Event fcGetFolderPathCompleted As fcGetFolderPathCompletedEventHandler
        
        ''' <summary>
        ''' Any further completion event belongs in this list with its own matching handler delegate
        ''' type.
        ''' </summary>
        Public Event fcGetUserIDCompleted As fcGetUserIDCompletedEventHandler
        
    End Class
    
End Namespace
