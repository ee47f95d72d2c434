Imports System.Reflection
Imports log4net

''' <summary>
''' What WPF's WebBrowser does not offer, set on the Internet Explorer control behind it: no script
''' error dialogs, the context menu, the optical zoom. Apply sets them on the loaded page; the
''' control needs them again after each load.
''' </summary>
Public Class WebBrowserHostUIHandler

    Private ReadOnly Log As ILog = LogManager.GetLogger(GetType(WebBrowserHostUIHandler))

    Private _browser As Controls.WebBrowser
    Private _zoom As Integer = 100

    Public Property ScriptErrorsSuppressed As Boolean
    Public Property IsWebBrowserContextMenuEnabled As Boolean = True

    Public Sub New(browser As Controls.WebBrowser)
        _browser = browser
    End Sub

    ''' <summary>
    ''' The zoom in percent. It is kept and set on the page now if there is one, else on the next load.
    ''' </summary>
    Public Sub SetZoom(zoom As Integer)
        _zoom = zoom
        Apply()
    End Sub

    ''' <summary>
    ''' The browser object WPF hosts, or Nothing before the control has made it.
    ''' </summary>
    Public Function ActiveX() As SHDocVw.WebBrowser
        Dim prop = GetType(Controls.WebBrowser).GetProperty("ActiveXInstance", BindingFlags.Instance Or BindingFlags.NonPublic)
        Return TryCast(prop?.GetValue(_browser), SHDocVw.WebBrowser)
    End Function

    Public Sub Apply()
        Try
            Dim wb = ActiveX()
            If wb Is Nothing OrElse wb.Document Is Nothing Then Return
            wb.Silent = ScriptErrorsSuppressed
            wb.ExecWB(SHDocVw.OLECMDID.OLECMDID_OPTICAL_ZOOM, SHDocVw.OLECMDEXECOPT.OLECMDEXECOPT_DONTPROMPTUSER, CObj(_zoom), Nothing)
            If Not IsWebBrowserContextMenuEnabled Then
                _browser.InvokeScript("eval", "document.oncontextmenu = function () { return false; };")
            End If
        Catch ex As Exception
            Log.Warn("Apply: " & ex.Message)
        End Try
    End Sub
End Class
