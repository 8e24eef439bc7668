' Stand-in for MSXML2 (Microsoft XML Core Services, a Windows COM component), which can't be had
' here. Only the class names that 003 AspCompat/AspFunctions.vb creates are given: the code calls
' no member of them.
Namespace MSXML2
    Public Class DOMDocumentClass : End Class
    Public Class FreeThreadedDOMDocumentClass : End Class
    Public Class FreeThreadedDOMDocument30Class : End Class
    Public Class XSLTemplate30Class : End Class
    Public Class ServerXMLHTTPClass : End Class
    Public Class ServerXMLHTTP30Class : End Class
End Namespace
