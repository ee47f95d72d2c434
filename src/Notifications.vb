''' <summary>
''' Keeps a list of distinct user IDs and converts it to and from a comma-separated string. Add
''' skips IDs already present, and FromString rebuilds the list through Add. For example, IDs 3 and
''' 7 become "3,7", and "3,3,7" reads back as two entries.
''' </summary>
Public Class Notifications
    Private _UserNotifications As List(Of Integer)

    Public Sub New()
        UserNotifications = New List(Of Integer)
    End Sub
    Property UserNotifications() As List(Of Integer)
        Get
            Return _UserNotifications
        End Get
        Set(value As List(Of Integer))
            _UserNotifications = value
        End Set
    End Property

    Public Sub Add(UserID As Integer)
        If (Not UserNotifications.Contains(UserID)) Then
            UserNotifications.Add(UserID)
        End If
    End Sub

    Public Overrides Function ToString() As String
        Dim Ret As String = ""
        If (UserNotifications.Count() > 0) Then
            For Each User In UserNotifications
                Ret = Ret & User & ","
            Next
            ' Drops the comma written after the last ID.
            Ret = Ret.Substring(0, Ret.Length - 1)
        End If
        Return Ret
    End Function

    Shared Function FromString(csv As String) As Notifications
        Dim Ret As New Notifications
        ' Null or empty input gives an empty list; any piece that is not an integer makes
        ' Int32.Parse throw.
        If (String.IsNullOrEmpty(csv)) Then
            Return Ret
        End If

        Dim Users = csv.Split(",")
        For Each User In Users
            Ret.Add(Int32.Parse(User))
        Next
        Return Ret
    End Function
End Class
