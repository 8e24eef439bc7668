Imports System.Web
Imports System.Web.SessionState

Partial Public Class _Admin_SysCodeEncode

    ''' <summary>
    ''' Typed as Object, so every call below is late bound and resolved at run time. It must be
    ''' assigned before any of these methods runs, or the call throws NullReferenceException.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object As Object
    Private pageValue1 As Object
    Private pageValue2 As Object
    Private pageValue3 As Object
    Private pageValue4 As Object
    Private pageValue5 As Object
    Private pageValue6 As Object
    Private pageValue7 As Object
    Private pageValue8 As Object
    Private pageValue9 As Object
    Private pageValue10 As Object
    Private pageValue11 As Object
    Private pageValue12 As Object
    Private pageValue13 As Object
    Private pageValue14 As Object
    Private pageValue15 As Object
    Private pageValue16 As Object
    Private pageValue17 As Object
    Private pageValue18 As Object
    Private pageValue19 As Object
    Private pageValue20 As Object
    Private pageValue21 As Object
    Private pageValue22 As Object
    Private pageValue23 As Object
    Private pageValue24 As Object
    Private pageValue25 As Object
    Private pageValue26 As Object
    Private pageValue27 As Object
    Private pageValue28 As Object
    Private pageValue29 As Object
    Private pageValue30 As Object
    Private pageValue31 As Object
    Private pageValue32 As Object
    Private Response As HttpResponse
    Private Request As HttpRequest
    Private Application As HttpApplicationState
    Private Server As HttpServerUtility
    Private Session As HttpSessionState

    Public Sub Sytavex_Net_InitIncludeFiles()
    End Sub

    Public Sub Sytavex_Net_UnloadIncludeFiles()
    End Sub

    ''' <summary>
    ''' Captures the objects of HttpContext.Current, so an instance must be created on a thread that
    ''' is serving a request; otherwise HttpContext.Current is Nothing and this throws.
    ''' </summary>
    Public Sub New()
        Response = HttpContext.Current.Response
        Request = HttpContext.Current.Request
        Application = HttpContext.Current.Application
        Server = HttpContext.Current.Server
        ' This is Nothing when session state is turned off for the request.
        Session = HttpContext.Current.Session
    End Sub

    ''' <summary>
    ''' Parameters are ByRef and untyped, so any value the host assigns to them is passed back to
    ''' the caller's variables.
    ''' </summary>
    Public Sub ReturnErrMessage(ByRef title, ByRef info)

        Sytavex_Net_Host_Class_Object.ReturnErrMessage(title, info)

    End Sub

    Public Sub runsub(ByRef label, ByRef pagelabel)

        Sytavex_Net_Host_Class_Object.runsub(label, pagelabel)

    End Sub

    Public Function CreateFolder(ByRef sPATH) As Object

        CreateFolder = Sytavex_Net_Host_Class_Object.CreateFolder(sPATH)

    End Function

    Public Function DelFile(ByRef fPath) As Object

        DelFile = Sytavex_Net_Host_Class_Object.DelFile(fPath)

    End Function

    Public Function LoadHtmlStr(ByRef sPath) As Object

        LoadHtmlStr = Sytavex_Net_Host_Class_Object.LoadHtmlStr(sPath)

    End Function

    Public Function SetArchiveBit(ByRef filepath) As Object

        SetArchiveBit = Sytavex_Net_Host_Class_Object.SetArchiveBit(filepath)

    End Function

    Public Function LoadIndexTemplate() As Object

        LoadIndexTemplate = Sytavex_Net_Host_Class_Object.LoadIndexTemplate()

    End Function

    Public Function LoadSearchTemplate() As Object

        LoadSearchTemplate = Sytavex_Net_Host_Class_Object.LoadSearchTemplate()

    End Function

    Public Function LoadSitemapTemplate() As Object

        LoadSitemapTemplate = Sytavex_Net_Host_Class_Object.LoadSitemapTemplate()

    End Function

    ''' <summary>
    ''' The template lookups. A catalog names its templates in sytavex_catalog: listtemp for its
    ''' list pages, catalogtemp for its content or single page, each a Sytavex_SkinClass ID; one
    ''' that is not of the skin in use gives 0, and the skin's first template of the page kind
    ''' (Sytavex_SkinClass.ParentID) serves instead.
    ''' </summary>
    Private Function Rows(ByVal sql As Object, ByVal ParamArray values() As Object) As Object
        Rows = _Admin_SysCode.Query(Sytavex_Net_Host_Class_Object.Conn, sql, values)
    End Function

    Private Function SkinOf(ByVal ID, ByVal SysSkinID, ByVal column) As Object
        Dim rs = Rows("select s.ID from sytavex_catalog c inner join Sytavex_SkinClass s on s.ID=c.[" & column & "] where c.ID=? and s.SkinID=?", Val(ID & ""), Val(SysSkinID & ""))
        SkinOf = If(rs.EOF, 0, rs(0))
    End Function

    Public Function GetSkinCID(ByRef ID, ByRef SysSkinID) As Object

        GetSkinCID = SkinOf(ID, SysSkinID, "catalogtemp")

    End Function

    Public Function GetSkinLID(ByRef ID, ByRef SysSkinID) As Object

        GetSkinLID = SkinOf(ID, SysSkinID, "listtemp")

    End Function

    ''' <summary>
    ''' A single-page catalog names its page's template in catalogtemp too.
    ''' </summary>
    Public Function GetSkinSID(ByRef ID, ByRef SysSkinID) As Object

        GetSkinSID = SkinOf(ID, SysSkinID, "catalogtemp")

    End Function

    ''' <summary>
    ''' The Sytavex_SkinClass row that catalog ParentID uses for page kind Types.
    ''' </summary>
    Private Function TemplateRow(ByVal ParentID, ByVal Types) As Object
        Dim host = Sytavex_Net_Host_Class_Object, sid
        Select Case Val(Types & "")
            Case 1, 4, 5, 7, 9, 11 : sid = GetSkinLID(ParentID, host.SysSkinID)
            Case 3 : sid = GetSkinSID(ParentID, host.SysSkinID)
            Case Else : sid = GetSkinCID(ParentID, host.SysSkinID)
        End Select
        If Val(sid & "") > 0 Then
            TemplateRow = Rows("select * from Sytavex_SkinClass where ID=?", sid)
        Else
            TemplateRow = Rows("select * from Sytavex_SkinClass where SkinID=? and ParentID=? order by Orders,ID", Val(host.SysSkinID & ""), Val(Types & ""))
        End If
    End Function

    ''' <summary>
    ''' The page around a template: title, the skin's CSS/JS, header and bottom. It becomes the
    ''' host's TemplateHtml, the text ShowHtml runs the tags of.
    ''' </summary>
    Friend Function Frame(ByVal title, ByVal body) As Object
        Dim host = Sytavex_Net_Host_Class_Object
        Frame = "<!DOCTYPE html>" & vbCrLf & "<html><head>" & _Inc_Const.Charsetutf8 & "<title>" & HttpUtility.HtmlEncode(title & "") & " - " & HttpUtility.HtmlEncode(host.SiteName & "") & "</title>" & host.show_cssjs & "</head>" & vbCrLf & "<body>" & host.show_header & body & host.show_bottom & "</body></html>"
        host.TemplateHtml = Frame
    End Function

    ''' <summary>
    ''' The template of page kind Types (Sytavex_SkinClass.ParentID) for catalog ParentID, in the
    ''' page frame, {$catalog_name} filled in; the catalog becomes the host's MainMenuID.
    ''' </summary>
    Public Function LoadTemplate(ByRef ParentID, ByRef Types) As Object
        Dim rs = TemplateRow(ParentID, Types)
        Sytavex_Net_Host_Class_Object.MainMenuID = Val(ParentID & "")
        LoadTemplate = LoadFrame(ParentID, If(rs.EOF, "<p>" & Sytavex_Net_Host_Class_Object.LangSkinMessage & "</p>", (rs("Skinstr"))))
    End Function

    Private Function LoadFrame(ByVal CatalogID, ByVal body) As Object
        Dim name = GetCatalogName(CatalogID)
        LoadFrame = Frame(name, Replace(body & "", "{$catalog_name}", HttpUtility.HtmlEncode(name & "")))
    End Function

    ''' <summary>
    ''' Template ID (a Sytavex_SkinClass row) for catalog CatalogID, as LoadTemplate.
    ''' </summary>
    Public Function LoadTemplateID(ByRef ID, ByRef CatalogID) As Object
        Dim rs = Rows("select Skinstr from Sytavex_SkinClass where ID=?", Val(ID & ""))
        Sytavex_Net_Host_Class_Object.MainMenuID = Val(CatalogID & "")
        LoadTemplateID = LoadFrame(CatalogID, If(rs.EOF, "<p>" & Sytavex_Net_Host_Class_Object.LangSkinMessage & "</p>", (rs("Skinstr"))))
    End Function

    ''' <summary>
    ''' The file name (FName) of the template LoadTemplate takes; it becomes the host's FName.
    ''' </summary>
    Public Function LoadFName(ByRef ParentID, ByRef Types) As Object
        Dim rs = TemplateRow(ParentID, Types)
        LoadFName = If(rs.EOF, "", rs("FName") & "")
        Sytavex_Net_Host_Class_Object.FName = LoadFName
    End Function

    ''' <summary>
    ''' The text of template SID alone, without the page frame, for an ad window or a block.
    ''' </summary>
    Public Function LoadAdTemplate(ByRef SID) As Object
        Dim rs = Rows("select Skinstr from Sytavex_SkinClass where ID=?", Val(SID & ""))
        LoadAdTemplate = If(rs.EOF, "", rs("Skinstr") & "")
    End Function

    Public Function LoadShowTemplate(ByRef SID) As Object
        LoadShowTemplate = LoadAdTemplate(SID)
    End Function

    ''' <summary>
    ''' Runs every tag of the host's TemplateHtml (runsub, each distinct tag once) for list page
    ''' cpage and returns the page.
    ''' </summary>
    Public Function ShowHtml(ByRef cpage) As Object
        Dim dic As New System.Collections.Generic.Dictionary(Of String, String), label
        Sytavex_Net_Host_Class_Object.AddToDic(New System.Text.RegularExpressions.Regex("\{\$(\w+(?:\([^(){}]*\))?)\}"), 0, 1, Sytavex_Net_Host_Class_Object.TemplateHtml & "", dic)
        For Each label In dic.Values
            runsub(label, cpage)
        Next
        ShowHtml = Sytavex_Net_Host_Class_Object.TemplateHtml
    End Function

    ''' <summary>
    ''' Catalog lookups: its title; its title linked to its page; its page (filename.filetype),
    ''' its list pages' stem, its items' folder, all under /HtmlPath; its folder (filename); the
    ''' address it links to (linkurl, else its page).
    ''' </summary>
    Private Function Catalog(ByVal ID) As Object
        Catalog = Rows("select * from sytavex_catalog where ID=?", Val(ID & ""))
    End Function

    Public Function GetCatalogName(ByRef ID) As Object
        Dim rs = Catalog(ID)
        GetCatalogName = If(rs.EOF, "", rs("title") & "")
    End Function

    Public Function GetCatalogName2(ByRef ID) As Object
        GetCatalogName2 = "<a href=""" & HttpUtility.HtmlAttributeEncode(GetLinkUrl(ID) & "") & """>" & HttpUtility.HtmlEncode(GetCatalogName(ID) & "") & "</a>"
    End Function

    Public Function GetSFName(ByRef CatalogID) As Object
        GetSFName = "/" & Sytavex_Net_Host_Class_Object.HtmlPath & makesfntype(CatalogID)
    End Function

    Public Function GetLFName(ByRef CatalogID) As Object
        GetLFName = "/" & Sytavex_Net_Host_Class_Object.HtmlPath & GetFolderName(CatalogID)
    End Function

    Public Function GetDFName(ByRef CatalogID) As Object
        GetDFName = GetLFName(CatalogID) & "/"
    End Function

    Public Function GetFolderName(ByRef ID) As Object
        Dim rs = Catalog(ID)
        GetFolderName = If(rs.EOF, "", rs("filename") & "")
    End Function

    Public Function GetLinkUrl(ByRef CID) As Object
        Dim rs = Catalog(CID)
        GetLinkUrl = If(rs.EOF, "", rs("linkurl") & "")
        If GetLinkUrl = "" Then GetLinkUrl = GetSFName(CID)
    End Function

    ''' <summary>
    ''' The file of a catalog's own page under HtmlPath: filename.filetype (the first list page, or
    ''' the single page).
    ''' </summary>
    Public Function makesfntype(ByRef CatalogID) As Object
        Dim rs = Catalog(CatalogID)
        makesfntype = If(rs.EOF, "", rs("filename") & "." & rs("filetype"))
    End Function

    ''' <summary>
    ''' The previous and next items of the same catalog (by ID) as links, LangPreNextNo where there
    ''' is none.
    ''' </summary>
    Private Function PreNext(ByVal table, ByVal parentid, ByVal ID, ByVal types, ByVal pre, ByVal [next]) As Object
        Dim host = Sytavex_Net_Host_Class_Object
        PreNext = "<div class=""pre"">" & pre & ": " & PreNextLink(Rows("select ID,Title,AddTime from [" & table & "] where ParentID=? and ID<? order by ID desc", Val(parentid & ""), Val(ID & "")), parentid, types) & "</div>" & _
            "<div class=""next"">" & [next] & ": " & PreNextLink(Rows("select ID,Title,AddTime from [" & table & "] where ParentID=? and ID>? order by ID", Val(parentid & ""), Val(ID & "")), parentid, types) & "</div>"
    End Function

    Private Function PreNextLink(ByVal rs, ByVal parentid, ByVal types) As Object
        Dim host = Sytavex_Net_Host_Class_Object
        If rs.EOF Then Return host.LangPreNextNo
        PreNextLink = "<a href=""/" & host.HtmlPath & host.makefntype((rs("AddTime")), types, parentid, (rs("ID"))) & "." & host.FNExtName & """>" & HttpUtility.HtmlEncode(rs("Title") & "") & "</a>"
    End Function

    Public Function show_prenextinfo(ByRef parentid, ByRef ID) As Object
        Dim host = Sytavex_Net_Host_Class_Object
        show_prenextinfo = PreNext("Sytavex_Info", parentid, ID, host.FNType, host.LangInfoPre, host.LangInfoNext)
    End Function

    Public Function show_prenextpro(ByRef parentid, ByRef ID) As Object
        Dim host = Sytavex_Net_Host_Class_Object
        show_prenextpro = PreNext("Sytavex_Product", parentid, ID, host.ProFNType, host.LangProPre, host.LangProNext)
    End Function

    ''' <summary>
    ''' Writes page b to file a (an address from the site's root), making its folders; returns True.
    ''' </summary>
    Public Function w(ByRef a, ByRef b) As Object
        Dim file = Server.MapPath("~" & a)
        System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(file))
        System.IO.File.WriteAllText(file, b & "", New System.Text.UTF8Encoding(False))
        w = True
    End Function

    ''' <summary>
    ''' The home (/HtmlPath IndexFileName.FNExtName), a catalog's home (its folder's
    ''' index.FNExtName, the home template with the catalog as the one being written), the search
    ''' page (search.FNExtName) and the site map (sitemap.FNExtName).
    ''' </summary>
    Public Function CreatHtmlIndex() As Object
        Dim host = Sytavex_Net_Host_Class_Object
        LoadIndexTemplate()
        CreatHtmlIndex = w("/" & host.HtmlPath & host.IndexFileName & "." & host.FNExtName, ShowHtml(1))
    End Function

    Public Function CreatHtmlIndex2(ByRef CID) As Object
        Dim host = Sytavex_Net_Host_Class_Object
        LoadFrame(CID, host.show_indextemplate)
        host.MainMenuID = Val(CID & "")
        CreatHtmlIndex2 = w(GetDFName(CID) & "index." & host.FNExtName, ShowHtml(1))
    End Function

    Public Function CreatHtmlSearch() As Object
        Dim host = Sytavex_Net_Host_Class_Object
        LoadSearchTemplate()
        CreatHtmlSearch = w("/" & host.HtmlPath & "search." & host.FNExtName, ShowHtml(1))
    End Function

    Public Function CreatHtmlSitemap() As Object
        Dim host = Sytavex_Net_Host_Class_Object
        LoadSitemapTemplate()
        CreatHtmlSitemap = w("/" & host.HtmlPath & "sitemap." & host.FNExtName, ShowHtml(1))
    End Function

End Class
