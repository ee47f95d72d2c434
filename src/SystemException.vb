' Gives the application one exception type that carries an ErrorCode, and Wrap maps any caught
' exception onto it.
Imports System.Net

''' <summary>
''' Inside namespace Obvidor this name hides System.SystemException. The error code is fixed at
''' construction.
''' </summary>
Public Class SystemException
    Inherits Exception


    Private _errorcode As ErrorCode

    Public Sub New(code As ErrorCode)
        Me.New(code, "")
    End Sub

    Public Sub New(code As ErrorCode, message As String)
        MyBase.New(message)
        _errorcode = code
    End Sub

    Public Function ErrorCode() As ErrorCode
        Return _errorcode
    End Function

    ''' <summary>
    ''' An existing SystemException comes back as is, a WebException becomes NoInternetConnection,
    ''' and anything else becomes ArbitraryError.
    ''' </summary>
    Public Shared Function Wrap(ByRef exception As Exception) As Exception
        If TypeOf exception Is SystemException Then
            Return CType(exception, SystemException)
        ElseIf TypeOf exception Is WebException Then
            ' Qualified because inside this class the bare name ErrorCode binds to the ErrorCode
            ' function.
            Return New SystemException(Obvidor.ErrorCode.NoInternetConnection)
        Else
            Return New SystemException(Obvidor.ErrorCode.ArbitraryError)
        End If
    End Function

End Class
