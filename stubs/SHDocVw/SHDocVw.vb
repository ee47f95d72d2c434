' Stand-in for the interop assembly of Microsoft Internet Controls (Interop.SHDocVw, namespace
' SHDocVw), which no package registry reachable here serves and which a COM reference cannot make
' on Linux. It holds only what the client uses on the ActiveX browser behind WPF's WebBrowser: the
' NewWindow3 event (pop-ups), Silent (no script error dialogs) and ExecWB (optical zoom). The names
' and shapes are those of the interop assembly, so the same code builds against the real one.
Namespace SHDocVw

    Public Delegate Sub DWebBrowserEvents2_NewWindow3EventHandler(ByRef ppDisp As Object, ByRef Cancel As Boolean, dwFlags As UInteger, bstrUrlContext As String, bstrUrl As String)

    Public Enum OLECMDID
        OLECMDID_OPTICAL_ZOOM = 63
        OLECMDID_OPTICAL_GETZOOMRANGE = 64
    End Enum

    Public Enum OLECMDEXECOPT
        OLECMDEXECOPT_DODEFAULT = 0
        OLECMDEXECOPT_PROMPTUSER = 1
        OLECMDEXECOPT_DONTPROMPTUSER = 2
        OLECMDEXECOPT_SHOWHELP = 3
    End Enum

    Public Interface IWebBrowser2
        Property Silent As Boolean
        ReadOnly Property Document As Object
        ReadOnly Property LocationURL As String
        Sub ExecWB(cmdID As OLECMDID, cmdexecopt As OLECMDEXECOPT, Optional ByRef pvaIn As Object = Nothing, Optional ByRef pvaOut As Object = Nothing)
    End Interface

    Public Interface DWebBrowserEvents2_Event
        Event NewWindow3 As DWebBrowserEvents2_NewWindow3EventHandler
    End Interface

    ''' <summary>The browser object (what WPF's WebBrowser hosts as its ActiveX instance).</summary>
    Public Interface WebBrowser
        Inherits IWebBrowser2, DWebBrowserEvents2_Event
    End Interface

End Namespace
