' Stand-in for the interop assembly of the Microsoft HTML Object Library (Microsoft.mshtml,
' namespace mshtml), which no package registry reachable here serves and which a COM reference
' cannot make on Linux. It holds only the members the client uses on the page of its embedded
' browser: find an element by id, set an input's value, click. The names and shapes are those of
' the interop assembly, so the same code builds against the real one on Windows.
Namespace mshtml

    ''' <summary>The document of the browser (WebBrowser.Document).</summary>
    Public Interface HTMLDocument
        Function getElementById(v As String) As IHTMLElement
    End Interface

    Public Interface IHTMLElement
        Property id As String
        Sub click()
        Sub setAttribute(strAttributeName As String, AttributeValue As Object, Optional lFlags As Integer = 1)
        Function getAttribute(strAttributeName As String, Optional lFlags As Integer = 0) As Object
    End Interface

    ''' <summary>An input element; the element objects of input fields also have this interface.</summary>
    Public Interface IHTMLInputElement
        Property value As String
    End Interface

End Namespace
