Imports System.Net
Imports System.Xml

Public Class Updater

    Private Const XML_FILE_ADDRESS As String = "https://updates.example/winclient/update/update.xml"
    Private Const REMOTE_SETUP_ADDRESS As String = "https://updates.example/winclient/download/ObvidorSetup.msi"

    Private Const WINCLIENT_VERSION_KEY As String = "version_winclient"

    Public Function updateAvailable() As Boolean
        Return (getRemoteVersion(WINCLIENT_VERSION_KEY) > getLocalVersion())
    End Function

    Public Function update() As Boolean
        Try
            ' A fixed file name in the temp folder, overwritten by each download.
            Dim dest As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\winclient_setup.msi"
            Using webClient As New WebClient()
                webClient.DownloadFile(REMOTE_SETUP_ADDRESS, dest)
            End Using
            ' This opens the .msi with its associated installer; True means it was launched, not
            ' that the installation finished.
            Process.Start(dest)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Function getRemoteVersion(key As String) As Version
        Dim xmlDoc As XmlDocument = New XmlDocument
        Try
            xmlDoc.Load(XML_FILE_ADDRESS)
            ' Takes the first element with that tag; if there is none, reading InnerText throws
            ' and the fallback below applies.
            Dim element As XmlElement = xmlDoc.GetElementsByTagName(key)(0)
            Return New Version(element.InnerText)
        Catch ex As Exception
            Return New Version("1.0.0.0")
        End Try
    End Function

    Private Function getLocalVersion() As Version
        ' Wraps the running assembly's System.Version in this application's Version type.
        Return New Version(My.Application.Info.Version)
    End Function

End Class
