Public Class _MemberCENTER_Admin


    Private Response As System.Web.HttpResponse
    Private Request As System.Web.HttpRequest
    Private Server As System.Web.HttpServerUtility
    Private Application As System.Web.HttpApplicationState
    Private Session As System.Web.SessionState.HttpSessionState


   Public Sytavex_Net_Host_Class_Object As Object
   Public Sub Sytavex_Net_InitIncludeFiles()
      
    End Sub
    Public Sub Sytavex_Net_UnloadIncludeFiles()
      
    End Sub
    Public Sub New()
     ' Only valid during a request: outside one, HttpContext.Current is Nothing and the next line
     ' throws.
     Dim context As System.Web.HttpContext = System.Web.HttpContext.Current
      Me.Response = context.Response
        Me.Request = context.Request
        Me.Application = context.Application
        Me.Server = context.Server
        ' Nothing when the request has no session state.
        Me.Session = context.Session
    End Sub

End Class
