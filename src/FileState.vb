' Turns a file's remote state into values that WPF bindings can show. One converter gives a
' localized warning tooltip for problem states. The other gives an enabled flag that is true only
' for Ok. Both converters work in one direction only. The enum ties the local clean state to the
' same value as Ok.
Imports System.Windows

''' <summary>
''' The local state a file must have to be added: the same state as File.RemoteFileState.Ok.
''' </summary>
Public Enum FileState
    Clean = File.RemoteFileState.Ok
End Enum

Public Class FileStateToToolTipConverter
    Implements System.Windows.Data.IValueConverter

    Public Function Convert(value As Object, targetType As Type, parameter As Object, culture As Globalization.CultureInfo) As Object Implements System.Windows.Data.IValueConverter.Convert
        ' The bound value is cast to the remote state enum, so each case compares enum members
        ' directly.
        Select Case CType(value, File.RemoteFileState)
            Case File.RemoteFileState.Locked
                ' FindResource throws if the key is missing from the application's resources, so
                ' each warning key must be defined there.
                Return Application.Current.FindResource("WarningDocumentLocked")
            Case File.RemoteFileState.NewerVersionAvailable
                Return Application.Current.FindResource("WarningNewerVersionAvailable")
            Case File.RemoteFileState.Edited
                Return Application.Current.FindResource("WarningVersionEdited")
            Case File.RemoteFileState.VersionDeleted
                Return Application.Current.FindResource("WarningVersionDeleted")
            ' Ok and any state not listed return Nothing, so no tooltip is shown.
            Case Else
                Return Nothing
        End Select
    End Function

    Public Function ConvertBack(value As Object, targetType As Type, parameter As Object, culture As Globalization.CultureInfo) As Object Implements System.Windows.Data.IValueConverter.ConvertBack
        ' Bindings that use this converter must be one-way, because converting back throws.
        Throw New NotImplementedException()
    End Function
End Class

Public Class FileStateToEnabledConverter
    Implements System.Windows.Data.IValueConverter

    Public Function Convert(value As Object, targetType As Type, parameter As Object, culture As Globalization.CultureInfo) As Object Implements System.Windows.Data.IValueConverter.Convert
        Dim state As File.RemoteFileState = CType(value, File.RemoteFileState)
        ' The boxed value is compared with Ok. For example, Locked yields False, which disables
        ' the bound control.
        Return value = File.RemoteFileState.Ok
    End Function

    Public Function ConvertBack(value As Object, targetType As Type, parameter As Object, culture As Globalization.CultureInfo) As Object Implements System.Windows.Data.IValueConverter.ConvertBack
        Throw New NotImplementedException()
    End Function
End Class
