' Adds one public event per named operation to the partial SOAP client proxy class Service, and
' each event is typed by its own handler delegate. The declarations hold no state or logic, so the
' rest of the partial class and its callers decide when handlers run. Strict typing is off for
' this file, which permits implicit narrowing conversions and late binding.
Option Strict Off
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ObvidorWebService
    
    Partial Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each event uses an explicit delegate type, so a handler must match that delegate's
        ''' signature instead of the default EventHandler pattern.
        ''' </summary>
        Public Event fcHasReadPermissionForDocumentCompleted As fcHasReadPermissionForDocumentCompletedEventHandler
        
        Public Event fcDeleteFolderCompleted As fcDeleteFolderCompletedEventHandler
        
        Public Event fcGetDocumentPackagesCompleted As fcGetDocumentPackagesCompletedEventHandler
        
        Public Event fcAddToDocumentPackageCompleted As fcAddToDocumentPackageCompletedEventHandler
        
        ''' <summary>
        ''' In Visual Basic, raising an event that has no attached handler does nothing.
        ''' </summary>
        Public Event fcOkCompleted As fcOkCompletedEventHandler
        
        Public Event fcGetDBNrCompleted As fcGetDBNrCompletedEventHandler
        
        Public Event fcGetManIDCompleted As fcGetManIDCompletedEventHandler
        
        Public Event fcGetManSSLCompleted As fcGetManSSLCompletedEventHandler
        
        Public Event fcGetUserIDCompleted As fcGetUserIDCompletedEventHandler
        
        Public Event fcGetDokBerechtCompleted As fcGetDokBerechtCompletedEventHandler
        
        Public Event fcGetDokPfadCompleted As fcGetDokPfadCompletedEventHandler
        
        Public Event fcGetDokNameInternCompleted As fcGetDokNameInternCompletedEventHandler
        
        Public Event fcGetDokNameExternCompleted As fcGetDokNameExternCompletedEventHandler
        
        ''' <summary>
        ''' Because these events are Public, any code holding a Service instance can subscribe
        ''' through AddHandler or a WithEvents field.
        ''' </summary>
        Public Event fcGetDokNewCompleted As fcGetDokNewCompletedEventHandler
        
        Public Event fcGetDokEndungCompleted As fcGetDokEndungCompletedEventHandler
        
        Public Event fcGetDokDatumCompleted As fcGetDokDatumCompletedEventHandler
        
        Public Event fcGetDokAutorCompleted As fcGetDokAutorCompletedEventHandler
        
        Public Event fcGetDokSizeCompleted As fcGetDokSizeCompletedEventHandler
        
        Public Event fcGetFolderPathCompleted As fcGetFolderPathCompletedEventHandler
        
        Public Event fcGetNewDokNameCompleted As fcGetNewDokNameCompletedEventHandler
        
        Public Event fcDeleteFileCompleted As fcDeleteFileCompletedEventHandler
        
        ''' <summary>
        ''' A new event here needs a matching handler delegate type declared as well.
        ''' </summary>
        Public Event fcInsertDokVerCompleted As fcInsertDokVerCompletedEventHandler
        
        Public Event fcUpdateDokVerCompleted As fcUpdateDokVerCompletedEventHandler
        
    End Class
    
End Namespace
