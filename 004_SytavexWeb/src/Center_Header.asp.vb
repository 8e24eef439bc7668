Imports System.Web
Imports System.Web.SessionState
Imports System.IO.Compression
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports Sytavex.Web.Utils
Public Class _MemberCENTER_Header
Public Sytavex_Net_Host_Class_Object
Private rst
Private InfoHtml
Private Response As HttpResponse
Private Request  As HttpRequest
Private Application As HttpApplicationState
Private Server As HttpServerUtility
Private Session As HttpSessionState
Public Sub Sytavex_Net_InitIncludeFiles()
End Sub
Public Sub Sytavex_Net_UnloadIncludeFiles()
End Sub
''' <summary>
''' Built per request: outside one, HttpContext.Current is Nothing and this throws. Session is
''' Nothing if session state is off for the page, so check before use.
''' </summary>
Sub New()
Response = HttpContext.Current.Response
Request = HttpContext.Current.Request
Application = HttpContext.Current.Application
Server = HttpContext.Current.Server
Session = HttpContext.Current.Session
End Sub
End Class
