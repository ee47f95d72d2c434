Imports mshtml

Partial Public Class WebBrowserHandler

    ''' <summary>
    ''' After each load: catch the pop-ups of the page's browser object, send the login form for a
    ''' buffered user, show or hide the login panel, apply the zoom. On the login page without a
    ''' buffered user (after a logout, a rejected login or an expired session) the user is logged out.
    ''' </summary>
    Private Sub LoadCompletedEvent(sender As Object, e As System.Windows.Navigation.NavigationEventArgs)
        Log.Info("LoadCompleted: " & If(_browser.Source Is Nothing, "", _browser.Source.AbsoluteUri))
        Dim wb = _browserHostUIHandler.ActiveX()
        If wb IsNot Nothing AndAlso wb IsNot _prevWebBrowserPtr Then
            If _prevWebBrowserPtr IsNot Nothing Then RemoveHandler _prevWebBrowserPtr.NewWindow3, AddressOf NewWindowEvent
            AddHandler wb.NewWindow3, AddressOf NewWindowEvent
            _prevWebBrowserPtr = wb
        End If

        If currentPage() = WebPage.Login Then
            Dim user = _loginUserBuffer
            _loginUserBuffer = Nothing
            If user Is Nothing OrElse Not submitLogin(user) Then
                RaiseEvent LoginPageVisible()
                If _userService.GetCurrentUser() IsNot Nothing Then _userService.Logout()
            End If
        Else
            RaiseEvent LoginPageHidden()
        End If
        _browserHostUIHandler.Apply()
    End Sub

    Private Function submitLogin(user As User) As Boolean
        Try
            Dim doc As HTMLDocument = _browser.Document
            CType(doc.getElementById(HTML_USERNAME_INPUT_ELEMENT_ID), IHTMLInputElement).value = user.UserName
            CType(doc.getElementById(HTML_PASSWORD_INPUT_ELEMENT_ID), IHTMLInputElement).value = user.Password
            doc.getElementById(HTML_LOGIN_BUTTON_ELEMENT_ID).click()
            Return True
        Catch ex As Exception
            Log.Error("login form not found", ex)
            Return False
        End Try
    End Function
End Class
