' Declares the completion events of a SOAP client proxy, one per remote operation name. Each event
' is typed by its own handler delegate, which fixes the arguments its subscribers receive, so
' changing a delegate changes what every handler of that event must accept.
Namespace ObvidorPhoneWebService
    Partial Public Class PhoneService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Because a delegate type is given, a handler attached by AddHandler or Handles must match
        ''' that delegate's signature.
        ''' </summary>
        Public Event fcDeleteFehlFotoCompleted As fcDeleteFehlFotoCompletedEventHandler

        Public Event fcGetProFavCompleted As fcGetProFavCompletedEventHandler

        Public Event fcGetDokProCompleted As fcGetDokProCompletedEventHandler

        Public Event fcGetDokTreeAllCompleted As fcGetDokTreeAllCompletedEventHandler

        Public Event fcGetDokTreeCompleted As fcGetDokTreeCompletedEventHandler

        Public Event fcGetDokCompleted As fcGetDokCompletedEventHandler

        Public Event fcGetDokAllCompleted As fcGetDokAllCompletedEventHandler

        Public Event fcGetNewestDokCompleted As fcGetNewestDokCompletedEventHandler

        Public Event fcGetDokKommCompleted As fcGetDokKommCompletedEventHandler

        Public Event fcGetDokKommAllCompleted As fcGetDokKommAllCompletedEventHandler

        Public Event fcGetNewDokNameCompleted As fcGetNewDokNameCompletedEventHandler

        Public Event fcDokLogCompleted As fcDokLogCompletedEventHandler

        Public Event fcGetDokSchreibBerechtCompleted As fcGetDokSchreibBerechtCompletedEventHandler

        Public Event fcGetDokNewCompleted As fcGetDokNewCompletedEventHandler

        Public Event fcGetDokAenderungenCompleted As fcGetDokAenderungenCompletedEventHandler

        Public Event fcGetDokDownloadGesperrtCompleted As fcGetDokDownloadGesperrtCompletedEventHandler

        Public Event fcGetDokDatumCompleted As fcGetDokDatumCompletedEventHandler

        Public Event fcInsertDokCompleted As fcInsertDokCompletedEventHandler

        Public Event fcGetDokSizeCompleted As fcGetDokSizeCompletedEventHandler

        Public Event fcDeleteFileCompleted As fcDeleteFileCompletedEventHandler

        Public Event fcInsertDokVerCompleted As fcInsertDokVerCompletedEventHandler

        ''' <summary>
        ''' In Visual Basic, RaiseEvent on an event with no handlers attached does nothing, so
        ''' subscribing to every event is optional.
        ''' </summary>
        Public Event fcDarfAlleDokCopysCompleted As fcDarfAlleDokCopysCompletedEventHandler

    End Class

End Namespace
