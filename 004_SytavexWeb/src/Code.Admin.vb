Imports System.Web
Imports System.Web.HttpContext

''' <summary>
''' Gives admin pages one object for the language helper, the template helper and a set of helpers
''' on the shared host object. Host members are resolved at run time, so a misspelt or missing
''' member only fails when that call runs.
''' </summary>
Public Class _Admin_SysCode
Public Sytavex_Net_Host_Class_Object As Object
Private pageValue1, pageValue2, pageValue3, pageValue4, pageValue5, pageValue6, pageValue7, pageValue8, pageValue9, pageValue10 As Object
Private pageValue11, pageValue12, pageValue13, pageValue14, pageValue15, pageValue16, pageValue17, pageValue18, pageValue19, pageValue20 As Object
Private pageValue21, pageValue22, pageValue23, pageValue24, pageValue25, pageValue26, pageValue27, pageValue28, pageValue29, pageValue30 As Object
Private pageValue31, pageValue32, pageValue33, pageValue34, pageValue35, pageValue36, pageValue37, pageValue38, pageValue39, pageValue40 As Object
Private pageValue41, pageValue42, pageValue43, pageValue44, pageValue45, pageValue46, pageValue47, pageValue48, pageValue49, pageValue50 As Object
Private pageValue51, pageValue52, pageValue53, pageValue54, pageValue55, pageValue56, pageValue57, pageValue58, pageValue59, pageValue60 As Object
Private pageValue61, pageValue62, pageValue63, pageValue64, pageValue65, pageValue66, pageValue67, pageValue68, pageValue69, pageValue70 As Object
Private pageValue71, pageValue72, pageValue73, pageValue74, pageValue75, pageValue76, pageValue77, pageValue78, pageValue79, pageValue80 As Object
Private pageValue81, pageValue82, pageValue83, pageValue84, pageValue85, pageValue86, pageValue87, pageValue88, pageValue89, pageValue90 As Object
Private pageValue91, pageValue92, pageValue93, pageValue94, pageValue95, pageValue96, pageValue97, pageValue98, pageValue99, pageValue100 As Object
Private pageValue101, pageValue102, pageValue103, pageValue104, pageValue105, pageValue106, pageValue107, pageValue108, pageValue109, pageValue110 As Object
Private pageValue111, pageValue112, pageValue113, pageValue114, pageValue115, pageValue116, pageValue117, pageValue118, pageValue119, pageValue120 As Object
Private pageValue121, pageValue122, pageValue123, pageValue124, pageValue125, pageValue126, pageValue127, pageValue128, pageValue129, pageValue130 As Object
Private pageValue131, pageValue132, pageValue133, pageValue134, pageValue135, pageValue136, pageValue137, pageValue138, pageValue139, pageValue140 As Object
Private pageValue141, pageValue142, pageValue143, pageValue144, pageValue145, pageValue146, pageValue147, pageValue148, pageValue149, pageValue150 As Object
Public ASPX_Inc_Language As Sytavex.Web._Inc_Language
Public ASPX_Admin_SysCodeEncode as Sytavex.Web._Admin_SysCodeEncode

''' <summary>
''' These field initializers read HttpContext.Current when the object is built. Building it outside
''' a request throws a NullReferenceException. Session is Nothing when the handler has no session
''' state.
''' </summary>
Private Response as System.Web.HttpResponse = System.Web.HttpContext.Current.Response
Private Request as System.Web.HttpRequest = System.Web.HttpContext.Current.Request
Private Application as System.Web.HttpApplicationState = System.Web.HttpContext.Current.Application
Private Server as System.Web.HttpServerUtility = System.Web.HttpContext.Current.Server
Private Session as System.Web.SessionState.HttpSessionState = System.Web.HttpContext.Current.Session

''' <summary>
''' Set Sytavex_Net_Host_Class_Object before calling this. Each child copies the reference here, so
''' changing it later does not reach the children. Each child gets the host before its own init
''' runs.
''' </summary>
Public Sub Sytavex_Net_InitIncludeFiles()
ASPX_Inc_Language = New Sytavex.Web._Inc_Language()
ASPX_Inc_Language.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
ASPX_Inc_Language.Sytavex_Net_InitIncludeFiles()
ASPX_Admin_SysCodeEncode = New Sytavex.Web._Admin_SysCodeEncode()
ASPX_Admin_SysCodeEncode.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
ASPX_Admin_SysCodeEncode.Sytavex_Net_InitIncludeFiles()
End Sub
''' <summary>
''' Call only after Sytavex_Net_InitIncludeFiles, and only once. The fields are Nothing otherwise,
''' and a second call throws. Every forwarding member below fails after this too.
''' </summary>
Public Sub Sytavex_Net_UnloadIncludeFiles()
ASPX_Inc_Language.Sytavex_Net_UnloadIncludeFiles() : ASPX_Inc_Language = nothing
ASPX_Admin_SysCodeEncode.Sytavex_Net_UnloadIncludeFiles() : ASPX_Admin_SysCodeEncode = nothing
End Sub
    ''' <summary>
    ''' Reads and writes the language helper's value directly, so it needs the helpers to be
    ''' initialised first.
    ''' </summary>
    Public Property SytavexLangText() As Object
        Get
            Return ASPX_Inc_Language.SytavexLangText
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_Language.SytavexLangText = Value
        End Set
    End Property
    ''' <summary>
    ''' The template, catalogue, folder and link lookups below forward unchanged to the template
    ''' helper. Their arguments are ByRef, so a change the helper makes to a ByRef parameter reaches
    ''' the caller's variable.
    ''' </summary>
    Public Function LoadTemplate(ByRef ParentID as Object, ByRef Types as Object) as Object
        LoadTemplate = ASPX_Admin_SysCodeEncode.LoadTemplate(ParentID, Types)
    End Function
    Public Function LoadFName(ByRef ParentID as Object, ByRef Types as Object) as Object
        LoadFName = ASPX_Admin_SysCodeEncode.LoadFName(ParentID, Types)
    End Function
    Public Function LoadAdTemplate(ByRef SID as Object) as Object
        LoadAdTemplate = ASPX_Admin_SysCodeEncode.LoadAdTemplate(SID)
    End Function
    Public Function LoadShowTemplate(ByRef SID as Object) as Object
        LoadShowTemplate = ASPX_Admin_SysCodeEncode.LoadShowTemplate(SID)
    End Function
    Public Function ShowHtml(ByRef cpage as Object) as Object
        ShowHtml = ASPX_Admin_SysCodeEncode.ShowHtml(cpage)
    End Function
    Public Function show_prenextinfo(ByRef parentid as Object, ByRef ID as Object) as Object
        show_prenextinfo = ASPX_Admin_SysCodeEncode.show_prenextinfo(parentid, ID)
    End Function
    Public Function show_prenextpro(ByRef parentid as Object, ByRef ID as Object) as Object
        show_prenextpro = ASPX_Admin_SysCodeEncode.show_prenextpro(parentid, ID)
    End Function
    Public Function makesfntype(ByRef CatalogID as Object) as Object
        makesfntype = ASPX_Admin_SysCodeEncode.makesfntype(CatalogID)
    End Function
    Public Function GetSFName(ByRef CatalogID as Object) as Object
        GetSFName = ASPX_Admin_SysCodeEncode.GetSFName(CatalogID)
    End Function
    Public Function GetLFName(ByRef CatalogID as Object) as Object
        GetLFName = ASPX_Admin_SysCodeEncode.GetLFName(CatalogID)
    End Function
    Public Function GetLinkUrl(ByRef CID as Object) as Object
        GetLinkUrl = ASPX_Admin_SysCodeEncode.GetLinkUrl(CID)
    End Function
    Public Function GetDFName(ByRef CatalogID as Object) as Object
        GetDFName = ASPX_Admin_SysCodeEncode.GetDFName(CatalogID)
    End Function
    Public Function GetFolderName(ByRef ID as Object) as Object
        GetFolderName = ASPX_Admin_SysCodeEncode.GetFolderName(ID)
    End Function
    Public Function GetCatalogName(ByRef ID as Object) as Object
        GetCatalogName = ASPX_Admin_SysCodeEncode.GetCatalogName(ID)
    End Function
    Public Function GetCatalogName2(ByRef ID as Object) as Object
        GetCatalogName2 = ASPX_Admin_SysCodeEncode.GetCatalogName2(ID)
    End Function
    Public Function w(ByRef a as Object, ByRef b as Object) as Object
        w = ASPX_Admin_SysCodeEncode.w(a, b)
    End Function
    ''' <summary>
    ''' From here on, calls go to the host object by late binding. Each needs the host to be
    ''' assigned, or the call throws a NullReferenceException. The host must also expose the named
    ''' member with a matching parameter count.
    ''' </summary>
    Public Function CreateDir(ByRef sPATH as Object) as Object
        CreateDir = Sytavex_Net_Host_Class_Object.ASPX_Admin_Function.CreateDir(sPATH)
        end function
    Public Function CreateFolder(ByRef sPATH as Object) as Object
        CreateFolder = Sytavex_Net_Host_Class_Object.ASPX_Admin_Function.CreateFolder(sPATH)
        end function
    Public Function rannumkey(ByRef digits as Object) as Object
        rannumkey = Sytavex_Net_Host_Class_Object.ASPX_Admin_Function.rannumkey(digits)
        end function
    Public Function FormatDate(ByRef sTime as Object, ByRef Types as Object) as Object
        FormatDate = Sytavex_Net_Host_Class_Object.ASPX_Admin_Function.FormatDate(sTime, Types)
        end function
    Public Function gotTopic(ByRef Sytavex_Net_Str as Object, ByRef strlen as Object) as Object
        gotTopic = Sytavex_Net_Host_Class_Object.ASPX_Admin_Function.gotTopic(Sytavex_Net_Str, strlen)
        end function
    Public Function GetContent(ByRef Sytavex_Net_Str as Object, ByRef start as Object, ByRef last as Object, ByRef n as Object) as Object
        GetContent = Sytavex_Net_Host_Class_Object.ASPX_Admin_Function.GetContent(Sytavex_Net_Str, start, last, n)
        end function
    Public Function addzero(ByRef ID as Object) as Object
        addzero = Sytavex_Net_Host_Class_Object.ASPX_Admin_Function.addzero(ID)
        end function
    Public Function MD5(ByRef sMessage as Object, ByRef stype as Object) as Object
        MD5 = Sytavex_Net_Host_Class_Object.ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
        end function
    ''' <summary>
    ''' These three take ByVal, unlike their neighbours. The caller's variables never change
    ''' whatever the host does with the arguments.
    ''' </summary>
    Public Function InStrCheck(ByVal cValue as Object, ByVal iValue as Object) as Object
        InStrCheck = Sytavex_Net_Host_Class_Object.ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
        end function
    Public Function CheckNull(ByVal sValue as Object, ByVal cValue as Object) as Object
        CheckNull = Sytavex_Net_Host_Class_Object.ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
        end function
    Public Function TitleSignIcon(ByVal tValue as Object) as Object
        TitleSignIcon = Sytavex_Net_Host_Class_Object.ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
        end function
    Public Function IsNewIcon(ByRef sTime as Object, ByRef sShow as Object, ByRef sDay as Object) as Object
        IsNewIcon = Sytavex_Net_Host_Class_Object.ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
        end function

    ''' <summary>
    ''' The generator's own helpers. Query runs given SQL with its values as parameters (? marks) on
    ''' the connection it is handed; both generator classes use it.
    ''' </summary>
    Friend Shared Function Query(ByVal Conn as Object, ByVal sql as Object, ByVal values() as Object) as Object
        Dim cmd = CreateObject("ADODB.Command"), v
        cmd.ActiveConnection = Conn
        cmd.CommandText = sql
        For Each v In values
            cmd.Parameters.Append(cmd.CreateParameter("", 200, 1, 255, v))
        Next
        Query = cmd.Execute()
    End Function
    Private Function Rows(ByVal sql as Object, ByVal ParamArray values() as Object) as Object
        Rows = Query(Sytavex_Net_Host_Class_Object.Conn, sql, values)
    End Function
    ''' <summary>
    ''' The item whose page is being written (CreatHtml*C); tags given 0 for an item mean this one.
    ''' The catalog being written is the host's MainMenuID; tags given 0 for a catalog mean that one.
    ''' </summary>
    Private CurID as Object = 0
    Private Function CurCatalog(ByVal id as Object) as Object
        CurCatalog = IIf(Val(id & "") = 0, Val(Sytavex_Net_Host_Class_Object.MainMenuID & ""), Val(id & ""))
    End Function
    Private Shared Function H(ByVal s as Object) as String
        H = HttpUtility.HtmlEncode(s & "")
    End Function
    ''' <summary>
    ''' Catalog filter of the list and top tags: topid takes a catalog and its sub-catalogs,
    ''' parentid one catalog, 0 for both all; sid a display class (showclass), 0 any.
    ''' </summary>
    Private Function Where(ByVal topid as Object, ByVal parentid as Object, ByVal sid as Object, ByRef values as Object()) as String
        Dim list As New System.Collections.Generic.List(Of Object)
        Where = " where 1=1"
        If Val(topid & "") > 0 Then Where = Where & " and (ParentID=? or ParentID in (select ID from sytavex_catalog where MainID=?))" : list.Add(Val(topid & "")) : list.Add(Val(topid & ""))
        If Val(parentid & "") > 0 Then Where = Where & " and ParentID=?" : list.Add(Val(parentid & ""))
        If Val(sid & "") > 0 Then Where = Where & " and showclass=?" : list.Add(Val(sid & ""))
        values = list.ToArray()
    End Function
    ''' <summary>
    ''' The page file of a catalog's list: page 1 is filename.filetype, page p filename_p.filetype.
    ''' </summary>
    Private Function ListFile(ByVal CatalogID as Object, ByVal p as Object) as Object
        Dim rs = Rows("select filename,filetype from sytavex_catalog where ID=?", CatalogID)
        ListFile = ""
        If Not rs.EOF Then ListFile = "/" & Sytavex_Net_Host_Class_Object.HtmlPath & rs("filename") & IIf(Val(p & "") > 1, "_" & p, "") & "." & rs("filetype")
    End Function
    ''' <summary>
    ''' The page links of a list: first, previous, next and last, and "Page p/n, total items".
    ''' </summary>
    Private Function PageLinks(ByVal total as Object, ByVal perpage as Object, ByVal p as Object, ByVal CatalogID as Object) as Object
        Dim host = Sytavex_Net_Host_Class_Object, n = PageCount(total, perpage)
        PageLinks = "<div class=""pages"">" & host.LangPageTotal & " " & total & " " & host.LangPageUnit & " " & host.LangPageCount & " " & p & "/" & n
        If p > 1 Then PageLinks = PageLinks & " <a href=""" & ListFile(CatalogID, 1) & """>" & host.LangPageFirst & "</a> <a href=""" & ListFile(CatalogID, p - 1) & """>" & host.LangPagePrev & "</a>"
        If p < n Then PageLinks = PageLinks & " <a href=""" & ListFile(CatalogID, p + 1) & """>" & host.LangPageNext & "</a> <a href=""" & ListFile(CatalogID, n) & """>" & host.LangPageLast & "</a>"
        PageLinks = PageLinks & "</div>"
    End Function
    Private Shared Function PageCount(ByVal total as Object, ByVal perpage as Object) as Object
        PageCount = Math.Max(1, CInt(Math.Ceiling(Val(total & "") / Math.Max(1, Val(perpage & "")))))
    End Function
    ''' <summary>
    ''' The address of an item's page: /HtmlPath, then makefntype's name, then FNExtName (products
    ''' name theirs by ProFNType).
    ''' </summary>
    Private Function ItemUrl(ByVal rs as Object, ByVal types as Object) as Object
        ItemUrl = "/" & Sytavex_Net_Host_Class_Object.HtmlPath & makefntype((rs("AddTime")), types, (rs("ParentID")), (rs("ID"))) & "." & Sytavex_Net_Host_Class_Object.FNExtName
    End Function
    ''' <summary>
    ''' Writes one page of a list: rs holds the list's rows, p the page; each row goes through the
    ''' item function; the page links follow.
    ''' </summary>
    Private Function PagedList(ByVal rs as Object, ByVal perpage as Object, ByVal p as Object, ByVal CatalogID as Object, ByVal item as Func(Of Object, String)) as Object
        Dim i
        Dim total = rs.RecordCount
        p = Math.Min(Math.Max(1, Val(p & "")), PageCount(total, perpage))
        PagedList = "<ul class=""list"">"
        If total = 0 Then PagedList = PagedList & "<li>" & Sytavex_Net_Host_Class_Object.LangNothing & "</li>"
        If total > 0 Then
            rs.PageSize = Math.Max(1, Val(perpage & ""))
            rs.AbsolutePage = p
            For i = 1 To rs.PageSize
                If rs.EOF Then Exit For
                PagedList = PagedList & "<li>" & item(rs) & "</li>"
                rs.MoveNext()
            Next
        End If
        PagedList = PagedList & "</ul>" & PageLinks(total, perpage, p, CatalogID)
    End Function
    Private Function TopList(ByVal rs as Object, ByVal n as Object, ByVal item as Func(Of Object, String)) as Object
        Dim i
        TopList = "<ul class=""top"">"
        For i = 1 To Math.Max(1, Val(n & ""))
            If rs.EOF Then Exit For
            TopList = TopList & "<li>" & item(rs) & "</li>"
            rs.MoveNext()
        Next
        TopList = TopList & "</ul>"
    End Function
    Private Function InfoItem(ByVal rs as Object, ByVal strlen as Object, ByVal timeshow as Object) as String
        InfoItem = "<a href=""" & ItemUrl(rs, Sytavex_Net_Host_Class_Object.FNType) & """>" & H(gotTopic((rs("Title")), IIf(Val(strlen & "") > 0, strlen, 255))) & "</a>"
        If Val(timeshow & "") > 0 Then InfoItem = InfoItem & " <span class=""time"">" & FormatDate((rs("AddTime")), timeshow) & "</span>"
        InfoItem = InfoItem & IsNewIcon((rs("AddTime")), " <span class=""new"">new</span>", Sytavex_Net_Host_Class_Object.NewDays)
    End Function
    Private Function PicItem(ByVal rs as Object, ByVal types as Object, Optional ByVal pic as String = "Pic") as String
        Dim url = ItemUrl(rs, types)
        PicItem = "<a href=""" & url & """><img src=""" & H(rs(pic)) & """ alt=""" & H(rs("Title")) & """ /></a><br /><a href=""" & url & """>" & H(rs("Title")) & "</a>"
    End Function
    Private Function ProItem(ByVal rs as Object, ByVal showwhat as Object) as String
        ProItem = IIf(Val(showwhat & "") = 1, "<a href=""" & ItemUrl(rs, Sytavex_Net_Host_Class_Object.ProFNType) & """>" & H(rs("Title")) & "</a>", PicItem(rs, Sytavex_Net_Host_Class_Object.ProFNType, "FileUrl1"))
    End Function
    Private Function ShopItem(ByVal rs as Object, ByVal showwhat as Object) as String
        Dim host = Sytavex_Net_Host_Class_Object
        ShopItem = ProItem(rs, showwhat) & "<br />" & host.LangPrice & ": " & H(rs("Price")) & " " & host.LangRMB & " <a href=""/MemberCENTER/ShoppingSave.aspx?Action=Add&amp;ID=" & rs("ID") & """>" & host.LangOrder & "</a>"
    End Function
    Private Function DownItem(ByVal rs as Object) as String
        DownItem = "<a href=""" & ItemUrl(rs, Sytavex_Net_Host_Class_Object.FNType) & """>" & H(rs("Title")) & "</a> <span class=""num"">" & Sytavex_Net_Host_Class_Object.LangdownNum & ": " & Val(rs("Clicks") & "") & "</span>"
    End Function
    Private Function JobUrl(ByVal rs as Object) as Object
        JobUrl = "/" & Sytavex_Net_Host_Class_Object.HtmlPath & makefntype((rs("AddTime")), Sytavex_Net_Host_Class_Object.FNType, Sytavex_Net_Host_Class_Object.CateJobID, (rs("ID"))) & "." & Sytavex_Net_Host_Class_Object.FNExtName
    End Function
    Private Function JobItem(ByVal rs as Object, ByVal timeshow as Object) as String
        JobItem = "<a href=""" & JobUrl(rs) & """>" & H(rs("Title")) & "</a> " & H(rs("JobZone")) & " " & H(rs("JobNum")) & " " & H(rs("JobSalary"))
        If Val(timeshow & "") > 0 Then JobItem = JobItem & " <span class=""time"">" & FormatDate((rs("AddTime")), timeshow) & "</span>"
    End Function

    ''' <summary>
    ''' The template machinery (README: template tags). A tag is {$name} or {$name(a,b,...)}; runsub
    ''' runs the tag label = "name(a,b,...)" in the host's TemplateHtml and puts its output in the
    ''' tag's place. Tags whose name starts with show_list get pagelabel, the page being written, as
    ''' their last argument. A tag that is not a show tag of this class, or fails, shows
    ''' LangRunSubErr.
    ''' </summary>
    Public Sub runsub(ByRef label as Object, ByRef pagelabel as Object)
        Dim host = Sytavex_Net_Host_Class_Object, args As New System.Collections.Generic.List(Of Object)
        Dim m, name, a, result
        m = System.Text.RegularExpressions.Regex.Match(label & "", "^(\w+)(?:\(([^()]*)\))?$")
        name = m.Groups(1).Value
        If m.Groups(2).Value <> "" Then
            For Each a In Split(m.Groups(2).Value, ",")
                args.Add(Trim(Replace(a, """", "")))
            Next
        End If
        If LCase(Left(name, 9)) = "show_list" Then args.Add(pagelabel)
        Try
            If Not (LCase(name) Like "show*") Then Throw New MissingMemberException(name)
            result = CallByName(Me, name, CallType.Method, args.ToArray())
        Catch ex As Exception
            result = "<span class=""err"">" & host.LangRunSubErr & " {$" & H(label) & "}</span>"
        End Try
        host.TemplateHtml = Replace(host.TemplateHtml & "", "{$" & label & "}", result & "")
    End Sub
    ''' <summary>
    ''' The file name (under HtmlPath, without FNExtName) of an item whose page the admin named:
    ''' the catalog's folder, then fstr without the characters ReplaceBadChar drops.
    ''' </summary>
    Public Function makefndiy(ByRef fstr as Object, ByRef catalogid as Object) as Object
        makefndiy = ASPX_Admin_SysCodeEncode.GetFolderName(catalogid) & "/" & ReplaceBadChar(fstr)
    End Function
    ''' <summary>
    ''' The file name (under HtmlPath, without FNExtName) of item ID in catalog catalogid, by the
    ''' name type types (FNType, or ProFNType for products): 1 the ID, 2 the date then the ID
    ''' (yyyymmdd_ID), 3 a folder per month then the ID (yyyymm/ID); always in the catalog's folder.
    ''' </summary>
    Public Function makefntype(ByRef datestr as Object, ByRef types as Object, ByRef catalogid as Object, ByRef ID as Object) as Object
        Dim d As Date = IIf(IsDate(datestr), datestr, Now())
        Select Case Val(types & "")
            Case 2 : makefntype = Format(d, "yyyyMMdd") & "_" & ID
            Case 3 : makefntype = Format(d, "yyyyMM") & "/" & ID
            Case Else : makefntype = ID & ""
        End Select
        makefntype = ASPX_Admin_SysCodeEncode.GetFolderName(catalogid) & "/" & makefntype
    End Function
    ''' <summary>
    ''' Links the first place of each keyword (Sytavex_Keyword) in the text to its LinkUrl.
    ''' </summary>
    Public Function Keyword(ByRef Sytavex_Net_Str as Object) as Object
        Dim rs = Rows("select Keyword,LinkUrl from Sytavex_Keyword order by Orders")
        Keyword = Sytavex_Net_Str & ""
        Do While Not rs.EOF
            If rs("Keyword") & "" <> "" Then Keyword = Replace(Keyword, rs("Keyword") & "", "<a href=""" & H(rs("LinkUrl")) & """ class=""keyword"">" & rs("Keyword") & "</a>", 1, 1)
            rs.MoveNext()
        Loop
    End Function
    ''' <summary>
    ''' Adds each match of the regular expression reg in the text to dic: the key is the match's
    ''' group Key, the value its group Index; a key already there is kept. Returns dic.
    ''' </summary>
    Public Function AddToDic(ByRef reg as Object, ByRef Key as Object, ByRef Index as Object, ByRef Sytavex_Net_Str as Object, ByRef dic as Object) as Object
        Dim m
        For Each m In reg.Matches(Sytavex_Net_Str & "")
            If Not dic.ContainsKey(m.Groups(CInt(Key)).Value) Then dic.Add(m.Groups(CInt(Key)).Value, m.Groups(CInt(Index)).Value)
        Next
        AddToDic = dic
    End Function
    ''' <summary>
    ''' The extension of a file name, lower case, without the dot ("" when it has none).
    ''' </summary>
    Public Function GetExtName(ByRef SetName as Object) as Object
        GetExtName = LCase(Mid(System.IO.Path.GetExtension(SetName & ""), 2))
    End Function
    Public Function ReplaceBadChar(ByRef strChar as Object) as Object
        ReplaceBadChar = Sytavex_Net_Host_Class_Object.ASPX_Admin_Function.ReplaceBadChar(strChar)
    End Function

    ''' <summary>
    ''' The skin's home, search and site-map templates (the settings module read them), each in the
    ''' page frame; each also becomes the host's TemplateHtml.
    ''' </summary>
    Public Function LoadIndexTemplate() as Object
        Dim host = Sytavex_Net_Host_Class_Object
        host.MainMenuID = 0
        LoadIndexTemplate = ASPX_Admin_SysCodeEncode.Frame(host.IndexTitle, host.show_indextemplate)
    End Function
    Public Function LoadSearchTemplate() as Object
        Sytavex_Net_Host_Class_Object.MainMenuID = 0
        LoadSearchTemplate = ASPX_Admin_SysCodeEncode.Frame(Sytavex_Net_Host_Class_Object.LangSearchInfo, Sytavex_Net_Host_Class_Object.show_searchtemplate)
    End Function
    Public Function LoadSitemapTemplate() as Object
        Sytavex_Net_Host_Class_Object.MainMenuID = 0
        LoadSitemapTemplate = ASPX_Admin_SysCodeEncode.Frame("Site map", Sytavex_Net_Host_Class_Object.show_sitemaptemplate)
    End Function

    ''' <summary>
    ''' The page writers. A content writer (C) writes one item's page with its catalog's content
    ''' template: {$field:Column} takes the item's column (Content through Keyword), {$prenext} the
    ''' previous/next links. A list writer (L) writes every page of a catalog's list, paged by the
    ''' settings' PerPage value, with the catalog's list template.
    ''' </summary>
    Private Function WriteItem(ByVal table as Object, ByVal ID as Object, ByVal kind as Object, ByVal types as Object, ByVal prenext as Object) as Object
        Dim host = Sytavex_Net_Host_Class_Object, rs, html, m, v, catalogid
        rs = Rows("select * from [" & table & "] where ID=?", Val(ID & ""))
        WriteItem = False
        If rs.EOF Then Exit Function
        catalogid = If(table = "Sytavex_Job", host.CateJobID, rs("ParentID"))
        CurID = Val(ID & "")
        html = ASPX_Admin_SysCodeEncode.LoadTemplate(catalogid, kind)
        For Each m In System.Text.RegularExpressions.Regex.Matches(html & "", "\{\$field:(\w+)\}")
            v = rs(m.Groups(1).Value)
            html = Replace(html, m.Value, If(LCase(m.Groups(1).Value) = "content", Keyword(v), If(TypeOf v Is Date, FormatDate(v, 1), v & "")))
        Next
        If prenext = 1 Then html = Replace(html, "{$prenext}", ASPX_Admin_SysCodeEncode.show_prenextinfo(catalogid, ID) & "")
        If prenext = 2 Then html = Replace(html, "{$prenext}", ASPX_Admin_SysCodeEncode.show_prenextpro(catalogid, ID) & "")
        host.TemplateHtml = html
        WriteItem = ASPX_Admin_SysCodeEncode.w("/" & host.HtmlPath & makefntype((rs("AddTime")), types, catalogid, ID) & "." & host.FNExtName, ASPX_Admin_SysCodeEncode.ShowHtml(1))
    End Function
    Private Function WriteList(ByVal ParentID as Object, ByVal table as Object, ByVal kind as Object, ByVal perpage as Object, Optional ByVal filter as String = "") as Object
        Dim host = Sytavex_Net_Host_Class_Object, p, n, html
        If table = "Sytavex_Job" Then n = Rows("select count(*) from Sytavex_Job")(0) Else n = Rows("select count(*) from [" & table & "] where ParentID=?" & filter, Val(ParentID & ""))(0)
        n = PageCount(n, perpage)
        ' A catalog that doesn't exist (a job catalog the settings don't name yet) has no list file.
        If ListFile(ParentID, 1) = "" Then n = 0
        For p = 1 To n
            html = ASPX_Admin_SysCodeEncode.LoadTemplate(ParentID, kind)
            ASPX_Admin_SysCodeEncode.w(ListFile(ParentID, p), ASPX_Admin_SysCodeEncode.ShowHtml(p))
        Next
        WriteList = n
    End Function
    Public Function CreatHtmlC(ByRef ID as Object) as Object
        CreatHtmlC = WriteItem("Sytavex_Info", ID, 2, Sytavex_Net_Host_Class_Object.FNType, 1)
    End Function
    ''' <summary>
    ''' The content pages of every article of catalog CID.
    ''' </summary>
    Public Function CreatHtmlCS(ByRef CID as Object) as Object
        Dim rs = Rows("select ID from Sytavex_Info where ParentID=?", Val(CID & ""))
        CreatHtmlCS = 0
        Do While Not rs.EOF
            CreatHtmlC((rs("ID")))
            CreatHtmlCS = CreatHtmlCS + 1
            rs.MoveNext()
        Loop
    End Function
    ''' <summary>
    ''' The pages of the items before and after item ID of catalog CID (by ID, as {$prenext} links
    ''' them), written again after ID is added, edited, moved away or deleted.
    ''' </summary>
    Public Function CreatHtmlNear(ByVal table as Object, ByVal CID as Object, ByVal ID as Object) as Object
        Dim rs
        For Each rs In {Rows("select ID from [" & table & "] where ParentID=? and ID<? order by ID desc", Val(CID & ""), Val(ID & "")), Rows("select ID from [" & table & "] where ParentID=? and ID>? order by ID", Val(CID & ""), Val(ID & ""))}
            If rs.EOF Then Continue For
            If table = "Sytavex_Product" Then CreatHtmlProC((rs("ID"))) Else CreatHtmlC((rs("ID")))
        Next
    End Function
    ''' <summary>
    ''' A single-page catalog: its page (makesfntype) with the single-page template.
    ''' </summary>
    Public Function CreatHtmlS(ByRef ID as Object) as Object
        Dim host = Sytavex_Net_Host_Class_Object
        ASPX_Admin_SysCodeEncode.LoadTemplate(ID, 3)
        CreatHtmlS = ASPX_Admin_SysCodeEncode.w("/" & host.HtmlPath & ASPX_Admin_SysCodeEncode.makesfntype(ID), ASPX_Admin_SysCodeEncode.ShowHtml(1))
    End Function
    Public Function CreatHtmlL(ByRef ParentID as Object, ByRef DataTable as Object, ByRef PerPage as Object) as Object
        CreatHtmlL = WriteList(ParentID, DataTable, 1, PerPage)
    End Function
    Public Function CreatHtmlPC(ByRef ID as Object) as Object
        CreatHtmlPC = WriteItem("Sytavex_Info", ID, 2, Sytavex_Net_Host_Class_Object.FNType, 1)
    End Function
    Public Function CreatHtmlDownC(ByRef ID as Object) as Object
        CreatHtmlDownC = WriteItem("Sytavex_Down", ID, 10, Sytavex_Net_Host_Class_Object.FNType, 0)
    End Function
    Public Function CreatHtmlDownL(ByRef ParentID as Object) as Object
        CreatHtmlDownL = WriteList(ParentID, "Sytavex_Down", 9, Sytavex_Net_Host_Class_Object.PerPageDown)
    End Function
    Public Function CreatHtmlProC(ByRef ID as Object) as Object
        CreatHtmlProC = WriteItem("Sytavex_Product", ID, 6, Sytavex_Net_Host_Class_Object.ProFNType, 2)
    End Function
    Public Function CreatHtmlProL(ByRef ParentID as Object) as Object
        CreatHtmlProL = WriteList(ParentID, "Sytavex_Product", 5, Sytavex_Net_Host_Class_Object.PerPagePro)
    End Function
    Public Function CreatHtmlShopC(ByRef ID as Object) as Object
        CreatHtmlShopC = WriteItem("Sytavex_Product", ID, 8, Sytavex_Net_Host_Class_Object.ProFNType, 2)
    End Function
    Public Function CreatHtmlShopL(ByRef ParentID as Object) as Object
        CreatHtmlShopL = WriteList(ParentID, "Sytavex_Product", 7, Sytavex_Net_Host_Class_Object.PerPageShop)
    End Function
    Public Function CreatHtmlJobC(ByRef ID as Object) as Object
        CreatHtmlJobC = WriteItem("Sytavex_Job", ID, 12, Sytavex_Net_Host_Class_Object.FNType, 0)
    End Function
    Public Function CreatHtmlJobL() as Object
        CreatHtmlJobL = WriteList(Sytavex_Net_Host_Class_Object.CateJobID, "Sytavex_Job", 11, Sytavex_Net_Host_Class_Object.PerPageJob)
    End Function
    Public Function CreatHtmlPicL(ByRef ParentID as Object) as Object
        CreatHtmlPicL = WriteList(ParentID, "Sytavex_Info", 4, Sytavex_Net_Host_Class_Object.PerPagePic, " and Pic<>''")
    End Function

    ' The template tags (README: template tags). A catalog or item argument of 0 means the one
    ' being written.
    ''' <summary>
    ''' The top catalogs as links after the home link; menuid (0: the catalog being written, or the
    ''' top catalog above it) is marked current.
    ''' </summary>
    Public Function show_nav(ByRef menuid as Object) as Object
        Dim host = Sytavex_Net_Host_Class_Object, cur = TopOf(CurCatalog(menuid)), rs = Rows("select ID,title from sytavex_catalog where MainID=0 and Hide=0 order by ShowOrders,ID")
        show_nav = "<a href=""/"">" & host.LangNavHome & "</a>"
        Do While Not rs.EOF
            show_nav = show_nav & " <a href=""" & H(ASPX_Admin_SysCodeEncode.GetLinkUrl((rs("ID")))) & """" & IIf(rs("ID") = cur, " class=""current""", "") & ">" & H(rs("title")) & "</a>"
            rs.MoveNext()
        Loop
    End Function
    Private Function TopOf(ByVal id as Object) as Object
        Dim rs = Rows("select MainID from sytavex_catalog where ID=?", id)
        TopOf = id
        If Not rs.EOF Then If Val(rs("MainID") & "") > 0 Then TopOf = rs("MainID")
    End Function
    ''' <summary>
    ''' The sub-catalogs of topid (0: of the top catalog above the one being written), curid marked
    ''' current, a line break after every rnum links (0: none).
    ''' </summary>
    Public Function show_subnav(ByRef topid as Object, ByRef curid as Object, ByRef rnum as Object) as Object
        Dim cur = CurCatalog(curid), top = IIf(Val(topid & "") = 0, TopOf(cur), Val(topid & "")), i = 0
        Dim rs = Rows("select ID,title from sytavex_catalog where MainID=? and Hide=0 order by ShowOrders,ID", top)
        show_subnav = ""
        Do While Not rs.EOF
            show_subnav = show_subnav & "<a href=""" & H(ASPX_Admin_SysCodeEncode.GetLinkUrl((rs("ID")))) & """" & IIf(rs("ID") = cur, " class=""current""", "") & ">" & H(rs("title")) & "</a> "
            i = i + 1
            If Val(rnum & "") > 0 AndAlso i Mod Val(rnum & "") = 0 Then show_subnav = show_subnav & "<br />"
            rs.MoveNext()
        Loop
    End Function
    ''' <summary>
    ''' Every catalog that is not hidden, as nested lists under the top catalogs.
    ''' </summary>
    Public Function show_sitemap() as Object
        show_sitemap = SitemapOf(0)
    End Function
    Private Function SitemapOf(ByVal parent as Object) as String
        Dim rs = Rows("select ID,title from sytavex_catalog where MainID=? and Hide=0 order by ShowOrders,ID", parent)
        SitemapOf = ""
        Do While Not rs.EOF
            SitemapOf = SitemapOf & "<li><a href=""" & H(ASPX_Admin_SysCodeEncode.GetLinkUrl((rs("ID")))) & """>" & H(rs("title")) & "</a>" & SitemapOf(rs("ID")) & "</li>"
            rs.MoveNext()
        Loop
        If SitemapOf <> "" Then SitemapOf = "<ul>" & SitemapOf & "</ul>"
    End Function
    ''' <summary>
    ''' Ad aid (Sytavex_AD) when shown: an image, a Flash movie, a text link or its own code.
    ''' </summary>
    Public Function show_ad(ByRef aid as Object) as Object
        Dim rs = Rows("select * from Sytavex_AD where ID=? and IsShow=1", Val(aid & ""))
        show_ad = ""
        If rs.EOF Then Exit Function
        Select Case Val(rs("ADType") & "")
            Case 0 : show_ad = "<a href=""" & H(rs("LinkUrl")) & """><img src=""" & H(rs("ADUrl")) & """ width=""" & rs("Width") & """ height=""" & rs("Height") & """ alt=""" & H(rs("Title")) & """ /></a>"
            Case 1 : show_ad = "<embed src=""" & H(rs("ADUrl")) & """ width=""" & rs("Width") & """ height=""" & rs("Height") & """ type=""application/x-shockwave-flash""></embed>"
            Case 2 : show_ad = "<a href=""" & H(rs("LinkUrl")) & """>" & H(rs("ADText")) & "</a>"
            Case Else : show_ad = rs("ADText") & ""
        End Select
    End Function
    ''' <summary>
    ''' Poll vid (0: the newest shown) as a form to /SubmitVote.aspx?id=: the chosen option IDs as v,
    ''' and the link to its results; vstyle 1 puts the options on one line.
    ''' </summary>
    Public Function show_vote(ByRef vid as Object, ByRef vstyle as Object) as Object
        Dim rs, items
        Dim host = Sytavex_Net_Host_Class_Object, sep = IIf(Val(vstyle & "") = 1, " ", "<br />")
        rs = IIf(Val(vid & "") = 0, Rows("select * from Sytavex_Vote where IsShow=1 order by ID desc"), Rows("select * from Sytavex_Vote where ID=? and IsShow=1", Val(vid & "")))
        show_vote = ""
        If rs.EOF Then Exit Function
        show_vote = "<form action=""/SubmitVote.aspx?id=" & rs("ID") & """ method=""post""><div class=""vote"">" & H(rs("Title")) & "</div>"
        items = Rows("select ID,ItemName from Sytavex_VoteItem where VoteID=? order by OrderID,ID", (rs("ID")))
        Do While Not items.EOF
            show_vote = show_vote & "<label><input type=""" & IIf(Val(rs("VoteType") & "") = 1, "checkbox", "radio") & """ name=""v"" value=""" & items("ID") & """ /> " & H(items("ItemName")) & "</label>" & sep
            items.MoveNext()
        Loop
        show_vote = show_vote & "<input type=""submit"" value=""" & host.LangVoteSubmit & """ /> <a href=""/SubmitVote.aspx?id=" & rs("ID") & "&amp;Action=View"">" & host.LangVoteView & "</a></form>"
    End Function
    ''' <summary>
    ''' Up to n links (0: all) of link class cid (0: any); showid 1 shows the logos, 0 the text links.
    ''' </summary>
    Public Function show_link(ByRef cid as Object, ByRef n as Object, ByRef showid as Object) as Object
        Dim showid_ = showid
        Dim rs = IIf(Val(cid & "") = 0, Rows("select * from Sytavex_Link where IsShow=1 and LinkType=? order by OrderID,ID", Val(showid & "")), Rows("select * from Sytavex_Link where IsShow=1 and LinkType=? and ClassID=? order by OrderID,ID", Val(showid & ""), Val(cid & "")))
        show_link = TopList(rs, IIf(Val(n & "") = 0, rs.RecordCount, n), Function(r) "<a href=""" & H(r("LinkUrl")) & """ target=""_blank"">" & IIf(Val(showid_ & "") = 1, "<img src=""" & H(r("LogoUrl")) & """ alt=""" & H(r("Title")) & """ />", H(r("Title"))) & "</a>")
    End Function
    ''' <summary>
    ''' Feedback form id (Sytavex_FeedClass) with its fields (one Item&lt;field ID&gt; each), posted to
    ''' /SubmitFeedBack.aspx?CID=; linkurl 1 shows only a link to that page's own form.
    ''' </summary>
    Public Function show_feedback(ByRef id as Object, ByRef linkurl as Object) as Object
        Dim host = Sytavex_Net_Host_Class_Object, rs = Rows("select * from Sytavex_FeedClass where ID=?", Val(id & "")), items, v, t
        show_feedback = ""
        If rs.EOF Then Exit Function
        If Val(linkurl & "") = 1 Then
            show_feedback = "<a href=""/SubmitFeedBack.aspx?CID=" & rs("ID") & """>" & H(rs("ClassName")) & "</a>"
            Exit Function
        End If
        show_feedback = "<form action=""/SubmitFeedBack.aspx?CID=" & rs("ID") & """ method=""post""><h3>" & H(rs("ClassName")) & "</h3>"
        items = Rows("select * from Sytavex_FeedItem where ClassID=? order by OrderID,ID", (rs("ID")))
        Do While Not items.EOF
            t = "<p>" & H(items("ItemName")) & showstarsign((items("IsMust")), "*") & " "
            Select Case Val(items("ItemType") & "")
                Case 1 : t = t & "<textarea name=""Item" & items("ID") & """></textarea>"
                Case 2
                    t = t & "<select name=""Item" & items("ID") & """>"
                    For Each v In Split(items("ItemValue") & "", "|") : t = t & "<option>" & H(v) & "</option>" : Next
                    t = t & "</select>"
                Case 3, 4
                    For Each v In Split(items("ItemValue") & "", "|") : t = t & "<label><input type=""" & IIf(Val(items("ItemType") & "") = 3, "radio", "checkbox") & """ name=""Item" & items("ID") & """ value=""" & H(v) & """ /> " & H(v) & "</label> " : Next
                Case Else : t = t & "<input type=""text"" name=""Item" & items("ID") & """ />"
            End Select
            show_feedback = show_feedback & t & "</p>"
            items.MoveNext()
        Loop
        show_feedback = show_feedback & "<p><input type=""submit"" value=""" & host.LangSubmit & """ /> <input type=""reset"" value=""" & host.LangReset & """ /></p></form>"
    End Function
    ''' <summary>
    ''' The mailing-list form, posted to /SubmitMailList.aspx: Email and the chosen classes as CID;
    ''' the cancel button sends Action=Del.
    ''' </summary>
    Public Function show_maillist() as Object
        Dim host = Sytavex_Net_Host_Class_Object, rs = Rows("select ID,ClassName from Sytavex_MailListClass order by OrderID,ID")
        show_maillist = "<form action=""/SubmitMailList.aspx"" method=""post"">" & host.LangMailValue & " <input type=""text"" name=""Email"" />"
        Do While Not rs.EOF
            show_maillist = show_maillist & " <label><input type=""checkbox"" name=""CID"" value=""" & rs("ID") & """ /> " & H(rs("ClassName")) & "</label>"
            rs.MoveNext()
        Loop
        show_maillist = show_maillist & " <button type=""submit"">" & host.LangMailSubmit & "</button> <button type=""submit"" name=""Action"" value=""Del"">" & host.LangMailCancel & "</button></form>"
    End Function
    ''' <summary>
    ''' The application form of the job being written, posted to /SubmitApplyJob.aspx: JobID and
    ''' one field per Sytavex_JobApply column, each labelled by its Lang* text.
    ''' </summary>
    Public Function show_applyjob() as Object
        Dim host = Sytavex_Net_Host_Class_Object, f
        show_applyjob = "<form action=""/SubmitApplyJob.aspx"" method=""post""><input type=""hidden"" name=""JobID"" value=""" & CurID & """ />" & _
            "<p>" & host.LangGender & " <label><input type=""radio"" name=""Gender"" value=""1"" checked /> " & host.LangMale & "</label> <label><input type=""radio"" name=""Gender"" value=""0"" /> " & host.LangFemale & "</label></p>" & _
            "<p>" & host.LangMarry & " <label><input type=""radio"" name=""Marry"" value=""0"" checked /> " & host.LangMarryNo & "</label> <label><input type=""radio"" name=""Marry"" value=""1"" /> " & host.LangMarryYes & "</label></p>" & _
            "<p>" & host.LangEduLevel & " <select name=""EduLevel""><option>" & host.LangEdu1 & "</option><option>" & host.LangEdu2 & "</option><option>" & host.LangEdu3 & "</option><option>" & host.LangEdu4 & "</option><option>" & host.LangEdu5 & "</option><option>" & host.LangEdu6 & "</option></select></p>" & _
            "<p>" & host.LangAvaliDay & " <select name=""AvaliDay""><option>" & host.LangAvaliDay1 & "</option><option>" & host.LangAvaliDay2 & "</option><option>" & host.LangAvaliDay3 & "</option><option>" & host.LangAvaliDay4 & "</option><option>" & host.LangAvaliDay5 & "</option><option>" & host.LangAvaliDay6 & "</option></select></p>"
        For Each f In New String() {"TrueName", "Birthday", "IDNum", "Height", "Location", "WorkYear", "EnLevel", "EnClass", "Language", "PCLevel", "JobFunction", "Salary", "Mobile", "Tel", "Email", "QQ", "MSN", "Address", "PostCode"}
            show_applyjob = show_applyjob & "<p>" & CallByName(host, "Lang" & f, CallType.Get) & " <input type=""text"" name=""" & f & """ /></p>"
        Next
        For Each f In New String() {"EduIntro", "WorkIntro", "Special", "SelfIntro"}
            show_applyjob = show_applyjob & "<p>" & CallByName(host, "Lang" & f, CallType.Get) & " <textarea name=""" & f & """></textarea></p>"
        Next
        show_applyjob = show_applyjob & "<p><input type=""submit"" value=""" & host.LangApply & """ /> <input type=""reset"" value=""" & host.LangReset & """ /></p></form>"
    End Function
    ''' <summary>
    ''' The skins (Sytavex_Skin) by name, the one in use marked current.
    ''' </summary>
    Public Function show_skinlist() as Object
        Dim rs = Rows("select ID,SkinName from Sytavex_Skin order by ID")
        show_skinlist = TopList(rs, rs.RecordCount, Function(r) IIf(r("ID") = Val(Sytavex_Net_Host_Class_Object.SysSkinID & ""), "<b class=""current"">" & H(r("SkinName")) & "</b>", H(r("SkinName"))))
    End Function
    ''' <summary>
    ''' The member sign-in form, posted to /MemberCENTER/LoginCheck.aspx (UserID, UserPW), with
    ''' the register link; styleid 1 puts it on one line.
    ''' </summary>
    Public Function show_loginbox(ByRef styleid as Object) as Object
        Dim host = Sytavex_Net_Host_Class_Object, sep = IIf(Val(styleid & "") = 1, " ", "<br />")
        show_loginbox = "<form action=""/MemberCENTER/LoginCheck.aspx"" method=""post"">" & host.LangUserName & " <input type=""text"" name=""UserID"" />" & sep & host.LangPassword & " <input type=""password"" name=""UserPW"" />" & sep & _
            "<input type=""submit"" value=""" & host.LangSubmit & """ /> <a href=""/MemberCENTER/Reg.aspx"">" & host.LangMemberReg & "</a></form>"
    End Function
    ''' <summary>
    ''' The search form, sent to /Search.aspx: Keyword and SType (1 articles, 2 products); styleid 1
    ''' adds the catalog choice ParentID, pid chosen.
    ''' </summary>
    Public Function show_search(ByRef styleid as Object, ByRef pid as Object) as Object
        Dim host = Sytavex_Net_Host_Class_Object, rs
        show_search = "<form action=""/Search.aspx"" method=""get""><input type=""text"" name=""Keyword"" placeholder=""" & host.LangSInfoDefault & """ /> <select name=""SType""><option value=""1"">" & host.LangSearchInfo & "</option><option value=""2"">" & host.LangSearchPro & "</option></select>"
        If Val(styleid & "") = 1 Then
            show_search = show_search & " <select name=""ParentID""><option value=""0"">" & host.LangSelectClass & "</option>"
            rs = Rows("select ID,title from sytavex_catalog where Hide=0 order by ShowOrders,ID")
            Do While Not rs.EOF
                show_search = show_search & "<option value=""" & rs("ID") & """" & IIf(rs("ID") = Val(pid & ""), " selected", "") & ">" & H(rs("title")) & "</option>"
                rs.MoveNext()
            Loop
            show_search = show_search & "</select>"
        End If
        show_search = show_search & " <input type=""submit"" value=""" & host.LangSubmit & """ /></form>"
    End Function
    ''' <summary>
    ''' The list tags: page listpage of a catalog's items (parentid 0: the catalog being written),
    ''' newest first, the settings' PerPage value per page, with the page links.
    ''' </summary>
    Public Function show_listinfo(ByRef parentid as Object, ByRef strlen as Object, ByRef timeshow as Object, ByRef ispic as Object, ByRef listpage as Object) as Object
        Dim strlen_ = strlen, timeshow_ = timeshow
        Dim cid = CurCatalog(parentid)
        show_listinfo = PagedList(Rows("select * from Sytavex_Info where ParentID=?" & IIf(Val(ispic & "") = 1, " and Pic<>''", "") & " order by AddTime desc,ID desc", cid), Sytavex_Net_Host_Class_Object.PerPageInfo, listpage, cid, Function(r) InfoItem(r, strlen_, timeshow_))
    End Function
    Public Function show_listpic(ByRef parentid as Object, ByRef listpage as Object) as Object
        Dim cid = CurCatalog(parentid)
        show_listpic = PagedList(Rows("select * from Sytavex_Info where ParentID=? and Pic<>'' order by AddTime desc,ID desc", cid), Sytavex_Net_Host_Class_Object.PerPagePic, listpage, cid, Function(r) PicItem(r, Sytavex_Net_Host_Class_Object.FNType))
    End Function
    Public Function show_listpro(ByRef parentid as Object, ByRef showwhat as Object, ByRef listpage as Object) as Object
        Dim showwhat_ = showwhat
        Dim cid = CurCatalog(parentid)
        show_listpro = PagedList(Rows("select * from Sytavex_Product where ParentID=? order by AddTime desc,ID desc", cid), Sytavex_Net_Host_Class_Object.PerPagePro, listpage, cid, Function(r) ProItem(r, showwhat_))
    End Function
    Public Function show_listshop(ByRef parentid as Object, ByRef showwhat as Object, ByRef listpage as Object) as Object
        Dim showwhat_ = showwhat
        Dim cid = CurCatalog(parentid)
        show_listshop = PagedList(Rows("select * from Sytavex_Product where ParentID=? order by AddTime desc,ID desc", cid), Sytavex_Net_Host_Class_Object.PerPageShop, listpage, cid, Function(r) ShopItem(r, showwhat_))
    End Function
    Public Function show_listdown(ByRef parentid as Object, ByRef listpage as Object) as Object
        Dim cid = CurCatalog(parentid)
        show_listdown = PagedList(Rows("select * from Sytavex_Down where ParentID=? order by AddTime desc,ID desc", cid), Sytavex_Net_Host_Class_Object.PerPageDown, listpage, cid, Function(r) DownItem(r))
    End Function
    ''' <summary>
    ''' The job openings, in the job catalog (the settings' CateJobID).
    ''' </summary>
    Public Function show_listjob(ByRef listpage as Object) as Object
        show_listjob = PagedList(Rows("select * from Sytavex_Job order by AddTime desc,ID desc"), Sytavex_Net_Host_Class_Object.PerPageJob, listpage, Sytavex_Net_Host_Class_Object.CateJobID, Function(r) JobItem(r, 2))
    End Function
    ''' <summary>
    ''' The top tags: the newest n items (Where: topid, parentid, sid); showid 1 shows the catalog
    ''' name before each.
    ''' </summary>
    Public Function show_topinfo(ByRef topid as Object, ByRef parentid as Object, ByRef sid as Object, ByRef n as Object, ByRef strlen as Object, ByRef timeshow as Object, ByRef ispic as Object, ByRef showid as Object) as Object
        Dim showid_ = showid, strlen_ = strlen, timeshow_ = timeshow
        Dim values As Object(), w = Where(topid, parentid, sid, values)
        show_topinfo = TopList(Rows("select * from Sytavex_Info" & w & IIf(Val(ispic & "") = 1, " and Pic<>''", "") & " order by AddTime desc,ID desc", values), n, Function(r) IIf(Val(showid_ & "") = 1, "[" & H(ASPX_Admin_SysCodeEncode.GetCatalogName((r("ParentID")))) & "] ", "") & InfoItem(r, strlen_, timeshow_))
    End Function
    Public Function show_toppic(ByRef topid as Object, ByRef parentid as Object, ByRef sid as Object, ByRef n as Object, ByRef showid as Object) as Object
        Dim values As Object(), w = Where(topid, parentid, sid, values)
        show_toppic = TopList(Rows("select * from Sytavex_Info" & w & " and Pic<>'' order by AddTime desc,ID desc", values), n, Function(r) PicItem(r, Sytavex_Net_Host_Class_Object.FNType))
    End Function
    Public Function show_toppro(ByRef topid as Object, ByRef parentid as Object, ByRef sid as Object, ByRef n as Object, ByRef showwhat as Object, ByRef showid as Object) as Object
        Dim showwhat_ = showwhat
        Dim values As Object(), w = Where(topid, parentid, sid, values)
        show_toppro = TopList(Rows("select * from Sytavex_Product" & w & " order by AddTime desc,ID desc", values), n, Function(r) ProItem(r, showwhat_))
    End Function
    Public Function show_topshop(ByRef topid as Object, ByRef parentid as Object, ByRef sid as Object, ByRef n as Object, ByRef showwhat as Object, ByRef showid as Object) as Object
        Dim showwhat_ = showwhat
        Dim values As Object(), w = Where(topid, parentid, sid, values)
        show_topshop = TopList(Rows("select * from Sytavex_Product" & w & " order by AddTime desc,ID desc", values), n, Function(r) ShopItem(r, showwhat_))
    End Function
    Public Function show_topdown(ByRef topid as Object, ByRef parentid as Object, ByRef sid as Object, ByRef n as Object) as Object
        Dim values As Object(), w = Where(topid, parentid, 0, values)
        show_topdown = TopList(Rows("select * from Sytavex_Down" & w & " order by AddTime desc,ID desc", values), n, Function(r) DownItem(r))
    End Function
    Public Function show_topjob(ByRef n as Object, ByRef timeshow as Object) as Object
        Dim timeshow_ = timeshow
        show_topjob = TopList(Rows("select * from Sytavex_Job order by AddTime desc,ID desc"), n, Function(r) JobItem(r, timeshow_))
    End Function
    ''' <summary>
    ''' The extension classes under classid (Sytavex_ExtClass).
    ''' </summary>
    Public Function show_extclass(ByRef classid as Object) as Object
        Dim rs = Rows("select ClassName from Sytavex_ExtClass where ParentID=? order by Orders,ID", Val(classid & ""))
        show_extclass = TopList(rs, rs.RecordCount, Function(r) H(r("ClassName")))
    End Function
    ''' <summary>
    ''' The product catalogs under topid (0: the top catalog above the one being written) with their
    ''' sub-catalogs; styleid 1 leaves the sub-catalogs out; a line break after every rnum (0: none).
    ''' </summary>
    Public Function show_productclass(ByRef topid as Object, ByRef styleid as Object, ByRef rnum as Object) as Object
        Dim top = IIf(Val(topid & "") = 0, TopOf(CurCatalog(0)), Val(topid & "")), i = 0, rs = Rows("select ID,title from sytavex_catalog where MainID=? and Hide=0 order by ShowOrders,ID", top)
        show_productclass = ""
        Do While Not rs.EOF
            show_productclass = show_productclass & "<a href=""" & H(ASPX_Admin_SysCodeEncode.GetLinkUrl((rs("ID")))) & """>" & H(rs("title")) & "</a>" & IIf(Val(styleid & "") = 1, " ", show_subnav((rs("ID")), 0, 0))
            i = i + 1
            If Val(rnum & "") > 0 AndAlso i Mod Val(rnum & "") = 0 Then show_productclass = show_productclass & "<br />"
            rs.MoveNext()
        Loop
    End Function
    ''' <summary>
    ''' The images of product pid (0: the one being written; Sytavex_ProImage), sid of them (0: all).
    ''' </summary>
    Public Function show_proimage(ByRef pid as Object, ByRef sid as Object) as Object
        Dim rs = Rows("select * from Sytavex_ProImage where ProID=? order by ID", IIf(Val(pid & "") = 0, CurID, Val(pid & "")))
        show_proimage = TopList(rs, IIf(Val(sid & "") = 0, rs.RecordCount, sid), Function(r) "<img src=""" & H(r("FileUrl")) & """ alt=""" & H(r("Title")) & """ />")
    End Function
    ''' <summary>
    ''' The newest n product pictures (Where) scrolling in one line.
    ''' </summary>
    Public Function show_proslider(ByRef topid as Object, ByRef parentid as Object, ByRef sid as Object, ByRef n as Object) as Object
        Dim values As Object(), w = Where(topid, parentid, sid, values)
        show_proslider = "<marquee class=""slider"" scrollamount=""3"">" & TopList(Rows("select * from Sytavex_Product" & w & " and FileUrl1<>'' order by AddTime desc,ID desc", values), n, Function(r) PicItem(r, Sytavex_Net_Host_Class_Object.ProFNType, "FileUrl1")) & "</marquee>"
    End Function
    ''' <summary>
    ''' The text of article contentid (0: the newest article of the catalog being written), through
    ''' Keyword.
    ''' </summary>
    Public Function show_text(ByRef contentid as Object) as Object
        Dim rs = IIf(Val(contentid & "") = 0, Rows("select Content from Sytavex_Info where ParentID=? order by AddTime desc,ID desc", CurCatalog(0)), Rows("select Content from Sytavex_Info where ID=?", Val(contentid & "")))
        show_text = If(rs.EOF, Sytavex_Net_Host_Class_Object.LangNothing, Keyword(If(rs.EOF, "", (rs("Content")))))
    End Function
    ''' <summary>
    ''' The required-field mark: curfillstr when fillstr is true (1), else nothing.
    ''' </summary>
    Public Function showstarsign(ByRef fillstr as Object, ByRef curfillstr as Object) as Object
        showstarsign = IIf(LCase(fillstr & "") = "true" Or Val(fillstr & "") <> 0, "<span class=""star"">" & curfillstr & "</span>", "")
    End Function

End Class
