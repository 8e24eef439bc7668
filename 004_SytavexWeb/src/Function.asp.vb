Imports System.Web
Imports System.Web.SessionState

Public Class _MemberCENTER_Left
    Public Sytavex_Net_Host_Class_Object As Object
    Private Sytavex_Net_AppX As Object
    Private Sytavex_Net_Response As HttpResponse
    Private Sytavex_Net_Request As HttpRequest
    Private Sytavex_Net_Application As HttpApplicationState
    Private Sytavex_Net_Server As HttpServerUtility
    Private Sytavex_Net_Session As HttpSessionState

    Public Sub Sytavex_Net_InitIncludeFiles()

    End Sub

    Public Sub Sytavex_Net_UnloadIncludeFiles()

    End Sub

    ''' <summary>
    ''' Must be created during a web request, since outside one HttpContext.Current is Nothing
    ''' and this throws. The captured objects belong to that request only.
    ''' </summary>
    Public Sub New()
        Sytavex_Net_Response = HttpContext.Current.Response
        Sytavex_Net_Request = HttpContext.Current.Request
        Sytavex_Net_Application = HttpContext.Current.Application
        Sytavex_Net_Server = HttpContext.Current.Server
        Sytavex_Net_Session = HttpContext.Current.Session
    End Sub
End Class
