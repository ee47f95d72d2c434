' Part of the Obvidor server stand-in: the web pages the client's embedded browser works in, with
' only what the client reads: /login.aspx (the form WebBrowserHandler fills and sends) and
' /pl/documents.aspx (the user's projects, with links that call the client through
' window.external). XML literals encode the names. A session is a random cookie value in memory.
Imports System.Security.Cryptography
Imports Microsoft.AspNetCore.Http
Imports Store

Public Module Pages
    Private Const SessionCookie As String = "session"
    Private ReadOnly _sessions As New Dictionary(Of String, XElement)

    ''' <summary>The login form. Showing it ends the session, so the logout link leads here.</summary>
    Public Function LoginPage(context As HttpContext) As Task
        _sessions.Remove(If(context.Request.Cookies(SessionCookie), ""))
        context.Response.Cookies.Delete(SessionCookie)
        Return Send(context, "Login",
                    <form method="post" action="/login.aspx">
                        <input type="text" id="plLogin_UserName" name="plLogin_UserName"/>
                        <input type="password" id="plLogin_Password" name="plLogin_Password"/>
                        <input type="submit" id="plLogin_LoginButton" name="plLogin_LoginButton" value="Log in"/>
                    </form>)
    End Function

    ''' <summary>
    ''' Checks name and password against the users of the client named by the first host label
    ''' (as the SOAP services are asked for it); opens a session and goes to the documents page.
    ''' </summary>
    Public Async Function LoginPost(context As HttpContext) As Task
        Dim form = Await context.Request.ReadFormAsync()
        Dim subdomain = context.Request.Host.Host.Split("."c)(0)
        Dim name As String = form("plLogin_UserName"), password As String = form("plLogin_Password")
        Dim u = Db.Root.<client>.Where(Function(c) c.@subdomain = subdomain).<user>.FirstOrDefault(Function(x) x.@name = name AndAlso x.@password = password)
        If u Is Nothing Then
            Await LoginPage(context)
            Return
        End If
        Dim session = Convert.ToHexString(RandomNumberGenerator.GetBytes(16))
        _sessions(session) = u
        context.Response.Cookies.Append(SessionCookie, session, New CookieOptions With {.HttpOnly = True})
        context.Response.Redirect("/pl/documents.aspx")
    End Function

    ''' <summary>
    ''' The user's projects with their folders, documents and defects. A folder chosen by
    ''' ?project=…&amp;tree=… is the current one that fcGetCurrProID and fcGetCurrTreeID return.
    ''' </summary>
    Public Function DocumentsPage(context As HttpContext) As Task
        Dim u As XElement = Nothing
        If Not _sessions.TryGetValue(If(context.Request.Cookies(SessionCookie), ""), u) Then
            context.Response.Redirect("/login.aspx")
            Return Task.CompletedTask
        End If
        Dim userID = CInt(u.@id), projects = UserProjects(u.Parent, userID).ToList()
        Dim projectID As String = context.Request.Query("project"), treeID As String = context.Request.Query("tree")
        Dim current = Folder(projects.FirstOrDefault(Function(p) p.@id = projectID), Val(treeID))
        Dim script = "function fcGetCurrProID() { return " & If(current Is Nothing, -1, current.Parent.@id) & "; }" & vbLf &
                     "function fcGetCurrTreeID() { return " & If(current Is Nothing, -1, current.@id) & "; }"
        Return Send(context, "Documents",
                    <script type="text/javascript"><%= script %></script>,
                    <p><%= u.@first & " " & u.@last %>: <a id="ctl00_plLoginView1_LoginStatus2" href="/login.aspx">log out</a></p>,
                    From p In projects Select
                        <div>
                            <h2><%= p.@name %></h2>
                            <%= FolderList(p, 0, userID, current) %>
                            <%= Ul(From x In p.<defect> Where MayWriteDefect(x, userID) Select
                                         <li>defect <%= x.@title %>: <a href=<%= External("fcAddScanFehl", p.@id, x.@id) %>>scan a photo</a></li>) %>
                        </div>)
    End Function

    ''' <summary>The folders below the parent, each with the documents the user may read.</summary>
    Private Function FolderList(p As XElement, parentID As Integer, userID As Integer, current As XElement) As XElement
        Return Ul(From f In p.<folder> Where f.@parent = parentID Select
                        <li><%= If(f Is current, <b><%= f.@name %></b>, <a href=<%= "/pl/documents.aspx?project=" & p.@id & "&tree=" & f.@id %>><%= f.@name %></a>) %>
                            <%= If(MayAddDocument(p, f, userID), <a href=<%= External("fcAddScanDok", p.@id, f.@id) %>>scan a document</a>, Nothing) %>
                            <%= Ul(From d In p.<doc> Where d.@tree = f.@id AndAlso Document(p, d.@id) IsNot Nothing AndAlso DocCode(p, d, userID) <> "K"
                                     Let v = d.<ver>.Last() Select
                                     <li><%= v.@name & v.@ext %> (version <%= v.@nr %>): <a href=<%= External("fcDownloadFile", p.@id, d.@id, v.@nr) %>>download</a>,
                                         <a href=<%= External("fcAddScanDokVer", p.@id, d.@id) %>>scan a new version</a></li>) %>
                            <%= FolderList(p, f.@id, userID, current) %>
                        </li>)
    End Function

    ''' <summary>A list of the items, or nothing when there are none (an empty ul would not close).</summary>
    Private Function Ul(items As IEnumerable(Of XElement)) As XElement
        Return If(items.Any(), <ul><%= items %></ul>, Nothing)
    End Function

    Private Function External(name As String, ParamArray args As Object()) As String
        Return "javascript:void window.external." & name & "(" & String.Join(",", args) & ")"
    End Function

    Private Function Send(context As HttpContext, title As String, ParamArray body As Object()) As Task
        context.Response.ContentType = "text/html; charset=utf-8"
        Return context.Response.WriteAsync("<!DOCTYPE html>" & vbLf & <html><head><title><%= title %></title></head><body><%= body %></body></html>.ToString())
    End Function
End Module
