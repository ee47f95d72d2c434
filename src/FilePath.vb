''' <summary>
''' Splits a file path into a directory that always ends with "\" and a file name, and checks both
''' parts for characters that are invalid in a path. The constructors route through SetDirectory and
''' SetFilename, which throw SystemException with InvalidParameters on bad input. The getters
''' rebuild or cut up these two parts, and Equals compares both.
''' </summary>
Public Class FilePath
    Private _dir As String = ""
    Private _fileName As String = ""

    Public Sub New()

    End Sub

    Public Sub New(ByVal path As String)
        ' A null or empty path leaves both parts "". A path with no backslash must contain a dot,
        ' or it is rejected.
        If Not String.IsNullOrEmpty(path) Then
            If path.Contains("\") Then
                ' "C:\docs\a.pdf" splits at the last backslash into "C:\docs\" and "a.pdf".
                Dim index = path.LastIndexOf("\")
                SetDirectory(path.Substring(0, index + 1))
                SetFilename(path.Substring(index + 1, path.Length - index - 1))
            ElseIf path.Contains(".") Then
                SetFilename(path)
            Else
                Throw New SystemException(ErrorCode.InvalidParameters)
            End If

        End If
    End Sub

    Public Sub New(ByVal dir As String, ByVal filename As String)
        SetDirectory(dir)
        SetFilename(filename)
    End Sub

    Public Sub New(ByVal dir As String, ByVal filename As String, ByVal suffix As String)
        SetDirectory(dir)
        SetFilename(filename, suffix)
    End Sub

    Public Function getParts() As List(Of String)
        Dim splitted = _dir.Split("\").ToList
        ' Empty pieces from the leading or trailing backslashes are dropped, so "C:\docs\" with
        ' "a.pdf" gives C:, docs, a.pdf.
        splitted.RemoveAll(Function(x) String.IsNullOrEmpty(x))
        splitted.Add(_fileName)
        Return splitted

    End Function

    Public Function GetDrive() As String
        ' "C:\docs\" gives "C:". With no colon, IndexOf returns -1 and the result is "".
        Return _dir.Substring(0, _dir.IndexOf(":") + 1)
    End Function

    Public Function GetDir() As String
        Return _dir
    End Function

    Public Function GetPath() As String
        Return _dir + _fileName
    End Function

    Public Function GetFilename() As String
        Return _fileName
    End Function

    Public Function GetFilenameWithoutSuffix() As String
        ' Cuts at the last dot, so "archive.tar.gz" gives "archive.tar". A name with no dot makes
        ' Substring throw.
        Return _fileName.Substring(0, _fileName.LastIndexOf("."))
    End Function

    Public Function GetSuffix() As String
        ' "archive.tar.gz" gives "gz". A name with no dot comes back whole.
        Return _fileName.Substring(_fileName.LastIndexOf(".") + 1)
    End Function

    Public Sub SetDirectory(ByVal dir As String)
        ' An empty dir becomes "\".
        If Not dir.EndsWith("\") Then
            dir = dir & "\"
        End If

        Dim regexSearch = New String(System.IO.Path.GetInvalidPathChars())
        Dim r = New System.Text.RegularExpressions.Regex("[" + System.Text.RegularExpressions.Regex.Escape(regexSearch) + "?]")
        If r.IsMatch(dir) Then
            Throw New SystemException(ErrorCode.InvalidParameters)
        Else
            _dir = dir
        End If
    End Sub

    Public Sub SetFilename(ByVal filename As String)
        Dim regexSearch = New String(System.IO.Path.GetInvalidPathChars())
        Dim r = New System.Text.RegularExpressions.Regex("[" + System.Text.RegularExpressions.Regex.Escape(regexSearch) + "\\/?]")
        If r.IsMatch(filename) Then
            Throw New SystemException(ErrorCode.InvalidParameters, "invalid filename")
        ElseIf filename.Split(".").Last.Count = 0 Then
            Throw New SystemException(ErrorCode.InvalidParameters, "invalid filename")
        Else
            _fileName = filename
        End If
    End Sub

    Private Sub SetFilename(ByVal filename As String, ByVal suffix As String)
        If Not suffix.StartsWith(".") Then
            suffix = "." & suffix
        End If

        SetFilename(filename & suffix)

    End Sub

    Public Overrides Function Equals(obj As Object) As Boolean
        If obj Is Nothing OrElse Not Me.GetType() Is obj.GetType() Then
            Return False
        Else
            Dim b As FilePath = obj
            Return (_fileName = b._fileName) And (_dir = b._dir)
        End If
    End Function
End Class
