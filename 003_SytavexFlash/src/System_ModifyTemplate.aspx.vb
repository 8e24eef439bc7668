''' <summary>
''' PageName: System_ModifyTemplate
''' PageRole: Modify template files 修改模板文件
''' </summary>
Partial Public Class _System_ModifyTemplate
Inherits System.Web.UI.Page
''' <summary>
''' Set to the page itself by Page_Load and then handed to each helper object. It has to be assigned
''' before Flash_InitIncludeFiles runs, or the helpers receive an empty reference.
''' </summary>
Dim Flash_Host_Class_Object

    ''' <summary>
    ''' Creates the three helper objects and gives each one the host reference. Of the three, only
    ''' the site-data helper gets its own Flash_InitIncludeFiles call here.
    ''' </summary>
    Public Sub Flash_InitIncludeFiles()
            ASPX_Include_Const = New Sytavex.Flash._Include_Const()    
    ASPX_Include_ConnSiteData = New Sytavex.Flash._Include_ConnSiteData()    
    ASPX_System_CheckAdmin = New Sytavex.Flash._System_CheckAdmin()
    ASPX_Include_Const.Flash_Host_Class_Object = Flash_Host_Class_Object
    ASPX_Include_ConnSiteData.Flash_Host_Class_Object = Flash_Host_Class_Object
    ASPX_Include_ConnSiteData.Flash_InitIncludeFiles()
    ASPX_System_CheckAdmin.Flash_Host_Class_Object = Flash_Host_Class_Object
    End Sub

    ''' <summary>
    ''' Runs the unload step of the site-data and admin-check helpers before dropping them. All
    ''' three fields must still be set when this is called, so it pairs with one earlier
    ''' Flash_InitIncludeFiles.
    ''' </summary>
    Public Sub Flash_UnloadIncludeFiles()
    ASPX_Include_Const = Nothing
    ASPX_Include_ConnSiteData.Flash_UnloadIncludeFiles()
    ASPX_System_CheckAdmin.Flash_UnloadIncludeFiles()
    ASPX_System_CheckAdmin = Nothing
    ASPX_Include_ConnSiteData = Nothing
    End Sub

        ''' <summary>
        ''' The order is required: the host reference is set first, then the helpers are created,
        ''' and only then can Flash_Page_Init use them.
        ''' </summary>
        Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        If True Then
        Flash_Host_Class_Object = Me
        Call Flash_InitIncludeFiles()
        Call Flash_Page_Init()
        Call Flash_UnloadIncludeFiles()
        
        Exit Sub
        End If
    End Sub

    
    ''' <summary>
    ''' The includes and the administrator's details that _System_CheckAdmin hands to the page.
    ''' </summary>
    Public ASPX_Include_Const As _Include_Const
    Public ASPX_Include_ConnSiteData As _Include_ConnSiteData
    Public ASPX_System_CheckAdmin As _System_CheckAdmin
    Public CompanyAdminName, CompanyAdminPurview, CompanyLoginSystem, CompanyAdminLoginCode, CompanyAdminLoginIP, EnableSiteManageCode, SiteManageCode
    '模板文件所在的目录(后台页面的 themes/Skin1 即在其下)
    Const TemplateDir = "~/System/themes/"
    '修改模板文件: 无 File 时列出模板目录下的文件; 有 File 时为该文件的编辑表单; Action=Save 把提交的内容写入该文件
    Public Sub Flash_Page_Init()
        Dim Root, File, FullName, f
        ASPX_Include_Const.Flash_Page_Init()
        ' The admin check runs before any file name from the request is read.
        ASPX_System_CheckAdmin.Flash_Page_Init()
        Root = Server.MapPath(TemplateDir)
        ' Backslashes become forward slashes, so "Skin1\a.css" and "Skin1/a.css" are treated
        ' alike. A missing File turns into an empty string, which selects the list-only view.
        File = Replace(Request("File") & "", "\", "/") & ""
        ' Combining with Root and then calling GetFullPath resolves the name to an absolute path.
        ' For example, "Skin1/a.css" becomes Root\Skin1\a.css.
        FullName = System.IO.Path.GetFullPath(System.IO.Path.Combine(Root, File))
        ' A non-empty name is refused when it contains "..", resolves to a path not starting with
        ' Root, or names no existing file.
        If File <> "" And (InStr(File, "..") > 0 Or Not FullName.StartsWith(Root) Or Not System.IO.File.Exists(FullName)) Then
            Flash_UnloadIncludeFiles()
            Call New Sytavex.Web._Function().ReturnMsgBox("There is no such template file.", "/System/ModifyTemplate.aspx")
        End If
        ' Action is read only from the query string, while the text comes from the posted Content
        ' field. This matches the form action that is built further down.
        If File <> "" And Request.QueryString("Action") & "" = "Save" Then
            ' Replaces the whole file with the posted text, encoded as UTF-8 without a byte-order
            ' mark.
            System.IO.File.WriteAllText(FullName, Request.Form("Content") & "", New System.Text.UTF8Encoding(False))
            Flash_UnloadIncludeFiles()
            Call New Sytavex.Web._Function().ReturnMsgBox("Saved.", "/System/ModifyTemplate.aspx?File=" & Server.UrlEncode(File))
        End If
        Response.Write("<html><head>" & _Include_Const.Charsetutf8 & "<title>Template files</title></head><body><h3>Template files</h3><ul>")
        ' Every file under Root is listed, including files in subfolders.
        For Each f In System.IO.Directory.GetFiles(Root, "*", System.IO.SearchOption.AllDirectories)
            f = Replace(Mid(f, Len(Root) + 1), "\", "/")
            ' The name is URL-encoded in the link and HTML-encoded in the visible text, so it
            ' comes back unchanged through Request("File").
            Response.Write("<li><a href=""/System/ModifyTemplate.aspx?File=" & Server.UrlEncode(f) & """>" & Server.HtmlEncode(f) & "</a></li>")
        Next
        Response.Write("</ul>")
        If File <> "" Then
            ' The browser reads "&amp;" inside the attribute as "&", so the post carries both
            ' Action=Save and File.
            Response.Write("<form method=""post"" action=""/System/ModifyTemplate.aspx?Action=Save&amp;File=" & Server.UrlEncode(File) & """><h4>" & Server.HtmlEncode(File) & "</h4>")
            ' The file text is HTML-encoded, so any markup in the template shows as plain text in
            ' the textarea and is posted back as written.
            Response.Write("<p><textarea name=""Content"" rows=""25"" cols=""100"">" & Server.HtmlEncode(System.IO.File.ReadAllText(FullName)) & "</textarea></p><p><input type=""submit"" value=""Save"" /></p></form>")
        End If
        Response.Write("</body></html>")
    End Sub

End Class
