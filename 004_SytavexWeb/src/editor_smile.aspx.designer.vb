Option Strict On
Option Explicit On


Partial Public Class _Admin_editor_smile
    Inherits System.Web.UI.Page

    '编辑器的表情选择窗口: 点击一个表情, 把它交给打开本窗口的编辑器(opener 的 InsertSmile, 或模态窗口的 returnValue)后关闭
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Smileys</title><script type=""text/javascript"">")
        Response.Write("function pick(s){if(window.opener&&window.opener.InsertSmile)window.opener.InsertSmile(s);window.returnValue=s;window.close();return false;}</script></head><body><table><tr>")
        Dim n As Integer = 0
        For Each code As Integer In New Integer() {&H1F600, &H1F601, &H1F602, &H1F603, &H1F604, &H1F605, &H1F606, &H1F609, &H1F60A, &H1F60B, &H1F60D, &H1F60E, &H1F610, &H1F612, &H1F614, &H1F61C, &H1F620, &H1F622, &H1F62D, &H1F631}
            Response.Write("<td><a href=""#"" class=""smile"" onclick=""return pick(this.innerHTML)"">&#x" & Hex(code) & ";</a></td>")
            n += 1
            If n Mod 10 = 0 Then Response.Write("</tr><tr>")
        Next
        Response.Write("</tr></table></body></html>")
    End Sub

End Class
