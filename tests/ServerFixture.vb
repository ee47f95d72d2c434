Imports System.Diagnostics
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' Starts the Obvidor server stand-in (stubs/Server, which the test project builds) on
''' 127.0.0.1:55747 for the tests of the "Server" collection and stops it after them. Each start
''' begins from the stand-in's data.xml.
''' </summary>
Public Class ServerFixture
    Implements IDisposable

    Public Const Domain As String = "http://localhost:55747/"
    Public Const UsersKey As String = "Software\RenriRen\ObvidorTests\ServerUsers"
    Private _server As Process

    Public Sub New()
        ' If anything already answers on the port, the fixture refuses to start, so tests never
        ' run against a server whose data did not come from a fresh start.
        If Answers() Then Throw New InvalidOperationException("port 55747 is taken: stop the server stand-in running there")
        ' tests/bin/<configuration>/net48 → stubs/Server/bin/<configuration>/net10.0
        Dim testDir As New IO.DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        ' Four Parent steps climb from the test binaries to the folder that holds both tests and
        ' stubs, and the configuration folder name is reused for the server build.
        Dim dll = IO.Path.Combine(testDir.Parent.Parent.Parent.Parent.FullName, "stubs", "Server", "bin", testDir.Parent.Name, "net10.0", "ObvidorServer.dll")
        ' UseShellExecute False starts dotnet directly; the DLL path is quoted so spaces in it
        ' survive.
        _server = Process.Start(New ProcessStartInfo("dotnet", """" & dll & """ --urls http://127.0.0.1:55747 --Logging:LogLevel:Default=Warning") With {.UseShellExecute = False})
        ' Polls up to 300 times at 100 ms, about 30 seconds, returning once the port accepts a
        ' connection and giving up early if the process has ended.
        For i = 1 To 300
            If Answers() Then Return
            If _server.HasExited Then Exit For
            Thread.Sleep(100)
        Next
        Throw New InvalidOperationException("the server stand-in did not start: " & dll)
    End Sub

    ''' <summary>
    ''' A TCP connection that opens means the port answers and is closed at once; only a
    ''' SocketException counts as no answer.
    ''' </summary>
    Private Shared Function Answers() As Boolean
        Try
            Using New TcpClient("127.0.0.1", 55747)
            End Using
            Return True
        Catch ex As SocketException
            Return False
        End Try
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The process is killed only if still running, then waited on for up to 10 seconds.
        If Not _server.HasExited Then _server.Kill()
        _server.WaitForExit(10000)
    End Sub

    ''' <summary>Logs in through UserService, with UserWebService and the decorated RegistryUserDAO.</summary>
    Public Shared Function NewUserService() As UserService
        ' The saved-users key is created if missing, since the DAO below is given this path.
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey(UsersKey).Close()
        Dim web As New UserWebService(New RijndaelManagedEncryption())
        ' One UserWebService instance serves both the decorator and UserService.
        Return New UserService(New UserDAODecorator(web, New RegistryUserDAO(UsersKey, New ProtectedDataEncryption())), web, New UserValidator())
    End Function

    Public Shared Function LogIn(name As String, password As String, Optional domain As String = Domain) As User
        Return NewUserService().Login(New User With {.Domain = New Uri(domain), .UserName = name, .Password = password})
    End Function
End Class

<CollectionDefinition("Server")>
Public Class ServerCollection
    Implements ICollectionFixture(Of ServerFixture)
End Class
