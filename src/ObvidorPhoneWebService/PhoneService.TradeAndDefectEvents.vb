' Declares public events on a partial SOAP client class built on SoapHttpClientProtocol, one per
' remote operation name, each typed by its own delegate. Nothing here raises them; a handler
' attached with AddHandler or Handles runs only when the class raises that event with RaiseEvent.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ObvidorPhoneWebService
    
    Partial Public Class PhoneService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each delegate type fixes the signature its handlers must match, so changing one breaks
        ''' every handler bound to that event.
        ''' </summary>
        Public Event fcUpdateUserStrasseCompleted As fcUpdateUserStrasseCompletedEventHandler
        
        Public Event fcUpdateUserPlzCompleted As fcUpdateUserPlzCompletedEventHandler
        
        Public Event fcUpdateUserOrtCompleted As fcUpdateUserOrtCompletedEventHandler
        
        Public Event fcUpdateUserLandCompleted As fcUpdateUserLandCompletedEventHandler
        
        Public Event fcUpdateUserInfoCompleted As fcUpdateUserInfoCompletedEventHandler
        
        Public Event fcUpdateUserHomepageCompleted As fcUpdateUserHomepageCompletedEventHandler
        
        Public Event fcUpdateUserSkypeCompleted As fcUpdateUserSkypeCompletedEventHandler
        
        Public Event fcDeleteKonCompleted As fcDeleteKonCompletedEventHandler
        
        Public Event fcRemoveKonFromVerteilerCompleted As fcRemoveKonFromVerteilerCompletedEventHandler
        
        ''' <summary>
        ''' A shared name prefix links nothing: subscribing to one of these events does not notify
        ''' the others.
        ''' </summary>
        Public Event fcGetGewerkVersCompleted As fcGetGewerkVersCompletedEventHandler
        
        Public Event fcGetGewerkGroupCompleted As fcGetGewerkGroupCompletedEventHandler
        
        Public Event fcGetGewerkeCompleted As fcGetGewerkeCompletedEventHandler
        
        Public Event fcGetFehlFotoDeleteCompleted As fcGetFehlFotoDeleteCompletedEventHandler
        
        Public Event fcGetFehlFotoDeleteMaxCompleted As fcGetFehlFotoDeleteMaxCompletedEventHandler
        
        Public Event fcGetFehlTreeCompleted As fcGetFehlTreeCompletedEventHandler
        
        Public Event fcGetFehlTreeAllCompleted As fcGetFehlTreeAllCompletedEventHandler
        
        Public Event fcGetFehlProCompleted As fcGetFehlProCompletedEventHandler
        
        Public Event fcGetFehlCompleted As fcGetFehlCompletedEventHandler
        
        Public Event fcGetFehlAllCompleted As fcGetFehlAllCompletedEventHandler
        
        ''' <summary>
        ''' A handler attached after an event has been raised misses that earlier raise.
        ''' </summary>
        Public Event fcIsFehlFotoUpToDateCompleted As fcIsFehlFotoUpToDateCompletedEventHandler
        
        ''' <summary>
        ''' Removing or renaming any event breaks every Handles clause that names it.
        ''' </summary>
        Public Event fcGetFehlFotoCompleted As fcGetFehlFotoCompletedEventHandler
    End Class
    
End Namespace
