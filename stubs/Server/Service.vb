' Part of the Obvidor server stand-in: /Service.asmx, the operations the client calls, each in the
' SOAP namespace of its proxy method and with the proxy's parameter names.
Imports System.Text.RegularExpressions
Imports System.Xml
Imports Store

Namespace ObvidorWebService

    <ServiceContract(Namespace:="http://webservice.obvidor.at/")>
    Public Interface IServiceAt
        <OperationContract> Function fcGetPermissionsOfFolder(Key As String, DBNr As Integer, ClientID As Integer, ProjectID As Integer, TreeNodeID As Integer) As Byte()
        <OperationContract> Function fcGetPermissionsOfDocument(Key As String, DBNr As Integer, ClientID As Integer, ProjectID As Integer, FileID As Integer) As Byte()
        <OperationContract> Function fcGetNotificationsOfDocument(Key As String, DBNr As Integer, ClientID As Integer, ProjectID As Integer, FileID As Integer) As Byte()
        <OperationContract> Function fcGetVirtualFilePath(Key As String, DBNr As Integer, ClientID As Integer, ProjectID As Integer, TreeID As Integer) As Byte()
        <OperationContract> Function fcGetCreateFilePermission(Key As String, DBNr As Integer, ClientID As Integer, UserID As Integer, ProjectID As Integer, TreeID As Integer) As Boolean
        <OperationContract> Function fcGetWriteDefectPermission(Key As String, DBNr As Integer, ClientID As Integer, UserID As Integer, ProjectID As Integer, DefectID As Integer) As Boolean
        <OperationContract> Function fcGetUserData(Key As String, DBNr As Integer, ClientID As Integer, UserID As Integer) As Byte()
        <OperationContract> Function fcGetDocumentData(Key As String, DBNr As Integer, ClientID As Integer, ProjectID As Integer, FileID As Integer, FileVersion As Integer) As Byte()
        <OperationContract> Function fcFindFiles(Key As String, DBNr As Integer, ProjectID As Integer, TreeID As Integer, MatchingField As Integer, matcher As String) As Byte()
        <OperationContract> Function fcDeleteDocument(Key As String, DBNr As Integer, ClientID As Integer, UserID As Integer, ProjectID As Integer, FileID As Integer) As Boolean
        <OperationContract> Function fcHasReadPermissionForDocument(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer, nP_ProID As Integer, nP_DokID As Integer) As Boolean
        <OperationContract> Function fcGetDokSicherheitsCheck(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_ProID As Integer) As Integer
        <OperationContract> Function fcCheckTreeID(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_ProID As Integer, nP_TreeID As Integer) As Boolean
        <OperationContract> Function fcInsertFehlFoto(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_ProID As Integer, nP_FehlID As Integer, nP_UserID As Integer, sP_File As String, sP_Endung As String, bP_Intern As Boolean, sP_FotoName As String) As Integer
        <OperationContract> Function fcGetUserGroupsOfProject(Key As String, DBNr As Integer, ClientID As Integer, ProjectID As Integer) As Byte()
        <OperationContract> Function fcGetUsersOfProject(Key As String, DBNr As Integer, ClientID As Integer, ProjectID As Integer) As Byte()
        <OperationContract> Function fcGetUsersOfGroup(Key As String, DBNr As Integer, ClientID As Integer, ProjectID As Integer, GroupID As Integer) As Byte()
    End Interface

    <ServiceContract(Namespace:="http://webservice.obvidor.example/")>
    Public Interface IServiceExample
        <OperationContract> Function fcDeleteFolder(Key As String, DBNr As Integer, ClientID As Integer, UserID As Integer, ProjectID As Integer, TreeID As Integer) As Boolean
        <OperationContract> Function fcGetDocumentPackages(Key As String, DBNr As Integer, ClientID As Integer, UserID As Integer, ProjectID As Integer) As Byte()
        <OperationContract> Function fcAddToDocumentPackage(Key As String, DBNr As Integer, ClientID As Integer, UserID As Integer, ProjectID As Integer, FileID As Integer, PackageID As Integer) As Boolean
        <OperationContract> Function fcGetDBNr(sP_Key As String, sP_Subdomain As String) As Integer
        <OperationContract> Function fcGetManID(sP_Key As String, nP_DBNr As Integer, sP_Subdomain As String) As Integer
        <OperationContract> Function fcGetManSSL(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer) As Boolean
        <OperationContract> Function fcGetUserID(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, sP_User As String, sP_Kennwort As String) As Integer
        <OperationContract> Function fcGetDokBerecht(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer, nP_ProID As Integer, nP_DokID As Integer) As Boolean
        <OperationContract> Function fcGetDokPfad(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer, nP_ProID As Integer, nP_DokID As Integer, nP_VerNr As Integer) As String
        <OperationContract> Function fcGetDokNew(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer, nP_ProID As Integer, nP_DokID As Integer, nP_VerNr As Integer, dtP_DokDatum As Date) As Integer
        <OperationContract> Function fcGetDokSize(sP_Key As String, sP_FilePath As String) As Long
        <OperationContract> Function fcGetFolderPath(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer) As String
        <OperationContract> Function fcGetNewDokName(sP_Key As String, sP_Path As String, sP_Extention As String) As String
        <OperationContract> Function fcDeleteFile(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer, sP_Path As String) As Boolean
        <OperationContract> Function fcInsertDokVer(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer, nP_ProID As Integer, nP_DokID As Integer, nP_VerNr As Integer, sP_DokName As String, sP_DokNameIntern As String, sP_DokGroesse As String, nP_DokGroesse As Decimal, sP_DokEndung As String, sP_Sprache As String) As Integer
        <OperationContract> Function fcUpdateDokVer(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer, nP_ProID As Integer, nP_DokID As Integer, nP_VerNr As Integer, sP_DokName As String, sP_DokNameIntern As String, sP_DokGroesse As String, nP_DokGroesse As Decimal, sP_DokEndung As String, sP_Path As String, sP_Sprache As String) As Integer
        <OperationContract> Function fcGetDokLiz(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer) As Decimal
        <OperationContract> Function fcGetMaxUpload(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer) As Decimal
        <OperationContract> Function fcInsertDok(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer, nP_ProID As Integer, nP_TreeID As Integer, sP_VerName As String, sP_VerNameIntern As String, sP_VerGroesse As String, nP_VerGroesseIntern As Decimal, sP_VerEndung As String, sP_Berecht As String, sP_Benach As String, sP_Beschreib As String, sP_Text1 As String, sP_Text2 As String, sP_Text3 As String, sP_Text4 As String) As Integer
        <OperationContract> Sub fcBenachrichtigeBenutzerNewFile(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer, nP_ProID As Integer, nP_FileCount As Integer, sP_FileIDs As String, sP_FileNamen As String, nP_EmailAnUserID As Integer, sP_AnhangFuerDB As String, sP_Sprache As String)
        <OperationContract> Sub fcMerkeBenachrichtigung(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer, nP_ProID As Integer, sP_FileIDs As String, sP_UserIDs As String)
        <OperationContract> Function fcGetFolderAddBerechtDetail(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer, nP_ProID As Integer, nP_TreeID As Integer) As Boolean
        <OperationContract> Function fcAddTreeNode(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer, sP_UserName As String, sP_UserPW As String, nP_ProID As Integer, nP_TreeId As Integer, sP_OrdnerText As String, sP_Berecht As String, sP_Neu As String) As Integer
        <OperationContract> Function fcSetDokSicherheitsCheck(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer, sP_UserName As String, sP_UserPW As String, nP_ProID As Integer) As Boolean
        <OperationContract> Function fcReSetDokSicherheitsCheck(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer, sP_UserName As String, sP_UserPW As String, nP_ProID As Integer) As Boolean
    End Interface

    Public Class Service
        Implements IServiceAt, IServiceExample

#Region "clients and users"
        Public Function fcGetDBNr(sP_Key As String, sP_Subdomain As String) As Integer Implements IServiceExample.fcGetDBNr
            CheckKey(sP_Key)
            Return If(Db.Root.<client>.FirstOrDefault(Function(c) c.@subdomain = sP_Subdomain)?.@db, 0)
        End Function

        Public Function fcGetManID(sP_Key As String, nP_DBNr As Integer, sP_Subdomain As String) As Integer Implements IServiceExample.fcGetManID
            CheckKey(sP_Key)
            Return If(Db.Root.<client>.FirstOrDefault(Function(c) c.@db = nP_DBNr AndAlso c.@subdomain = sP_Subdomain)?.@id, 0)
        End Function

        Public Function fcGetManSSL(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer) As Boolean Implements IServiceExample.fcGetManSSL
            CheckKey(sP_Key)
            Return Client(nP_DBNr, nP_ManID)?.@ssl = "true"
        End Function

        Public Function fcGetUserID(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, sP_User As String, sP_Kennwort As String) As Integer Implements IServiceExample.fcGetUserID
            CheckKey(sP_Key)
            Dim name = Dec(sP_User), password = Dec(sP_Kennwort)
            Return If(Client(nP_DBNr, nP_ManID)?.<user>.FirstOrDefault(Function(u) u.@name = name AndAlso u.@password = password)?.@id, 0)
        End Function

        Public Function fcGetUserData(Key As String, DBNr As Integer, ClientID As Integer, UserID As Integer) As Byte() Implements IServiceAt.fcGetUserData
            CheckKey(Key)
            Dim u = User(Client(DBNr, ClientID), UserID)
            Return Zip(("UserName,Name,Surname,Mail,Phone", If(u Is Nothing, New Object()() {}, {New Object() {u.@name, u.@first, u.@last, u.@mail, u.@phone}})))
        End Function

        Public Function fcGetUsersOfProject(Key As String, DBNr As Integer, ClientID As Integer, ProjectID As Integer) As Byte() Implements IServiceAt.fcGetUsersOfProject
            CheckKey(Key)
            Return IdTable(Ids(Project(DBNr, ProjectID)?.@users))
        End Function

        Public Function fcGetUserGroupsOfProject(Key As String, DBNr As Integer, ClientID As Integer, ProjectID As Integer) As Byte() Implements IServiceAt.fcGetUserGroupsOfProject
            CheckKey(Key)
            Dim groups = Project(DBNr, ProjectID).<group>
            Return Zip(("ID,Name,FixedPermissions", groups.Select(Function(g) New Object() {CInt(g.@id), g.@name, g.@fixed = "true"})))
        End Function

        Public Function fcGetUsersOfGroup(Key As String, DBNr As Integer, ClientID As Integer, ProjectID As Integer, GroupID As Integer) As Byte() Implements IServiceAt.fcGetUsersOfGroup
            CheckKey(Key)
            Return IdTable(Ids(Project(DBNr, ProjectID).<group>.FirstOrDefault(Function(g) g.@id = GroupID)?.@members))
        End Function

        Public Function fcGetFolderPath(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer) As String Implements IServiceExample.fcGetFolderPath
            CheckKey(sP_Key)
            Return Enc(UserDir(Client(nP_DBNr, nP_ManID), nP_UserID))
        End Function
#End Region

#Region "folders, permissions, lock"
        Public Function fcCheckTreeID(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_ProID As Integer, nP_TreeID As Integer) As Boolean Implements IServiceAt.fcCheckTreeID
            CheckKey(sP_Key)
            Return Folder(Project(nP_DBNr, nP_ProID), nP_TreeID) IsNot Nothing
        End Function

        Public Function fcGetVirtualFilePath(Key As String, DBNr As Integer, ClientID As Integer, ProjectID As Integer, TreeID As Integer) As Byte() Implements IServiceAt.fcGetVirtualFilePath
            CheckKey(Key)
            Dim p = Project(DBNr, ProjectID)
            Return Zip(("Name", Ancestors(p, Folder(p, TreeID)).Select(Function(f) New Object() {f.@name})))
        End Function

        ''' <summary>Table 0 the groups' and table 1 the users' entries of a permission text.</summary>
        Private Function PermissionTables(perm As String) As Byte()
            Dim parts = Halves(perm)
            Return Zip(("ID,Permission", Entries(parts(1)).Select(Function(e) New Object() {e.Id, e.Code})),
                       ("ID,Permission", Entries(parts(0)).Select(Function(e) New Object() {e.Id, e.Code})))
        End Function

        Public Function fcGetPermissionsOfFolder(Key As String, DBNr As Integer, ClientID As Integer, ProjectID As Integer, TreeNodeID As Integer) As Byte() Implements IServiceAt.fcGetPermissionsOfFolder
            CheckKey(Key)
            Return PermissionTables(Folder(Project(DBNr, ProjectID), TreeNodeID)?.@perm)
        End Function

        Public Function fcGetPermissionsOfDocument(Key As String, DBNr As Integer, ClientID As Integer, ProjectID As Integer, FileID As Integer) As Byte() Implements IServiceAt.fcGetPermissionsOfDocument
            CheckKey(Key)
            Dim p = Project(DBNr, ProjectID), d = Document(p, FileID)
            Return If(d Is Nothing, Nothing, PermissionTables(DocPerm(p, d)))
        End Function

        Public Function fcGetCreateFilePermission(Key As String, DBNr As Integer, ClientID As Integer, UserID As Integer, ProjectID As Integer, TreeID As Integer) As Boolean Implements IServiceAt.fcGetCreateFilePermission
            CheckKey(Key)
            Dim p = Project(DBNr, ProjectID), f = Folder(p, TreeID)
            Return MayAddDocument(p, f, UserID)
        End Function

        Public Function fcGetFolderAddBerechtDetail(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer, nP_ProID As Integer, nP_TreeID As Integer) As Boolean Implements IServiceExample.fcGetFolderAddBerechtDetail
            CheckKey(sP_Key)
            Return Ids(Folder(Project(nP_DBNr, nP_ProID), nP_TreeID)?.@addFolder).Contains(nP_UserID)
        End Function

        Public Function fcGetDokSicherheitsCheck(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_ProID As Integer) As Integer Implements IServiceAt.fcGetDokSicherheitsCheck
            CheckKey(sP_Key)
            Return Project(nP_DBNr, nP_ProID).@lock
        End Function

        ''' <summary>Locks the project's folder tree for the user, if it is free or his already.</summary>
        Public Function fcSetDokSicherheitsCheck(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer, sP_UserName As String, sP_UserPW As String, nP_ProID As Integer) As Boolean Implements IServiceExample.fcSetDokSicherheitsCheck
            CheckKey(sP_Key)
            Dim p = Project(nP_DBNr, nP_ProID)
            If Login(Client(nP_DBNr, nP_ManID), nP_UserID, sP_UserName, sP_UserPW) Is Nothing OrElse Not {0, nP_UserID}.Contains(CInt(p.@lock)) Then Return False
            p.@lock = nP_UserID
            Save()
            Return True
        End Function

        Public Function fcReSetDokSicherheitsCheck(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer, sP_UserName As String, sP_UserPW As String, nP_ProID As Integer) As Boolean Implements IServiceExample.fcReSetDokSicherheitsCheck
            CheckKey(sP_Key)
            Dim p = Project(nP_DBNr, nP_ProID)
            If Login(Client(nP_DBNr, nP_ManID), nP_UserID, sP_UserName, sP_UserPW) Is Nothing OrElse p.@lock <> nP_UserID Then Return False
            p.@lock = 0
            Save()
            Return True
        End Function

        ''' <summary>
        ''' A new folder below the given one, with its parent's permissions unless others are given;
        ''' the user must hold the tree lock and may create folders there. -1 on failure.
        ''' </summary>
        Public Function fcAddTreeNode(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer, sP_UserName As String, sP_UserPW As String, nP_ProID As Integer, nP_TreeId As Integer, sP_OrdnerText As String, sP_Berecht As String, sP_Neu As String) As Integer Implements IServiceExample.fcAddTreeNode
            CheckKey(sP_Key)
            Dim p = Project(nP_DBNr, nP_ProID), parent = Folder(p, nP_TreeId)
            If Login(Client(nP_DBNr, nP_ManID), nP_UserID, sP_UserName, sP_UserPW) Is Nothing OrElse parent Is Nothing OrElse
               p.@lock <> nP_UserID OrElse Not Ids(parent.@addFolder).Contains(nP_UserID) Then Return -1
            Dim id = NextId("folder")
            p.Add(<folder id=<%= id %> parent=<%= nP_TreeId %> name=<%= Dec(sP_OrdnerText) %>
                      perm=<%= If(sP_Berecht <> "", sP_Berecht, parent.@perm) %> addFolder=<%= parent.@addFolder %>/>)
            Save()
            Return id
        End Function

        ''' <summary>Removes a folder below the root with its subfolders and their documents.</summary>
        Public Function fcDeleteFolder(Key As String, DBNr As Integer, ClientID As Integer, UserID As Integer, ProjectID As Integer, TreeID As Integer) As Boolean Implements IServiceExample.fcDeleteFolder
            CheckKey(Key)
            Dim p = Project(DBNr, ProjectID), f = Folder(p, TreeID)
            If f Is Nothing OrElse f.@parent = 0 OrElse Not {0, UserID}.Contains(CInt(p.@lock)) OrElse Not Ids(f.@addFolder).Contains(UserID) Then Return False
            Dim folders = Subtree(p, f)
            Dim docs = p.<doc>.Where(Function(d) folders.Any(Function(x) x.@id = d.@tree)).ToList()
            docs.<ver>.ToList().ForEach(Sub(v) DeleteFile(v.@path))
            docs.Remove()
            folders.Remove()
            Save()
            Return True
        End Function
#End Region

#Region "documents"
        Public Function fcHasReadPermissionForDocument(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer, nP_ProID As Integer, nP_DokID As Integer) As Boolean Implements IServiceAt.fcHasReadPermissionForDocument
            CheckKey(sP_Key)
            Dim p = Project(nP_DBNr, nP_ProID)
            Return DocCode(p, Document(p, nP_DokID), nP_UserID) <> "K"
        End Function

        Public Function fcGetDokBerecht(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer, nP_ProID As Integer, nP_DokID As Integer) As Boolean Implements IServiceExample.fcGetDokBerecht
            CheckKey(sP_Key)
            Dim p = Project(nP_DBNr, nP_ProID)
            Return DocCode(p, Document(p, nP_DokID), nP_UserID) = "S"
        End Function

        Public Function fcGetDokLiz(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer) As Decimal Implements IServiceExample.fcGetDokLiz
            CheckKey(sP_Key)
            Dim c = Client(nP_DBNr, nP_ManID)
            Dim used As Long = c.<project>.<doc>.<ver>.Sum(Function(v) CLng(v.@size))
            Return Math.Max(0D, CDec(c.@quotaMB) - used / 1048576D)
        End Function

        Public Function fcGetMaxUpload(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer) As Decimal Implements IServiceExample.fcGetMaxUpload
            CheckKey(sP_Key)
            Return CDec(Client(nP_DBNr, nP_ManID).@maxUploadMB)
        End Function

        Public Function fcGetNewDokName(sP_Key As String, sP_Path As String, sP_Extention As String) As String Implements IServiceExample.fcGetNewDokName
            CheckKey(sP_Key)
            Return Enc(NewName(Dec(sP_Path), Dec(sP_Extention)))
        End Function

        Public Function fcGetDokSize(sP_Key As String, sP_FilePath As String) As Long Implements IServiceExample.fcGetDokSize
            CheckKey(sP_Key)
            Return Size(Dec(sP_FilePath))
        End Function

        ''' <summary>Deletes an uploaded file that no document version uses.</summary>
        Public Function fcDeleteFile(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer, sP_Path As String) As Boolean Implements IServiceExample.fcDeleteFile
            CheckKey(sP_Key)
            Dim serverPath = Norm(Dec(sP_Path))
            If Size(serverPath) < 0 OrElse Db.Root.Descendants("ver").Any(Function(v) v.@path = serverPath) Then Return False
            DeleteFile(serverPath)
            Return True
        End Function

        ''' <summary>
        ''' A new document with its first version, the file uploaded before into the user's
        ''' documents folder. The user needs write permission on the folder. 0 on failure.
        ''' </summary>
        Public Function fcInsertDok(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer, nP_ProID As Integer, nP_TreeID As Integer, sP_VerName As String, sP_VerNameIntern As String, sP_VerGroesse As String, nP_VerGroesseIntern As Decimal, sP_VerEndung As String, sP_Berecht As String, sP_Benach As String, sP_Beschreib As String, sP_Text1 As String, sP_Text2 As String, sP_Text3 As String, sP_Text4 As String) As Integer Implements IServiceExample.fcInsertDok
            CheckKey(sP_Key)
            Dim c = Client(nP_DBNr, nP_ManID), p = Project(nP_DBNr, nP_ProID), f = Folder(p, nP_TreeID)
            Dim serverPath = UserDir(c, nP_UserID) & "\documents\" & Dec(sP_VerNameIntern)
            If Not MayAddDocument(p, f, nP_UserID) OrElse Size(serverPath) < 0 Then Return 0
            Dim id = NextId("doc")
            p.Add(<doc id=<%= id %> tree=<%= nP_TreeID %> owner=<%= nP_UserID %> perm=<%= Dec(sP_Berecht) %> notify=<%= Dec(sP_Benach) %>
                      desc=<%= Dec(sP_Beschreib) %> t1=<%= Dec(sP_Text1) %> t2=<%= Dec(sP_Text2) %> t3=<%= Dec(sP_Text3) %> t4=<%= Dec(sP_Text4) %>>
                      <%= NewVersion(1, Dec(sP_VerName), Dec(sP_VerEndung), serverPath) %>
                  </doc>)
            Save()
            Return id
        End Function

        ''' <summary>The document's next version, from a file uploaded into the user's documents folder.</summary>
        Public Function fcInsertDokVer(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer, nP_ProID As Integer, nP_DokID As Integer, nP_VerNr As Integer, sP_DokName As String, sP_DokNameIntern As String, sP_DokGroesse As String, nP_DokGroesse As Decimal, sP_DokEndung As String, sP_Sprache As String) As Integer Implements IServiceExample.fcInsertDokVer
            CheckKey(sP_Key)
            Dim p = Project(nP_DBNr, nP_ProID), d = Document(p, nP_DokID)
            Dim serverPath = UserDir(Client(nP_DBNr, nP_ManID), nP_UserID) & "\documents\" & Dec(sP_DokNameIntern)
            If DocCode(p, d, nP_UserID) <> "S" OrElse Size(serverPath) < 0 Then Return 0
            Dim nr = d.<ver>.Max(Function(v) CInt(v.@nr)) + 1
            d.Add(NewVersion(nr, Dec(sP_DokName), Dec(sP_DokEndung), serverPath))
            Save()
            Return nr
        End Function

        ''' <summary>Replaces the file of a version in place (its old file is deleted).</summary>
        Public Function fcUpdateDokVer(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer, nP_ProID As Integer, nP_DokID As Integer, nP_VerNr As Integer, sP_DokName As String, sP_DokNameIntern As String, sP_DokGroesse As String, nP_DokGroesse As Decimal, sP_DokEndung As String, sP_Path As String, sP_Sprache As String) As Integer Implements IServiceExample.fcUpdateDokVer
            CheckKey(sP_Key)
            Dim p = Project(nP_DBNr, nP_ProID), d = Document(p, nP_DokID), v = Version(d, nP_VerNr)
            Dim serverPath = Norm(Dec(sP_Path) & "\" & Dec(sP_DokNameIntern))
            If v Is Nothing OrElse DocCode(p, d, nP_UserID) <> "S" OrElse Size(serverPath) < 0 Then Return 0
            If v.@path <> serverPath Then DeleteFile(v.@path)
            v.ReplaceWith(NewVersion(nP_VerNr, Dec(sP_DokName), Dec(sP_DokEndung), serverPath))
            Save()
            Return nP_VerNr
        End Function

        ''' <summary>
        ''' One row: name, description, Info1-4, the server file name, the client file name, the
        ''' folder and the date of the version. No row when it does not exist.
        ''' </summary>
        Public Function fcGetDocumentData(Key As String, DBNr As Integer, ClientID As Integer, ProjectID As Integer, FileID As Integer, FileVersion As Integer) As Byte() Implements IServiceAt.fcGetDocumentData
            CheckKey(Key)
            Dim d = Document(Project(DBNr, ProjectID), FileID), v = Version(d, FileVersion)
            Return Zip(("Name,Description,Info1,Info2,Info3,Info4,ServerName,FileName,TreeID,Date",
                        If(v Is Nothing, New Object()() {}, {New Object() {v.@name, d.@desc, d.@t1, d.@t2, d.@t3, d.@t4, Path.GetFileName(v.@path.Replace("\"c, "/"c)),
                                                             v.@name & v.@ext, CInt(d.@tree), XmlConvert.ToDateTime(v.@date, XmlDateTimeSerializationMode.Local)}})))
        End Function

        Public Function fcGetDokPfad(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer, nP_ProID As Integer, nP_DokID As Integer, nP_VerNr As Integer) As String Implements IServiceExample.fcGetDokPfad
            CheckKey(sP_Key)
            Dim v = Version(Document(Project(nP_DBNr, nP_ProID), nP_DokID), nP_VerNr)
            Return If(v Is Nothing, "", Enc(v.@path))
        End Function

        ''' <summary>
        ''' The state of the client's copy of a version: 2 gone, 1 a newer version exists, 3 the
        ''' version was replaced after the copy's date, else 5 (up to date).
        ''' </summary>
        Public Function fcGetDokNew(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer, nP_ProID As Integer, nP_DokID As Integer, nP_VerNr As Integer, dtP_DokDatum As Date) As Integer Implements IServiceExample.fcGetDokNew
            CheckKey(sP_Key)
            Dim d = Document(Project(nP_DBNr, nP_ProID), nP_DokID), v = Version(d, nP_VerNr)
            ' A scan has no base version: 0 names none, so it is not reported as gone.
            If nP_VerNr = 0 Then Return 0
            If v Is Nothing Then Return 2
            If d.<ver>.Any(Function(x) x.@nr > nP_VerNr) Then Return 1
            Dim changed = XmlConvert.ToDateTime(v.@date, XmlDateTimeSerializationMode.Utc) - dtP_DokDatum.ToUniversalTime()
            Return If(Math.Abs(changed.TotalMilliseconds) >= 1, 3, 5)
        End Function

        ''' <summary>The newest version of each document in the folder whose file name matches.</summary>
        Public Function fcFindFiles(Key As String, DBNr As Integer, ProjectID As Integer, TreeID As Integer, MatchingField As Integer, matcher As String) As Byte() Implements IServiceAt.fcFindFiles
            CheckKey(Key)
            Dim hits = From d In Project(DBNr, ProjectID).<doc> Where d.@tree = TreeID AndAlso d.@trash <> "true"
                       Let v = d.<ver>.Last() Where Regex.IsMatch(v.@name & v.@ext, matcher)
                       Select New Object() {CInt(d.@id), CInt(v.@nr)}
            Return Zip(("FileID,Version", hits))
        End Function

        ''' <summary>Deletes a document for good, with its files.</summary>
        Public Function fcDeleteDocument(Key As String, DBNr As Integer, ClientID As Integer, UserID As Integer, ProjectID As Integer, FileID As Integer) As Boolean Implements IServiceAt.fcDeleteDocument
            CheckKey(Key)
            Dim p = Project(DBNr, ProjectID), d = Document(p, FileID)
            If DocCode(p, d, UserID) <> "S" Then Return False
            d.<ver>.ToList().ForEach(Sub(v) DeleteFile(v.@path))
            d.Remove()
            Save()
            Return True
        End Function

        Public Function fcGetNotificationsOfDocument(Key As String, DBNr As Integer, ClientID As Integer, ProjectID As Integer, FileID As Integer) As Byte() Implements IServiceAt.fcGetNotificationsOfDocument
            CheckKey(Key)
            Dim d = Document(Project(DBNr, ProjectID), FileID)
            Return If(d Is Nothing, Nothing, IdTable(Ids(d.@notify)))
        End Function

        ''' <summary>Records whom to notify of the documents (a list of IDs, as Notifications writes it).</summary>
        Public Sub fcMerkeBenachrichtigung(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer, nP_ProID As Integer, sP_FileIDs As String, sP_UserIDs As String) Implements IServiceExample.fcMerkeBenachrichtigung
            CheckKey(sP_Key)
            Dim p = Project(nP_DBNr, nP_ProID)
            For Each id In Ids(Dec(sP_FileIDs))
                Document(p, id)?.SetAttributeValue("notify", Dec(sP_UserIDs))
            Next
            Save()
        End Sub

        ''' <summary>"Sends" the mail about new documents: it goes to the client's outbox in the store.</summary>
        Public Sub fcBenachrichtigeBenutzerNewFile(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer, nP_ProID As Integer, nP_FileCount As Integer, sP_FileIDs As String, sP_FileNamen As String, nP_EmailAnUserID As Integer, sP_AnhangFuerDB As String, sP_Sprache As String) Implements IServiceExample.fcBenachrichtigeBenutzerNewFile
            CheckKey(sP_Key)
            Client(nP_DBNr, nP_ManID).Add(<mail from=<%= nP_UserID %> to=<%= nP_EmailAnUserID %> project=<%= nP_ProID %>
                                              files=<%= Dec(sP_FileIDs) %> names=<%= Dec(sP_FileNamen) %> lang=<%= sP_Sprache %>/>)
            Save()
        End Sub

        Public Function fcGetWriteDefectPermission(Key As String, DBNr As Integer, ClientID As Integer, UserID As Integer, ProjectID As Integer, DefectID As Integer) As Boolean Implements IServiceAt.fcGetWriteDefectPermission
            CheckKey(Key)
            Return MayWriteDefect(Project(DBNr, ProjectID).<defect>.FirstOrDefault(Function(x) x.@id = DefectID), UserID)
        End Function

        ''' <summary>Adds a photo, uploaded into the user's defect_images folder, to a defect.</summary>
        Public Function fcInsertFehlFoto(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_ProID As Integer, nP_FehlID As Integer, nP_UserID As Integer, sP_File As String, sP_Endung As String, bP_Intern As Boolean, sP_FotoName As String) As Integer Implements IServiceAt.fcInsertFehlFoto
            CheckKey(sP_Key)
            Dim defect = Project(nP_DBNr, nP_ProID).<defect>.FirstOrDefault(Function(x) x.@id = nP_FehlID)
            Dim serverPath = UserDir(Client(nP_DBNr, nP_ManID), nP_UserID) & "\defect_images\" & Dec(sP_File)
            If defect Is Nothing OrElse Size(serverPath) < 0 Then Return 0
            Dim id = NextId("photo")
            defect.Add(<photo id=<%= id %> user=<%= nP_UserID %> name=<%= Dec(sP_FotoName) %> ext=<%= Dec(sP_Endung) %> path=<%= serverPath %>/>)
            Save()
            Return id
        End Function
#End Region

#Region "document packages"
        Public Function fcGetDocumentPackages(Key As String, DBNr As Integer, ClientID As Integer, UserID As Integer, ProjectID As Integer) As Byte() Implements IServiceExample.fcGetDocumentPackages
            CheckKey(Key)
            Return Zip(("ID,Title", Project(DBNr, ProjectID).<package>.Select(Function(k) New Object() {CInt(k.@id), k.@title})))
        End Function

        ''' <summary>Adds a document the user may read to a package of its project.</summary>
        Public Function fcAddToDocumentPackage(Key As String, DBNr As Integer, ClientID As Integer, UserID As Integer, ProjectID As Integer, FileID As Integer, PackageID As Integer) As Boolean Implements IServiceExample.fcAddToDocumentPackage
            CheckKey(Key)
            Dim p = Project(DBNr, ProjectID)
            Dim package = p.<package>.FirstOrDefault(Function(k) k.@id = PackageID)
            If package Is Nothing OrElse DocCode(p, Document(p, FileID), UserID) = "K" Then Return False
            package.@files = String.Join(",", Ids(package.@files).Append(FileID).Distinct())
            Save()
            Return True
        End Function
#End Region

    End Class

End Namespace
