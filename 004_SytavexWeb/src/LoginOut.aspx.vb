' Ends an admin session: Page_Load stores the page as the host object, runs the empty include
' hook, then expires both login cookies and redirects to the login page.
Option Strict Off
Option Explicit On

Imports System
Imports Microsoft.VisualBasic
Imports System.Web.UI.HtmlControls
Imports System.Web.UI
Partial Public Class _Admin_LoginOut
    Inherits System.Web.UI.Page
Public Sytavex_Net_Host_Class_Object
Public Sub Sytavex_Net_InitIncludeFiles()
End Sub
Public Sub Sytavex_Net_UnloadIncludeFiles()
End Sub
'退出后台:清除登录 Cookies 后回到登录页
Public Sub Sytavex_Net_Page_Init()
' An expiry date one day in the past makes the browser discard the cookie.
Response.Cookies(Sytavex_Net_SysPara.sys_GuestCookieName).Expires = DateAdd("d", -1, Now())
Response.Cookies(Sytavex_Net_SysPara.cookiepublicname & "_Admin").Expires = DateAdd("d", -1, Now())
Response.Redirect("/Admin/Login.aspx")
End Sub
Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load
Me.Sytavex_Net_Host_Class_Object = Me
Sytavex_Net_InitIncludeFiles()
Sytavex_Net_Page_Init()
End sub
End Class
