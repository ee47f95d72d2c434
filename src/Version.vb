Public Class Version
    Private major As Integer = 0
    Private minor As Integer = 0
    Private buildNumber As Integer = 0
    Private revision As Integer = 0

    Public Sub New(ver As System.Version)
        major = ver.Major
        minor = ver.Minor
        buildNumber = ver.Build
        revision = ver.Revision
    End Sub

    Public Sub New(ver As String)
        If ver IsNot Nothing Then
            Dim tmp = ver.Split("."c)
            If tmp.Count >= 1 Then
                major = Integer.Parse(tmp(0))
            End If
            If tmp.Count >= 2 Then
                minor = Integer.Parse(tmp(1))
            End If
            If tmp.Count >= 3 Then
                buildNumber = Integer.Parse(tmp(2))
            End If
            If tmp.Count >= 4 Then
                revision = Integer.Parse(tmp(3))
            End If
        End If
    End Sub

    Public Shared Operator >(lhs As Version, rhs As Version) As Boolean
        If lhs.major <> rhs.major Then
            Return lhs.major > rhs.major
        ElseIf lhs.minor <> rhs.minor Then
            Return lhs.minor > rhs.minor
        ElseIf lhs.buildNumber <> rhs.buildNumber Then
            Return lhs.buildNumber > rhs.buildNumber
        ElseIf lhs.revision <> rhs.revision Then
            Return lhs.revision > rhs.revision
        End If
        Return False
    End Operator

    Public Shared Operator <(lhs As Version, rhs As Version) As Boolean
        If lhs.major <> rhs.major Then
            Return lhs.major < rhs.major
        ElseIf lhs.minor <> rhs.minor Then
            Return lhs.minor < rhs.minor
        ElseIf lhs.buildNumber <> rhs.buildNumber Then
            Return lhs.buildNumber < rhs.buildNumber
        ElseIf lhs.revision <> rhs.revision Then
            Return lhs.revision < rhs.revision
        End If
        Return False
    End Operator

    Public Shared Operator =(lhs As Version, rhs As Version) As Boolean
        Return lhs.major = rhs.major AndAlso
            lhs.minor = rhs.minor AndAlso
            lhs.buildNumber = rhs.buildNumber AndAlso
            lhs.revision = rhs.revision
    End Operator

    Public Shared Operator <>(lhs As Version, rhs As Version) As Boolean
        Return lhs.major <> rhs.major OrElse
            lhs.minor <> rhs.minor OrElse
            lhs.buildNumber <> rhs.buildNumber OrElse
            Not (lhs.revision = rhs.revision)
    End Operator

    Public Overrides Function ToString() As String
        Return major & "." & minor & "." & buildNumber & "." & revision
    End Function

    Public Overrides Function Equals(obj As Object) As Boolean
        If obj Is Nothing OrElse Not Me.GetType() Is obj.GetType() Then
            Return False
        End If

        Dim other As Version = DirectCast(obj, Version)
        Return major = other.major AndAlso
            minor = other.minor AndAlso
            buildNumber = other.buildNumber AndAlso
            revision = other.revision
    End Function

    Public Overrides Function GetHashCode() As Integer
        Return major * 1000 + minor * 100 + buildNumber * 10 + revision
    End Function
End Class
