''' <summary>
''' Plain data holder for a client ID, an ID, a project ID and a title, all set by the constructor
''' and writable afterwards.
''' </summary>
Public Class DocumentPackage
    Public Property ClientID As Integer
    Public Property ID As Integer
    Public Property ProjectID As Integer
    Public Property Title As String

    Sub New(clientID As Integer, iD As Integer, projectID As Integer, title As String)
        Me.ClientID = clientID
        Me.ID = iD
        Me.ProjectID = projectID
        Me.Title = title
    End Sub
End Class
