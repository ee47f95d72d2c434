' Holds a project's ID, name and root directory node. Setting ID or Name through the properties
' raises PropertyChanged so bound views refresh.
Imports System.ComponentModel
Imports System.Runtime.CompilerServices
Public Class Project
    Implements INotifyPropertyChanged

    Private _id As Integer
    Private _name As String
    Private _dirRoot As DirTreeNode

    Public Event PropertyChanged As PropertyChangedEventHandler _
        Implements INotifyPropertyChanged.PropertyChanged

    Sub New(id As Integer, name As String)
        _id = id
        _name = name
    End Sub

    ''' <summary>
    ''' The root node is stored without raising PropertyChanged, and the constructor also sets
    ''' fields directly, so neither of them notifies.
    ''' </summary>
    Public Sub SetDirRootNode(ByRef root As DirTreeNode)
        _dirRoot = root
    End Sub

    Public Function DirRootNode() As DirTreeNode
        Return _dirRoot
    End Function

    Public Property ID As Integer
        Set(value As Integer)
            _id = value
            ' Passing Nothing overrides CallerMemberName and sends a null property name, which
            ' INotifyPropertyChanged listeners take to mean all properties changed.
            NotifyPropertyChanged(Nothing)
        End Set
        Get
            Return _id
        End Get
    End Property

    Public Property Name As String
        Set(value As String)
            _name = value
            NotifyPropertyChanged(Nothing)
        End Set
        Get
            Return _name
        End Get
    End Property

    Private Sub NotifyPropertyChanged(<CallerMemberName> Optional ByVal propertyName As String = Nothing)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub

End Class
