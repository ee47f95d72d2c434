' Abstract base for version-specific database accessors. Each subclass reads a database into a
' DataSet, writes one, and clones itself. The base keeps the version it was built with and a path
' that callers set before reading or writing.
Imports System.Data

Public MustInherit Class BaseDBAccessor

    Private _version As Version
    Private _path As String

    Public MustOverride Function Clone() As BaseDBAccessor

    Public MustOverride Function Read() As DataSet

    Public MustOverride Sub Write(ByRef data As DataSet)


    Public Sub New(ByVal version As String)
        _version = New Version(version)
    End Sub

    Public Function GetVersion() As Version
        Return _version
    End Function

    Public Sub SetPath(ByVal path As String)
        _path = path
    End Sub

    Public Overridable Function GetPath() As String
        Return _path
    End Function
End Class
