' Writes the opening markup of a member centre page, from the html element to the start of the
' membercenter div, using site settings from the host object, which the calling page must assign
' before Page_Init runs.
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
'会员中心头部: 网站设置须已读取(主页面的 SiteName, show_cssjs, show_header)
Public Sub Sytavex_Net_Page_Init()
' Concatenating SiteName with an empty string turns a null name into an empty string before
' HtmlEncode. show_cssjs is written into the head unencoded.
Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>" & Server.HtmlEncode(Sytavex_Net_Host_Class_Object.SiteName & "") & " - Member centre</title>" & Sytavex_Net_Host_Class_Object.show_cssjs & "</head><body>")
Response.Write(Sytavex_Net_Host_Class_Object.show_header & "<div id=""membercenter"">")
End Sub
Sub New()
Response = HttpContext.Current.Response
Request = HttpContext.Current.Request
Application = HttpContext.Current.Application
Server = HttpContext.Current.Server
Session = HttpContext.Current.Session
End Sub
End Class
