' Part of the Obvidor server stand-in: /PhoneService.asmx, the operations the client calls, each
' in the SOAP namespace of its proxy method and with the proxy's parameter names.
Imports Store

Namespace ObvidorPhoneWebService

    <ServiceContract(Namespace:="http://webservice.obvidor.at/")>
    Public Interface IPhoneServiceAt
        <OperationContract> Function fcDeleteDok(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_ProID As Integer, nP_FileID As Integer, nP_UserID As Integer, sP_Sprache As String) As Boolean
        <OperationContract> Function fcDocInfoTextsEnabled(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer) As Boolean
        <OperationContract> Function fcGetDokTree(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_ProID As Integer, nP_UserID As Integer) As Byte()
        <OperationContract> Function fcUpdateDokBeschreib(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_ProID As Integer, nP_FileID As Integer, nP_VerNr As Integer, nP_UserID As Integer, sP_DokBeschreib As String) As Boolean
        <OperationContract> Function fcUpdateDokText(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_ProID As Integer, nP_FileID As Integer, nP_VerNr As Integer, nP_UserID As Integer, nP_TextID As Integer, sP_DokText As String) As Boolean
    End Interface

    <ServiceContract(Namespace:="http://webservice.obvidor.example/")>
    Public Interface IPhoneServiceExample
        <OperationContract> Function fcGetDokZusatzTexte(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer) As Byte()
        <OperationContract> Function fcGetUserPro(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer, nP_SynchData As Integer) As Byte()
    End Interface

    Public Class PhoneService
        Implements IPhoneServiceAt, IPhoneServiceExample

        Public Function fcGetUserPro(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer, nP_SynchData As Integer) As Byte() Implements IPhoneServiceExample.fcGetUserPro
            CheckKey(sP_Key)
            Dim projects = UserProjects(Client(nP_DBNr, nP_ManID), nP_UserID)
            Return Zip(("ID,Name", projects.Select(Function(p) New Object() {CInt(p.@id), p.@name})))
        End Function

        ''' <summary>
        ''' The project's folders, parents before children: project, ID, parent, depth, name,
        ''' whether the user may add documents, whether he may create folders.
        ''' </summary>
        Public Function fcGetDokTree(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_ProID As Integer, nP_UserID As Integer) As Byte() Implements IPhoneServiceAt.fcGetDokTree
            CheckKey(sP_Key)
            Dim p = Project(nP_DBNr, nP_ProID)
            Return Zip(("ProjectID,ID,ParentID,Depth,Name,Writeable,CreateFolder",
                        p.<folder>.Select(Function(f) New Object() {nP_ProID, CInt(f.@id), CInt(f.@parent), Ancestors(p, f).Count - 1, f.@name,
                                                                     MayAddDocument(p, f, nP_UserID), Ids(f.@addFolder).Contains(nP_UserID)})))
        End Function

        Public Function fcDocInfoTextsEnabled(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer) As Boolean Implements IPhoneServiceAt.fcDocInfoTextsEnabled
            CheckKey(sP_Key)
            Return Client(nP_DBNr, nP_ManID).@infoTexts = "true"
        End Function

        ''' <summary>One row: the client, the four German names of Info1-4, the four English ones.</summary>
        Public Function fcGetDokZusatzTexte(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_UserID As Integer) As Byte() Implements IPhoneServiceExample.fcGetDokZusatzTexte
            CheckKey(sP_Key)
            Dim c = Client(nP_DBNr, nP_ManID)
            Dim row = New Object() {nP_ManID}.Concat(c.@de.Split("|"c)).Concat(c.@en.Split("|"c)).ToArray()
            Return Zip(("ClientID,De1,De2,De3,De4,En1,En2,En3,En4", {row}))
        End Function

        ''' <summary>Moves a document to the trash: it stays in the store but is gone for the client.</summary>
        Public Function fcDeleteDok(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_ProID As Integer, nP_FileID As Integer, nP_UserID As Integer, sP_Sprache As String) As Boolean Implements IPhoneServiceAt.fcDeleteDok
            CheckKey(sP_Key)
            Dim p = Project(nP_DBNr, nP_ProID), d = Document(p, nP_FileID)
            If DocCode(p, d, nP_UserID) <> "S" Then Return False
            d.@trash = "true"
            Save()
            Return True
        End Function

        ''' <summary>Sets a text of a document: 0 its description, 1-4 Info1-4 (the texts belong to the document).</summary>
        Private Function SetText(nP_DBNr As Integer, nP_ProID As Integer, nP_FileID As Integer, nP_VerNr As Integer, nP_UserID As Integer, attribute As String, text As String) As Boolean
            Dim p = Project(nP_DBNr, nP_ProID), d = Document(p, nP_FileID)
            If Version(d, nP_VerNr) Is Nothing OrElse DocCode(p, d, nP_UserID) <> "S" Then Return False
            d.SetAttributeValue(attribute, Dec(text))
            Save()
            Return True
        End Function

        Public Function fcUpdateDokBeschreib(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_ProID As Integer, nP_FileID As Integer, nP_VerNr As Integer, nP_UserID As Integer, sP_DokBeschreib As String) As Boolean Implements IPhoneServiceAt.fcUpdateDokBeschreib
            CheckKey(sP_Key)
            Return SetText(nP_DBNr, nP_ProID, nP_FileID, nP_VerNr, nP_UserID, "desc", sP_DokBeschreib)
        End Function

        Public Function fcUpdateDokText(sP_Key As String, nP_DBNr As Integer, nP_ManID As Integer, nP_ProID As Integer, nP_FileID As Integer, nP_VerNr As Integer, nP_UserID As Integer, nP_TextID As Integer, sP_DokText As String) As Boolean Implements IPhoneServiceAt.fcUpdateDokText
            CheckKey(sP_Key)
            Return nP_TextID >= 1 AndAlso nP_TextID <= 4 AndAlso SetText(nP_DBNr, nP_ProID, nP_FileID, nP_VerNr, nP_UserID, "t" & nP_TextID, sP_DokText)
        End Function
    End Class

End Namespace
