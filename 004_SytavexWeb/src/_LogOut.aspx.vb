' Page_Load stores the page as the host object and runs the empty include hook, then calls the
' init routine, which expires cookies and redirects.
Partial Public Class _LogOut
    Inherits System.Web.UI.Page

    Public Sytavex_Net_Host_Class_Object As Object
    Public Sub Sytavex_Net_InitIncludeFiles()
      
    End Sub
    Public Sub Sytavex_Net_UnloadIncludeFiles()
      
    End Sub
    '退出: 让浏览器带来的本站 Cookies 全部过期, 再回到首页
    Public Sub Sytavex_Net_Page_Init()
        For Each name As String In Request.Cookies.AllKeys
            ' An expiry one day in the past tells the browser to delete the cookie, and only names
            ' sent with this request are covered.
            Response.Cookies(name).Expires = DateAdd("d", -1, Now())
        Next
        ' The redirect ends the response, so nothing after this call runs.
        Response.Redirect("/")
    End Sub
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
Sytavex_Net_Host_Class_Object = Me
     Sytavex_Net_InitIncludeFiles()
      '在此处放置服务器代码
  Sytavex_Net_Page_Init()

    End Sub


End Class
