''' <summary>
''' Holds permission levels keyed by user ID and by group ID. It writes them as user entries, an
''' ampersand, then group entries, each entry being an ID, a bar and a one-letter code. FromString
''' parses that form back through the Add methods, so a user 5 with Read and a group 2 with
''' Read_Write give "5|L&amp;2|S" and read back equal. Equals compares both dictionaries as sets of
''' ID and level pairs.
''' </summary>
Public Class Permissions
    Public Enum Permission
        None
        Read
        Read_Write
    End Enum

    Private _groupPermissions As New Dictionary(Of Integer, Permission)
    Private _userPermissions As New Dictionary(Of Integer, Permission)

    Sub AddGroupPermission(groupID As Integer, perm As String)
        ' Dictionary.Add throws on a key already present, so each group ID may be added only once.
        _groupPermissions.Add(groupID, StringPermissionToEnum(perm))
    End Sub

    Sub AddGroupPermission(groupID As Integer, perm As Permission)
        _groupPermissions.Add(groupID, perm)
    End Sub

    ''' <summary>
    ''' The key goes into the user dictionary, and Dictionary.Add throws if it is already there.
    ''' </summary>
    Sub AddUserPermission(groupID As Integer, perm As String)
        _userPermissions.Add(groupID, StringPermissionToEnum(perm))
    End Sub

    Sub AddUserPermission(groupID As Integer, perm As Permission)
        _userPermissions.Add(groupID, perm)
    End Sub

    Function IsEmpty() As Boolean
        Return _groupPermissions.Count = 0 AndAlso _userPermissions.Count = 0
    End Function

    ''' <summary>
    ''' Both accessors return the live dictionaries with no declared type, so callers can change the
    ''' stored permissions directly.
    ''' </summary>
    Function GroupPermissions()
        Return _groupPermissions
    End Function

    Function UserPermissions()
        Return _userPermissions
    End Function

    ''' <summary>
    ''' The closing return covers any value outside the three named members, such as a cast integer,
    ''' and writes it as None.
    ''' </summary>
    Private Function PermissionToString(perm As Permission) As String
        Select Case perm
            Case Permission.None
                Return "K"
            Case Permission.Read
                Return "L"
            Case Permission.Read_Write
                Return "S"
        End Select
        Return "K" 'none
    End Function

    ''' <summary>
    ''' Matching is exact and case-sensitive: anything but "L" or "S", including "K" and lowercase
    ''' letters, yields None, and a null string throws on Equals.
    ''' </summary>
    Public Shared Function StringPermissionToEnum(perm As String) As Permissions.Permission
        If perm.Equals("L") Then
            Return Permission.Read
        ElseIf perm.Equals("S") Then
            Return Permission.Read_Write
        Else
            Return Permission.None
        End If
    End Function

    Public Shared Function FromString(permissions As String) As Permissions
        Dim parts As String() = permissions.Split("&")
        ' Input without exactly one ampersand, such as "5|L" or "a&b&c", returns an empty
        ' Permissions instead of failing.
        If parts.Count() <> 2 Then
            Return New Permissions
        End If
        Dim userPerms As String = parts(0)
        Dim groupPerms As String = parts(1)

        Dim Ret As New Permissions
        If (String.IsNullOrEmpty(permissions)) Then
            Return Ret
        End If

        Dim tmpPerms As String() = userPerms.Split(",")
        For Each tmpP As String In tmpPerms
            ' Empty pieces are skipped, so an empty side of the ampersand adds nothing. A piece
            ' without a bar throws IndexOutOfRangeException, and a non-numeric ID throws from
            ' Int32.Parse.
            If Not String.IsNullOrEmpty(tmpP) Then
                Dim groupPerm = tmpP.Split("|")
                Ret.AddUserPermission(Int32.Parse(groupPerm(0)), groupPerm(1))
            End If
        Next

        Dim groupPerms2 As String() = groupPerms.Split(",")
        For Each tmpP As String In groupPerms2
            If Not String.IsNullOrEmpty(tmpP) Then
                Dim groupPerm = tmpP.Split("|")
                Ret.AddGroupPermission(Int32.Parse(groupPerm(0)), groupPerm(1))
            End If
        Next

        Return Ret
    End Function

    Public Overrides Function ToString() As String
        Dim Ret As String = ""
        If (_userPermissions.Count() > 0) Then
            For Each Perm As KeyValuePair(Of Integer, Permission) In _userPermissions
                Ret = Ret & Perm.Key & "|" & PermissionToString(Perm.Value) & ","
            Next
            ' Drops the comma written after the last user entry; the group list is trimmed the
            ' same way below.
            Ret = Ret.Substring(0, Ret.Length - 1)
        End If

        ' The "&" always separates the two parts, so FromString reads back user permissions alone.
        Ret &= "&"
        If (_groupPermissions.Count() > 0) Then
            For Each Perm As KeyValuePair(Of Integer, Permission) In _groupPermissions
                Ret = Ret & Perm.Key & "|" & PermissionToString(Perm.Value) & ","
            Next
            Ret = Ret.Substring(0, Ret.Length - 1)
        End If

        Return Ret
    End Function

    Public Overrides Function Equals(obj As Object) As Boolean
        ' Requires the exact same runtime type, so a subclass instance never equals a Permissions
        ' instance.
        If (obj Is Nothing OrElse Me.GetType() IsNot obj.GetType()) Then
            Return False
        End If

        Dim objP As Permissions = CType(obj, Permissions)
        ' Equal when both hold the same IDs with the same permissions, in any order.
        Return (Me._groupPermissions.Count = objP._groupPermissions.Count AndAlso Not Me._groupPermissions.Except(objP._groupPermissions).Any() AndAlso
                Me._userPermissions.Count = objP._userPermissions.Count AndAlso Not Me._userPermissions.Except(objP._userPermissions).Any())
    End Function
End Class
