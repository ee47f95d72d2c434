' Shows an error code in a modal OK box titled by the "Error" resource, with its text taken from
' the resource "error_message_" plus the code.
Imports System
Imports System.Windows

Public Class ErrorDialog

    Public Shared Sub Show(ErrorCode As ErrorCode)
        MessageBox.Show(ErrorCodeToErrorMessage(ErrorCode), Application.Current.FindResource("Error"), MessageBoxButton.OK, MessageBoxImage.Error)
    End Sub

    Public Shared Function ErrorCodeToErrorMessage(ErrorCode As ErrorCode) As String
        Return Application.Current.FindResource("error_message_" & ErrorCode)
    End Function
End Class
