' On load, the page stores itself as the host object and then writes a two-frame admin layout
' straight to the response, with Top.aspx above and AdminList.aspx below.
Option Strict Off
Option Explicit On

Partial Public Class _Admin_Default
    Inherits System.Web.UI.Page
    Public Sytavex_Net_Host_Class_Object

    Public Sub Sytavex_Net_InitIncludeFiles()
    End Sub

    Public Sub Sytavex_Net_UnloadIncludeFiles()
    End Sub

    '后台框架:上方菜单 Top.aspx,下方工作区 main
    Public Sub Sytavex_Net_Page_Init()
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Admin</title></head>")
        ' The rows value "40,*" gives the top frame 40 pixels and the main frame all remaining
        ' height.
        Response.Write("<frameset rows=""40,*"" frameborder=""0"">")
        Response.Write("<frame name=""top"" src=""/Admin/Top.aspx"" scrolling=""no"" />")
        Response.Write("<frame name=""main"" src=""/Admin/AdminList.aspx"" />")
        Response.Write("</frameset></html>")
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If True Then
            Sytavex_Net_Host_Class_Object = Me
        End If

        Sytavex_Net_InitIncludeFiles()

        Sytavex_Net_Page_Init()
    End Sub
End Class
