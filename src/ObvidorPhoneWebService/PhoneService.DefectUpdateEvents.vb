' Declares the public events of the SOAP client proxy class PhoneService, one for each service
' operation name it lists, each typed by its own handler delegate. Callers attach handlers with
' AddHandler, or through a WithEvents variable with Handles clauses.
Option Strict Off
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ObvidorPhoneWebService
    
    Partial Public Class PhoneService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each event uses its own delegate type, so a handler must match that delegate's
        ''' signature, and a handler attached to one event is not invoked for any other.
        ''' </summary>
        Public Event fcGetFehlFotoAllCompleted As fcGetFehlFotoAllCompletedEventHandler
        
        Public Event fcGetFehlKommCompleted As fcGetFehlKommCompletedEventHandler
        
        Public Event fcGetFehlKommAllCompleted As fcGetFehlKommAllCompletedEventHandler
        
        ''' <summary>
        ''' The insert, update and delete events for the same operation family stay separate, so a
        ''' caller needing all three must subscribe to each.
        ''' </summary>
        Public Event fcInsertFehlKommCompleted As fcInsertFehlKommCompletedEventHandler
        
        Public Event fcUpdateFehlKommCompleted As fcUpdateFehlKommCompletedEventHandler
        
        Public Event fcDeleteFehlKommCompleted As fcDeleteFehlKommCompletedEventHandler
        
        Public Event fcInsertFehlCompleted As fcInsertFehlCompletedEventHandler
        
        Public Event fcInsertFehlFotoCompleted As fcInsertFehlFotoCompletedEventHandler
        
        Public Event fcFehlFotoVorhandenCompleted As fcFehlFotoVorhandenCompletedEventHandler
        
        Public Event fcUpdateFehlFotoCompleted As fcUpdateFehlFotoCompletedEventHandler
        
        Public Event fcGetFileLizCompleted As fcGetFileLizCompletedEventHandler
        
        ''' <summary>
        ''' The fcUpdateFehl events from here to the end are one per updated field, each with its
        ''' own delegate.
        ''' </summary>
        Public Event fcUpdateFehlTitelCompleted As fcUpdateFehlTitelCompletedEventHandler
        
        Public Event fcUpdateFehlBeschreibCompleted As fcUpdateFehlBeschreibCompletedEventHandler
        
        Public Event fcUpdateFehlZustaendigCompleted As fcUpdateFehlZustaendigCompletedEventHandler
        
        Public Event fcUpdateFehlAusfuehrendCompleted As fcUpdateFehlAusfuehrendCompletedEventHandler
        
        Public Event fcUpdateFehlPersonCompleted As fcUpdateFehlPersonCompletedEventHandler
        
        Public Event fcUpdateFehlGewerkCompleted As fcUpdateFehlGewerkCompletedEventHandler
        
        Public Event fcUpdateFehlStatusCompleted As fcUpdateFehlStatusCompletedEventHandler
        
        Public Event fcUpdateFehlErledigBisCompleted As fcUpdateFehlErledigBisCompletedEventHandler
        
        Public Event fcUpdateFehlPriorityCompleted As fcUpdateFehlPriorityCompletedEventHandler
        
        ''' <summary>
        ''' Last event of the list; the class adds no other members here.
        ''' </summary>
        Public Event fcUpdateFehlArtCompleted As fcUpdateFehlArtCompletedEventHandler
        
    End Class
    
End Namespace
