' Drives a WPF WebBrowser that shows the server's web pages. It registers a script manager that
' page script can call, and it suppresses script errors and enables the context menu through a
' host UI handler. Login and page display navigate relative to the user's domain. Project and tree
' IDs are read by calling JavaScript functions on the loaded page, and logout clicks a link
' element on that page.
Imports mshtml
Imports System.Windows.Controls
Imports System.IO
Imports log4net
Imports System.Web.Services.Protocols
Imports SHDocVw

Partial Public Class WebBrowserHandler

    Private ReadOnly Log As ILog = LogManager.GetLogger(GetType(WebBrowserHandler))

    Private _browser As Controls.WebBrowser

    Private _loginUserBuffer As User

    Private _zoom As Double = 1

    Private _validator As New UserValidator
    Private _userService As IUserService
    Private _browserHostUIHandler As WebBrowserHostUIHandler
    Private _prevWebBrowserPtr As SHDocVw.WebBrowser

    Private Const HTML_LOGOUT_ELEMENT_LINK_ID As String = "ctl00_plLoginView1_LoginStatus2"
    Private Const HTML_USERNAME_INPUT_ELEMENT_ID As String = "plLogin_UserName"
    Private Const HTML_PASSWORD_INPUT_ELEMENT_ID As String = "plLogin_Password"
    Private Const HTML_LOGIN_BUTTON_ELEMENT_ID As String = "plLogin_LoginButton"

    Private Const JAVASCRIPT_FCCHECKJAVASCRIPT As String = "fcCheckJavaScript"
    Private Const JAVASCRIPT_GETPROJECTID As String = "fcGetCurrProID"
    Private Const JAVASCRIPT_GETTREENODEID As String = "fcGetCurrTreeID"

    Public Sub New(ByRef browser As Controls.WebBrowser, ByRef scriptManager As WebBrowserScriptManager, ByRef UserService As IUserService)


        _browser = browser
        ' ObjectForScripting exposes scriptManager to page JavaScript as window.external.
        _browser.ObjectForScripting = scriptManager
        _userService = UserService

        _browserHostUIHandler = New WebBrowserHostUIHandler(_browser)
        _browserHostUIHandler.ScriptErrorsSuppressed = True
        _browserHostUIHandler.IsWebBrowserContextMenuEnabled = True

        AddHandler _browser.LoadCompleted, AddressOf LoadCompletedEvent


    End Sub

  

    Public Sub SetZoom(ByVal zoom As Integer)
        _browserHostUIHandler.SetZoom(zoom)
    End Sub

    Public Sub Login(ByRef user As User)

        Log.Info("Login: " & user.ToString)
        _loginUserBuffer = user
        ' The user is kept in a field before the browser starts navigating to that domain's login
        ' page.
        displayPage(user.Domain, WebPage.Login)
    End Sub

    Public Sub Refresh()
        ' Navigating to the current Source reloads the page shown now.
        _browser.Navigate(_browser.Source)
    End Sub

    Public Function getCurrentProjectID() As Integer
        Log.Info("getCurrentProjectID")
        Dim projectID As Integer
        Try
            ' Any failure yields -1, whether the function is missing, the page is not loaded or
            ' the result cannot be converted to Integer.
            projectID = _browser.InvokeScript(JAVASCRIPT_GETPROJECTID)
        Catch ex As Exception
            projectID = -1
        End Try
        Return projectID
    End Function


    Public Function getCurrentTreeNodeID() As Integer
        Log.Info("getCurrentTreeNodeID")
        Dim treeNodeID As Integer
        Try
            treeNodeID = _browser.InvokeScript(JAVASCRIPT_GETTREENODEID)
        Catch ex As Exception
            treeNodeID = -1
        End Try
        Return treeNodeID
    End Function


    Public Sub Logout()
        Log.Info("Logout")
        Try
            Dim doc As HTMLDocument = _browser.Document
            ' If the element is absent, getElementById returns Nothing and the click throws; that
            ' is only logged, so the user stays logged in.
            doc.getElementById(HTML_LOGOUT_ELEMENT_LINK_ID).click()
        Catch ex As Exception
            Log.Error("html element not found", ex)
        End Try

    End Sub

    Private Enum WebPage
        Login
        Documents
        Other
    End Enum


    Private Function currentPage() As WebPage
        If _browser.Source Is Nothing Then
            Return WebPage.Other
        End If
        Dim path As String = _browser.Source.AbsoluteUri
        ' These are substring tests on the whole URI, so a match in the query string counts too;
        ' for example, host/pl/documents.aspx?id=3 gives Documents.
        If path.Contains("/login.aspx") Then
            Return WebPage.Login
        ElseIf path.Contains("/pl/documents.aspx") Then
            Return WebPage.Documents
        Else
            Return WebPage.Other
        End If
    End Function

    Private Sub displayPage(ByVal domain As Uri, ByVal page As WebPage)
        If Not String.IsNullOrEmpty(domain.AbsoluteUri) Then
            Select Case page
                Case WebPage.Login
                    ' The leading slash makes the path absolute, so any path in domain is
                    ' replaced; for example, host/app/ becomes host/login.aspx. WebPage.Other has
                    ' no case and navigates nowhere.
                    _browser.Navigate(New Uri(domain, "/login.aspx"))

                Case WebPage.Documents
                    _browser.Navigate(New Uri(domain, "/pl/documents.aspx"))

            End Select
        End If
    End Sub

    Event LoginPageVisible()
    Event LoginPageHidden()


    Private Sub NewWindowEvent(ByRef ppDisp As Object, ByRef Cancel As Boolean, dwFlags As UInteger, bstrUrlContext As String, bstrUrl As String)

        ' Every new-window request is cancelled. Only URLs containing that handler name are
        ' opened, and they load in this same browser.
        If bstrUrl.Contains("ReportViewerWebControl.axd") Then
            _browser.Navigate(New Uri(bstrUrl))
        End If
        Cancel = True
    End Sub



End Class
