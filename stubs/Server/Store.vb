' Part of the Obvidor server stand-in: the store (an XML document held in memory and saved after
' each change), the client's encryption schemes, and the gzip'ed DataSets the client reads.
Imports System.Data
Imports System.IO.Compression
Imports System.Security.Cryptography
Imports System.Text
Imports System.Xml

Public Module Store
    Public Db As XDocument
    Private _dataFile As String
    Private _filesDir As String
    Private _nameCounter As Integer

    ''' <summary>Copies the starting data into a fresh working folder and loads it.</summary>
    Public Sub Start(startData As String, workDir As String)
        If Directory.Exists(workDir) Then Directory.Delete(workDir, True)
        _filesDir = Directory.CreateDirectory(Path.Combine(workDir, "files")).FullName
        _dataFile = Path.Combine(workDir, "data.xml")
        System.IO.File.Copy(startData, _dataFile)
        Db = XDocument.Load(_dataFile)
    End Sub

    Public Sub Save()
        Db.Save(_dataFile)
    End Sub

#Region "encryption"
    ' The service key, user names, passwords and server paths travel encrypted with the client's
    ' RijndaelManagedEncryption: AES-CBC, key = MD5 of the key phrase, the IV in front, base64.
    Private Const EncryptionKey As String = "<ENCRYPTION_KEY>"
    Private Const ServiceKey As String = "PLACEHOLDER_SERVICE_KEY"
    ' The download URL's parameters use the client's Encryption64 with this key.
    Public Const DefaultKey As String = "<DEFAULT_KEY>"

    Public Function Dec(text As String) As String
        If String.IsNullOrWhiteSpace(text) Then Return ""
        Dim data = Convert.FromBase64String(text)
        Using aes = System.Security.Cryptography.Aes.Create()
            aes.Key = MD5.HashData(Encoding.UTF8.GetBytes(EncryptionKey))
            Return Encoding.UTF8.GetString(aes.DecryptCbc(data.Skip(16).ToArray(), data.Take(16).ToArray()))
        End Using
    End Function

    Public Function Enc(text As String) As String
        Using aes = System.Security.Cryptography.Aes.Create()
            aes.Key = MD5.HashData(Encoding.UTF8.GetBytes(EncryptionKey))
            Dim iv = RandomNumberGenerator.GetBytes(16)
            Return Convert.ToBase64String(iv.Concat(aes.EncryptCbc(Encoding.UTF8.GetBytes(text), iv)).ToArray())
        End Using
    End Function

    ''' <summary>Encryption64.Decrypt: TripleDES-CBC, key and IV from SHA256 of the key.</summary>
    Public Function Dec64(text As String, key As String) As String
        Dim hash = SHA256.HashData(Encoding.UTF8.GetBytes(key))
        Using des = TripleDES.Create()
            des.Key = hash.Take(24).ToArray()
            Return Encoding.UTF8.GetString(des.DecryptCbc(Convert.FromBase64String(text.Replace(" ", "+")), hash.Skip(24).ToArray()))
        End Using
    End Function

    Public Sub CheckKey(key As String)
        If Dec(key) <> ServiceKey Then Throw New FaultException("wrong service key")
    End Sub
#End Region

#Region "lookups"
    Public Function Client(dbNr As Integer, clientID As Integer) As XElement
        Return Db.Root.<client>.FirstOrDefault(Function(c) c.@db = dbNr AndAlso c.@id = clientID)
    End Function

    Public Function User(c As XElement, userID As Integer) As XElement
        Return c?.<user>.FirstOrDefault(Function(u) u.@id = userID)
    End Function

    ''' <summary>The user, if the encrypted name and password are his.</summary>
    Public Function Login(c As XElement, userID As Integer, name As String, password As String) As XElement
        Dim u = User(c, userID)
        Return If(u IsNot Nothing AndAlso u.@name = Dec(name) AndAlso u.@password = Dec(password), u, Nothing)
    End Function

    ''' <summary>The project, found by data base number and ID (the client sends no client ID with some calls).</summary>
    Public Function Project(dbNr As Integer, projectID As Integer) As XElement
        Return Db.Root.<client>.Where(Function(c) c.@db = dbNr).<project>.FirstOrDefault(Function(p) p.@id = projectID)
    End Function

    Public Function Folder(p As XElement, treeID As Integer) As XElement
        Return p?.<folder>.FirstOrDefault(Function(f) f.@id = treeID)
    End Function

    ''' <summary>A document of the project that is not in the trash.</summary>
    Public Function Document(p As XElement, fileID As Integer) As XElement
        Return p?.<doc>.FirstOrDefault(Function(d) d.@id = fileID AndAlso d.@trash <> "true")
    End Function

    Public Function Version(d As XElement, nr As Integer) As XElement
        Return d?.<ver>.FirstOrDefault(Function(v) v.@nr = nr)
    End Function

    ''' <summary>The folder and its parents up to the root, in that order.</summary>
    Public Function Ancestors(p As XElement, f As XElement) As List(Of XElement)
        Dim result As New List(Of XElement)
        While f IsNot Nothing
            result.Add(f)
            f = Folder(p, f.@parent)
        End While
        Return result
    End Function

    ''' <summary>The folder and all folders below it.</summary>
    Public Function Subtree(p As XElement, f As XElement) As List(Of XElement)
        Return p.<folder>.Where(Function(x) Ancestors(p, x).Contains(f)).ToList()
    End Function

    Public Function NextId(name As String) As Integer
        Return Db.Root.Descendants(name).Select(Function(e) CInt(e.@id)).DefaultIfEmpty(0).Max() + 1
    End Function

    Public Function Ids(list As String) As List(Of Integer)
        Return (If(list, "")).Split(","c, StringSplitOptions.RemoveEmptyEntries).Select(Function(s) CInt(s)).ToList()
    End Function

    ''' <summary>The user's folder on the server, e.g. "localhost\anna".</summary>
    Public Function UserDir(c As XElement, userID As Integer) As String
        Return c.@subdomain & "\" & User(c, userID).@name
    End Function
#End Region

#Region "permissions"
    ''' <summary>The entries "id|code" of one half of a permission text.</summary>
    Public Function Entries(list As String) As IEnumerable(Of (Id As Integer, Code As String))
        Return list.Split(","c, StringSplitOptions.RemoveEmptyEntries).Select(Function(e) (CInt(e.Split("|"c)(0)), e.Split("|"c)(1)))
    End Function

    ''' <summary>Splits "users&amp;groups" (the part after "&amp;" may be missing).</summary>
    Public Function Halves(perm As String) As String()
        Return (If(perm, "") & "&").Split("&"c)
    End Function

    ''' <summary>
    ''' The user's code (K, L, S) under a permission text: his own entry wins, else the best entry
    ''' of his groups in the project, else K.
    ''' </summary>
    Public Function Code(p As XElement, perm As String, userID As Integer) As String
        Dim parts = Halves(perm)
        Dim own = Entries(parts(0)).Where(Function(e) e.Id = userID).Select(Function(e) e.Code).FirstOrDefault()
        If own IsNot Nothing Then Return own
        Dim groups = p.<group>.Where(Function(g) Ids(g.@members).Contains(userID)).Select(Function(g) CInt(g.@id)).ToList()
        Dim codes = Entries(parts(1)).Where(Function(e) groups.Contains(e.Id)).Select(Function(e) e.Code).ToList()
        Return If(codes.Contains("S"), "S", If(codes.Contains("L"), "L", "K"))
    End Function

    ''' <summary>A document's own permissions, or its folder's when it has none ("" or "&amp;").</summary>
    Public Function DocPerm(p As XElement, d As XElement) As String
        Return If(d.@perm.Trim("&"c) <> "", d.@perm, Folder(p, d.@tree).@perm)
    End Function

    ''' <summary>The user's code on a document; its owner may always read and write it.</summary>
    Public Function DocCode(p As XElement, d As XElement, userID As Integer) As String
        Return If(d Is Nothing, "K", If(d.@owner = userID, "S", Code(p, DocPerm(p, d), userID)))
    End Function

    ''' <summary>The projects whose users include the user.</summary>
    Public Function UserProjects(c As XElement, userID As Integer) As IEnumerable(Of XElement)
        Return c.<project>.Where(Function(p) Ids(p.@users).Contains(userID))
    End Function

    ''' <summary>Whether the user may add documents to the folder: his code on it is S.</summary>
    Public Function MayAddDocument(p As XElement, f As XElement, userID As Integer) As Boolean
        Return f IsNot Nothing AndAlso Code(p, f.@perm, userID) = "S"
    End Function

    ''' <summary>Whether the defect's users include the user (who may then add photos to it).</summary>
    Public Function MayWriteDefect(defect As XElement, userID As Integer) As Boolean
        Return Ids(defect?.@users).Contains(userID)
    End Function
#End Region

#Region "files"
    ''' <summary>A server path with single backslashes ("a\/b\\c" gives "a\b\c").</summary>
    Public Function Norm(serverPath As String) As String
        Return String.Join("\", serverPath.Split({"\"c, "/"c}, StringSplitOptions.RemoveEmptyEntries))
    End Function

    ''' <summary>Where a server path lies in the stand-in's data folder.</summary>
    Public Function DiskPath(serverPath As String) As String
        Return Path.Combine({_filesDir}.Concat(Norm(serverPath).Split("\"c)).ToArray())
    End Function

    ''' <summary>A name for a new file in the server folder that no file has yet.</summary>
    Public Function NewName(dir As String, extension As String) As String
        Dim name As String
        Do
            name = "Dok" & Threading.Interlocked.Increment(_nameCounter)
        Loop While System.IO.File.Exists(DiskPath(dir & "\" & name & extension))
        Return name
    End Function

    Public Function Size(serverPath As String) As Long
        Dim info As New FileInfo(DiskPath(serverPath))
        Return If(info.Exists, info.Length, -1)
    End Function

    Public Sub DeleteFile(serverPath As String)
        System.IO.File.Delete(DiskPath(serverPath))
    End Sub

    ''' <summary>A new version row, sized from the uploaded file at its server path.</summary>
    Public Function NewVersion(nr As Integer, name As String, extension As String, serverPath As String) As XElement
        Return <ver nr=<%= nr %> name=<%= name %> ext=<%= extension %> path=<%= Norm(serverPath) %>
                   size=<%= Size(serverPath) %> date=<%= XmlConvert.ToString(DateTime.Now, XmlDateTimeSerializationMode.Local) %>/>
    End Function
#End Region

    ''' <summary>
    ''' A gzip'ed DataSet with its schema inline, as the client's WebServiceBase.ZipToXml reads
    ''' it. Each table is its comma-separated column names and its rows; a column takes the type
    ''' of its value in the first row (String when there is none).
    ''' </summary>
    Public Function Zip(ParamArray tables As (Cols As String, Rows As IEnumerable(Of Object()))()) As Byte()
        Dim ds As New DataSet("data")
        For Each t In tables
            Dim table = ds.Tables.Add()
            Dim rows = t.Rows.ToList()
            Dim names = t.Cols.Split(","c)
            For i = 0 To names.Length - 1
                table.Columns.Add(names(i), If(rows.Count > 0, rows(0)(i).GetType(), GetType(String)))
            Next
            rows.ForEach(Sub(r) table.Rows.Add(r))
        Next
        Using ms As New MemoryStream()
            Using gz As New GZipStream(ms, CompressionMode.Compress, True)
                ds.WriteXml(gz, XmlWriteMode.WriteSchema)
            End Using
            Return ms.ToArray()
        End Using
    End Function

    ''' <summary>A one-column table of IDs.</summary>
    Public Function IdTable(list As IEnumerable(Of Integer)) As Byte()
        Return Zip(("ID", list.Select(Function(i) New Object() {i})))
    End Function
End Module
