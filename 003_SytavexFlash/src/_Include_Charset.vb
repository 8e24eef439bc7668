' Standalone class with empty init and unload hooks and private copies of the current request's
' ASP.NET objects, taken at construction, so it must be instantiated during a request.
Imports System.Web

Public Class _Include_Charset

Public Flash_Host_Class_Object As Object


Public Sub Flash_InitIncludeFiles()

End Sub

Public Sub Flash_UnloadIncludeFiles()

End Sub

Private Response As System.Web.HttpResponse = HttpContext.Current.Response
Private Request As System.Web.HttpRequest = HttpContext.Current.Request
Private Application As System.Web.HttpApplicationState = HttpContext.Current.Application
Private Server As System.Web.HttpServerUtility = HttpContext.Current.Server
Private Session As System.Web.SessionState.HttpSessionState = HttpContext.Current.Session


End Class
