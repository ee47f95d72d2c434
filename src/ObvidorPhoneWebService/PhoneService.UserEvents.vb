Option Strict Off
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ObvidorPhoneWebService
    
    Partial Public Class PhoneService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Event fcGetLizenzAblaufCompleted As fcGetLizenzAblaufCompletedEventHandler
        
        '''<remarks/>
        Public Event fcGetFehlVersCompleted As fcGetFehlVersCompletedEventHandler
        
        '''<remarks/>
        Public Event fcGetFehlVersSignCompleted As fcGetFehlVersSignCompletedEventHandler
        
        '''<remarks/>
        Public Event fcGetLizenzModuleCompleted As fcGetLizenzModuleCompletedEventHandler
        
        '''<remarks/>
        Public Event fcDocInfoTextsEnabledCompleted As fcDocInfoTextsEnabledCompletedEventHandler
        
        '''<remarks/>
        Public Event fcGetDokZusatzTexteCompleted As fcGetDokZusatzTexteCompletedEventHandler
        
        '''<remarks/>
        Public Event fcGetUserProCompleted As fcGetUserProCompletedEventHandler
        
        '''<remarks/>
        Public Event fcGetUsers_mitEinschraenkungCompleted As fcGetUsers_mitEinschraenkungCompletedEventHandler
        
        '''<remarks/>
        Public Event fcGetUsersCompleted As fcGetUsersCompletedEventHandler
        
        '''<remarks/>
        Public Event fcGetKonCompleted As fcGetKonCompletedEventHandler
        
        '''<remarks/>
        Public Event fcGetVerteilCompleted As fcGetVerteilCompletedEventHandler
        
        '''<remarks/>
        Public Event fcGetVerteilUserCompleted As fcGetVerteilUserCompletedEventHandler
        
        '''<remarks/>
        Public Event fcInsertKonCompleted As fcInsertKonCompletedEventHandler
        
        '''<remarks/>
        Public Event fcInsertUserProCompleted As fcInsertUserProCompletedEventHandler
        
        '''<remarks/>
        Public Event fcUpdateUserAnredeCompleted As fcUpdateUserAnredeCompletedEventHandler
        
        '''<remarks/>
        Public Event fcUpdateUserVornameCompleted As fcUpdateUserVornameCompletedEventHandler
        
        '''<remarks/>
        Public Event fcUpdateUserNachnameCompleted As fcUpdateUserNachnameCompletedEventHandler
        
        '''<remarks/>
        Public Event fcUpdateUserFirmaCompleted As fcUpdateUserFirmaCompletedEventHandler
        
        '''<remarks/>
        Public Event fcUpdateUserTelCompleted As fcUpdateUserTelCompletedEventHandler
        
        '''<remarks/>
        Public Event fcUpdateUserMobilCompleted As fcUpdateUserMobilCompletedEventHandler
        
        '''<remarks/>
        Public Event fcUpdateUserEmailCompleted As fcUpdateUserEmailCompletedEventHandler
        
        '''<remarks/>
        Public Event fcUpdateUserFaxCompleted As fcUpdateUserFaxCompletedEventHandler
        
    End Class
    
End Namespace
