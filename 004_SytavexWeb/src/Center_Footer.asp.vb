' Writes the closing markup of a member centre page to the current response, using the site footer
' from the host object, which the calling page must assign before Page_Init runs.
Imports System.Web
Imports System.Web.SessionState
Imports System.IO.Compression
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports Sytavex.Web.Utils
Public Class _MemberCENTER_Footer
Public Sytavex_Net_Host_Class_Object
Private Response As HttpResponse
Private Request  As HttpRequest
Private Application As HttpApplicationState
Private Server As HttpServerUtility
Private Session As HttpSessionState
Public Sub Sytavex_Net_InitIncludeFiles()
End Sub
Public Sub Sytavex_Net_UnloadIncludeFiles()
End Sub
'会员中心底部: 网站设置须已读取(主页面的 show_bottom)
Public Sub Sytavex_Net_Page_Init()
' Closes two open div elements before the footer; show_bottom is written unencoded, so it is
' emitted as raw HTML.
Response.Write("</div></div>" & Sytavex_Net_Host_Class_Object.show_bottom & "</body></html>")
End Sub
Sub New()
Response = HttpContext.Current.Response
Request = HttpContext.Current.Request
Application = HttpContext.Current.Application
Server = HttpContext.Current.Server
Session = HttpContext.Current.Session
End Sub
End Class
