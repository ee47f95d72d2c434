' Replaces the user's local Access database with the copy shipped in the application's Resources
' folder when the application is newer than the version stored in the registry. The old file is
' moved to the temp folder first. An accessor for its version reads it, and an accessor for the
' new version writes that data into the fresh copy. The registry value changes only after these
' steps succeed, so a failed run leaves the old version recorded.
Imports Microsoft.Win32
Imports System.Windows
Imports log4net
Imports System.IO

Public Class DatabaseUpdater
    Protected Const REGISTRY_PATH As String = "Software\RenriRen\Obvidor"
    Private Const DB_VERSION_REG_KEY As String = "version_database"

    ''' <summary>
    ''' Keyed by database version. Entries are prototypes that getDBAccessor clones, so setting a
    ''' path never changes the registered instance.
    ''' </summary>
    Private _DBAccessors As Dictionary(Of Version, BaseDBAccessor) = New Dictionary(Of Version, BaseDBAccessor)()

    Private _databasePath As String

    Public Sub New(ByVal dbPath As String)
        _databasePath = dbPath
        RegisterDBAccessors()
    End Sub

    Private Sub RegisterDBAccessors()
        _DBAccessors.Add(New Version("1.6.5.0"), New Ver_1650_DBAccessor())
        _DBAccessors.Add(New Version("2.0.0.0"), New Ver_2000_DBAccessor())
        _DBAccessors.Add(New Version("2.1.0.0"), New Ver_2100_DBAccessor())
        _DBAccessors.Add(New Version("2.2.0.0"), New Ver_2200_DBAccessor())
    End Sub

    ''' <summary>
    ''' A missing local file counts as an available update, so update then installs the bundled
    ''' database with nothing to migrate.
    ''' </summary>
    Public Function updateAvailable() As Boolean
        If Not My.Computer.FileSystem.FileExists(getLocalDatabasePath()) Then
            Return True
        End If
        Return getNewVersion() > getOldVersion()
    End Function

    Public Function update() As Boolean
        Try
            'database path
            Dim dbPath As String = New FileInfo(Application.ResourceAssembly.Location).Directory.FullName & "\Resources\Obvidor.mdb"
            'rename db del the old
            If My.Computer.FileSystem.FileExists(getLocalDatabasePath()) Then
                ' The local file must be moved away first, because CopyFile without overwrite
                ' fails when the target exists. Overwrite here replaces any leftover temp copy.
                My.Computer.FileSystem.MoveFile(getLocalDatabasePath(), getTmpDatabasePath(), True)
            End If
            'copy the new to the local path
            My.Computer.FileSystem.CopyFile(dbPath, getLocalDatabasePath())

            'migrate the data of the old DB
            MigrateDB()

            'remove the tmp db
            If My.Computer.FileSystem.FileExists(getTmpDatabasePath()) Then
                My.Computer.FileSystem.DeleteFile(getTmpDatabasePath())
            End If

            'set new version in DB
            setLocalVersion(getNewVersion())

            ' Reached only when every step succeeded.
            Return True
        Catch e As Exception
            ' Puts the old database back, so its data stays and the next start migrates it again.
            If My.Computer.FileSystem.FileExists(getTmpDatabasePath()) Then
                My.Computer.FileSystem.MoveFile(getTmpDatabasePath(), getLocalDatabasePath(), True)
            End If
            Return False
        End Try
    End Function

    Private Sub MigrateDB()
        'if new version of db is available-> migrate db =>
        'old version dbaccessor read
        Dim oldDB As BaseDBAccessor = getDBAccessor(getOldVersion())
        Dim newDB As BaseDBAccessor = getDBAccessor(getNewVersion())

        ' The old data now lives at the temp path, since update moved it there before copying.
        oldDB.SetPath(getTmpDatabasePath())
        newDB.SetPath(getLocalDatabasePath())
        ' Nothing to migrate on a first start: the old version's database does not exist.
        If Not My.Computer.FileSystem.FileExists(oldDB.GetPath()) Then
            Return
        End If

        Dim data As DataSet = oldDB.Read()
        newDB.Write(data)
    End Sub

    Private Function getDBAccessor(ByVal version As Version) As BaseDBAccessor
        If _DBAccessors.ContainsKey(version) Then
            ' Clone keeps the SetPath calls in MigrateDB off the registered prototype.
            Return _DBAccessors(version).Clone()
        End If
        'no db accessor available for this version, take the upper available
        Dim maxVersion As Version = New Version("1.0.0.0")
        For Each availableVersion As Version In _DBAccessors.Keys
            If availableVersion > maxVersion And availableVersion < version Then
                maxVersion = availableVersion
            End If
        Next
        Return _DBAccessors(maxVersion).Clone()
    End Function

    Private Function getNewVersion() As Version
        ' The running application's version is taken as the new database version.
        Return New Version(My.Application.Info.Version)
    End Function

    Private Function getOldVersion() As Version
        Dim oldVersion As String = Nothing
        Try
            Dim regKey As RegistryKey = Registry.CurrentUser.OpenSubKey(REGISTRY_PATH, False)
            ' When the value is absent, the oldest registered schema version is assumed.
            oldVersion = CStr(regKey.GetValue(DB_VERSION_REG_KEY, "1.6.5.0"))
            regKey.Close()
        Catch
        End Try
        Return New Version(oldVersion)
    End Function

    Private Sub setLocalVersion(ByVal version As Version)
        ' Opened writable. The key is expected to exist already.
        Dim regKey As RegistryKey = Registry.CurrentUser.OpenSubKey(REGISTRY_PATH, True)
        regKey.SetValue(DB_VERSION_REG_KEY, version.ToString())
        regKey.Close()
    End Sub

    Private Function getLocalDatabasePath() As String
        Return _databasePath
    End Function

    Private Function getTmpDatabasePath() As String
        ' Fixed file name in the user's temp directory, shared by update and MigrateDB.
        Return My.Computer.FileSystem.SpecialDirectories.Temp & "\Obvidor.mdb"
    End Function
End Class
