' Declares the completion events of a SOAP client proxy, so that a caller can receive results
' through handlers instead of blocking. In the event-based pattern used by SoapHttpClientProtocol
' proxies, a caller attaches a handler before starting the matching asynchronous call, and the
' event's delegate type fixes what arguments that handler receives. Option Strict Off permits
' implicit narrowing conversions and late binding across the class.
Option Strict Off
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ObvidorWebService
    
    Partial Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Handlers attach with AddHandler or through a WithEvents field. With no handler attached,
        ''' RaiseEvent does nothing, so that result goes unnoticed.
        ''' </summary>
        Public Event fcDokLogCompleted As fcDokLogCompletedEventHandler
        
        Public Event fcGetDokLizCompleted As fcGetDokLizCompletedEventHandler
        
        Public Event fcGetMaxUploadCompleted As fcGetMaxUploadCompletedEventHandler
        
        Public Event fcGetMinUploadZeitCompleted As fcGetMinUploadZeitCompletedEventHandler
        
        Public Event fcInsertDokCompleted As fcInsertDokCompletedEventHandler
        
        Public Event fcBenachrichtigeBenutzerNewFileMitGleicherFirmaHinweisCompleted As fcBenachrichtigeBenutzerNewFileMitGleicherFirmaHinweisCompletedEventHandler
        
        Public Event fcBenachrichtigeBenutzerNewFileCompleted As fcBenachrichtigeBenutzerNewFileCompletedEventHandler
        
        Public Event fcMerkeBenachrichtigungCompleted As fcMerkeBenachrichtigungCompletedEventHandler
        
        Public Event fcGetFolderAddBerechtCompleted As fcGetFolderAddBerechtCompletedEventHandler
        
        ''' <summary>
        ''' This event is separate from fcGetFolderAddBerechtCompleted and the Detail variant, so a
        ''' handler on one never receives the others' results.
        ''' </summary>
        Public Event fcGetFolderAddBerechtNeuCompleted As fcGetFolderAddBerechtNeuCompletedEventHandler
        
        Public Event fcGetFolderAddBerechtDetailCompleted As fcGetFolderAddBerechtDetailCompletedEventHandler
        
        Public Event fcAddTreeNodeCompleted As fcAddTreeNodeCompletedEventHandler
        
        Public Event fcSetDokSicherheitsCheckCompleted As fcSetDokSicherheitsCheckCompletedEventHandler
        
        Public Event fcReSetDokSicherheitsCheckCompleted As fcReSetDokSicherheitsCheckCompletedEventHandler
        
        Public Event fcGetDokSicherheitsCheckCompleted As fcGetDokSicherheitsCheckCompletedEventHandler
        
        Public Event fcCheckTreeIDCompleted As fcCheckTreeIDCompletedEventHandler
        
        Public Event fcGetIfDokCopyVorhandenCompleted As fcGetIfDokCopyVorhandenCompletedEventHandler
        
        Public Event fcGetProNameOfIDCompleted As fcGetProNameOfIDCompletedEventHandler
        
        Public Event fcDarfAlleDokCopysCompleted As fcDarfAlleDokCopysCompletedEventHandler
        
        ''' <summary>
        ''' Like every event here, its handler signature is set by its own delegate type.
        ''' </summary>
        Public Event fcGetDokCopyIDsCompleted As fcGetDokCopyIDsCompletedEventHandler
        
    End Class
    
End Namespace
