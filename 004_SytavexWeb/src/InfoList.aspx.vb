' Renders an admin list of articles as hand-written HTML: a filter form with a catalog drop-down
' and a title search box, a pager, and a table with edit, delete and preview links for each row.
' Page_Load points the host field at the page, builds five helper objects through
' Sytavex_Net_InitIncludeFiles, then calls Sytavex_Net_Page_Init, which runs a parameterized ADO
' query and writes at most Max rows for the requested page. Nearly every other member is a
' one-line pass-through that reads, writes or calls a member of one of those helpers, or of
' helpers nested inside ASPX_Admin_Function. Those pass-throughs only work between
' Sytavex_Net_InitIncludeFiles and Sytavex_Net_UnloadIncludeFiles; the Shared read-only values are
' the exception. The page's Public Object fields hold the filter, paging and recordset state that
' Sytavex_Net_Page_Init shares with ShowPage.
Partial Public Class _Admin_InfoList
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Set to this page in Page_Load and copied into each helper during
    ''' Sytavex_Net_InitIncludeFiles. Until then it is Nothing.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object As Object
    ''' <summary>
    ''' Rows per page: Sytavex_Net_Page_Init assigns it to rs.PageSize, and the row loop stops after
    ''' that many rows. Inside the ShowPage wrapper at the end of the class, a parameter also named
    ''' Max hides this constant.
    ''' </summary>
    Public Const Max = 12
    ''' <summary>
    ''' rs holds the ADO recordset of the current query, iii counts the rows written on the current
    ''' page, and i holds the ID of the row being written. All are late-bound Objects, so member
    ''' calls on them are resolved at run time.
    ''' </summary>
    Public sql, rs, iii, i As Object
    Public rs_c, j, showclass As Object
    Public sqlcon, csqlcon As Object
    ''' <summary>
    ''' cid is the numeric catalog filter, where 0 means every catalog. KeyWord is the trimmed title
    ''' search text. Both are read from the query string on each request.
    ''' </summary>
    Public cid, cids, KeyWord As Object
    ''' <summary>
    ''' P is the requested page, Total is the recordset's row count, and Num starts at 0. All three
    ''' go to ShowPage ByRef, so any value it writes back is what the page clamp then uses.
    ''' </summary>
    Public ParentID, P, Total, Num As Object
    Public CatalogName, CatalogClassID, ContentID, IsSqlDataBase, HttpUrl As Object
    Public SytavexCopyRight, SytavexXMLConfig, DataBaseName, ExtName As Object
    Public SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword As Object
    Public AdminCheckID, AdminCheckUserName, AdminCheckPassWord As Object
    Public AdminCheckIsAdmin, AdminCheckLoginState As Object

    ''' <summary>
    ''' These five fields are set by Sytavex_Net_InitIncludeFiles and cleared by
    ''' Sytavex_Net_UnloadIncludeFiles. Every pass-through member below dereferences one of them.
    ''' </summary>
    Public ASPX_Conn As _Conn
    Public ASPX_Admin_Admin As _Admin_Admin
    Public ASPX_Inc_ConfigSetting As _Inc_ConfigSetting
    ''' <summary>
    ''' Besides its own members, the MD5, NoHack, Base64 and Function wrappers further down reach
    ''' nested helpers through this field, so they need it set as well.
    ''' </summary>
    Public ASPX_Admin_Function As _Admin_Function
    ''' <summary>
    ''' Backs only the ShowPage wrapper in this class.
    ''' </summary>
    Public ASPX_Admin_Page As _Admin_Page

    ''' <summary>
    ''' Creates the helpers in a fixed order, Conn first and Page last, and finishes each one's init
    ''' before constructing the next. Anything a helper reaches through the host during its init
    ''' therefore finds the earlier helper fields set and the later ones still Nothing. Each call
    ''' builds new instances and overwrites the fields.
    ''' </summary>
    Sub Sytavex_Net_InitIncludeFiles()
        '引入文件 Conn.aspx.vb
        ASPX_Conn = New _Conn
        ' Each helper gets the host object before its own Sytavex_Net_InitIncludeFiles call, so its
        ' set-up can already reach back to this page.
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()

        '引入文件 Admin/Admin.aspx.vb
        ASPX_Admin_Admin = New _Admin_Admin
        ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()

        '引入文件 Inc/ConfigSetting.aspx.vb
        ASPX_Inc_ConfigSetting = New _Inc_ConfigSetting
        ASPX_Inc_ConfigSetting.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ' By the time this init runs, the host's ASPX_Conn and ASPX_Admin_Admin are set, while
        ' ASPX_Admin_Function and ASPX_Admin_Page are still Nothing.
        ASPX_Inc_ConfigSetting.Sytavex_Net_InitIncludeFiles()

        '引入文件 Admin/Function.aspx.vb
        ASPX_Admin_Function = New _Admin_Function
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()

        '引入文件 Admin/Page.aspx.vb
        ASPX_Admin_Page = New _Admin_Page
        ASPX_Admin_Page.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Page.Sytavex_Net_InitIncludeFiles()
    End Sub

    ''' <summary>
    ''' Run this only after Sytavex_Net_InitIncludeFiles. Each step calls into its helper before
    ''' clearing it, so a helper that is still Nothing throws and the remaining unloads are skipped.
    ''' </summary>
    Sub Sytavex_Net_UnloadIncludeFiles()
        '卸载文件 Conn.aspx.vb
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ' The field is cleared only after the helper's own unload. Any later Conn, ConnStr, DB,
        ' CloseConn or CloseRs call then fails with a null reference.
        ASPX_Conn = Nothing

        '卸载文件 Admin/Admin.aspx.vb
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing

        '卸载文件 Inc/ConfigSetting.aspx.vb
        ASPX_Inc_ConfigSetting.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Inc_ConfigSetting = Nothing

        '卸载文件 Admin/Function.aspx.vb
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing

        '卸载文件 Admin/Page.aspx.vb
        ASPX_Admin_Page.Sytavex_Net_UnloadIncludeFiles()
        ' Teardown follows the same order as set-up, so the Page helper, created last, is also
        ' released last.
        ASPX_Admin_Page = Nothing
    End Sub

    '文章列表: cid 按栏目筛选, KeyWord 按标题查找, 每页 Max 条; 修改在 InfoAdd.aspx?ID=, 删除 InfoUpdate.aspx?Action=Del&ID=, 预览 RedirectPage.aspx
    Public Sub Sytavex_Net_Page_Init()
        ' Starts the Conn, Admin and Function helpers in that order, before any output is written.
        ' ConfigSetting and Page get no Page_Init call here.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' Val turns a missing or non-numeric value into 0, which the query treats as every
        ' catalog. A value such as "12abc" gives 12.
        cid = Val(Request.QueryString("cid"))
        ' Appending an empty string turns a missing parameter (Nothing) into "", so Trim and later
        ' HtmlEncode always get a string.
        KeyWord = Trim(Request.QueryString("KeyWord") & "")
        ' The charset text comes from _Inc_Const.Charsetutf8, not from the Shared Charsetutf8
        ' property of this class.
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Articles</title></head><body>")
        Response.Write("<form method=""get"" action=""InfoList.aspx"">Catalog <select name=""cid""><option value=""0"">All</option>")
        ' CatalogOptions receives the current cid. Its output is written right after the literal
        ' All option, whose value 0 means no catalog filter.
        Response.Write(ASPX_Admin_Function.CatalogOptions(cid))
        ' KeyWord is HTML-encoded into the value attribute, so the box shows the search that
        ' produced the current list.
        Response.Write("</select> Title <input type=""text"" name=""KeyWord"" value=""" & Server.HtmlEncode(KeyWord) & """ /> <input type=""submit"" value=""Search"" /></form>")
        ' The add link carries the current catalog filter, so a new article starts from the
        ' catalog being viewed.
        Response.Write("<p><a href=""InfoAdd.aspx?cid=" & cid & """>Add article</a></p>")
        Dim cmd = CreateObject("ADODB.Command")
        ' Conn reads through ASPX_Conn.Conn, so this line needs the helpers built in Page_Load.
        cmd.ActiveConnection = Conn
        ' (?=0 or I.ParentID=?) lets one statement serve both cases. With cid 0, the first test is
        ' true for every row; with cid 5, it reduces to I.ParentID=5. The left join keeps articles
        ' whose ParentID matches no catalog, with a Null CatalogName. Rows sort pinned first by
        ' IsTop, then by descending ID.
        cmd.CommandText = "select I.ID,I.ParentID,I.Title,I.Hits,I.AddTime,C.title as CatalogName from Sytavex_Info I left join sytavex_catalog C on I.ParentID=C.ID where (?=0 or I.ParentID=?) and I.Title like ? order by I.IsTop desc,I.ID desc"
        ' ADO binds ? placeholders by position, not by name, so cid is appended twice, once for
        ' each placeholder in the order they appear; the repeated name does not matter. Type 3 is
        ' adInteger and direction 1 is adParamInput.
        cmd.Parameters.Append(cmd.CreateParameter("cid", 3, 1, 4, cid))
        cmd.Parameters.Append(cmd.CreateParameter("cid", 3, 1, 4, cid))
        ' Type 202 is adVarWChar, sized 255. The keyword is wrapped in % on both sides for a
        ' contains match: "news" becomes "%news%", and an empty keyword becomes "%%", which
        ' matches every non-Null title. A % or _ typed into the box keeps its LIKE meaning.
        cmd.Parameters.Append(cmd.CreateParameter("key", 202, 1, 255, "%" & KeyWord & "%"))
        rs = cmd.Execute()
        ' PageSize has to be set before AbsolutePage is assigned below, because ADO counts pages
        ' in units of PageSize.
        rs.PageSize = Max
        ' Val gives 0 for a missing page parameter. Num is reset to 0 on every request before
        ' ShowPage sees it.
        P = Val(Request.QueryString("page")) : Total = rs.RecordCount : Num = 0
        ' ShowPage runs before the clamp, so it receives the page number exactly as requested. The
        ' rows table opens right after the pager's output.
        Response.Write("<p>" & ShowPage(Total, rs.PageSize, P, Num) & "</p><table border=""1"">")
        Response.Write("<tr><th>ID</th><th>Catalog</th><th>Title</th><th>Hits</th><th>Added</th><th></th></tr>")
        ' Clamps the page to Num. If Num is still 0 here, any P above 0 becomes 0, and the P > 1
        ' test below then leaves the recordset on its first row.
        If P > Num Then P = Num
        ' Page 1 needs no move, because a freshly opened recordset starts at its first row. The
        ' EOF test keeps an empty result from having AbsolutePage set. For example, P = 3 with
        ' PageSize 12 positions the recordset at the 25th row.
        If Not rs.EOF And P > 1 Then rs.AbsolutePage = P
        iii = 0
        ' Stops at the end of the recordset or after PageSize rows, whichever comes first, so the
        ' last page may hold fewer than 12 rows.
        Do While Not rs.EOF And iii < rs.PageSize
            i = rs("ID")
            ' The catalog name and title go through HtmlEncode. Appending "" first turns a Null
            ' column, such as CatalogName under the left join, into an empty string.
            Response.Write("<tr><td>" & i & "</td><td>" & Server.HtmlEncode(rs("CatalogName") & "") & "</td><td>" & Server.HtmlEncode(rs("Title") & "") & "</td><td>" & rs("Hits") & "</td><td>" & rs("AddTime"))
            ' The edit and delete links pass only the row's ID, with & written as &amp; inside the
            ' href. Preview opens RedirectPage.aspx in a new window, with the article's catalog as
            ' SID and its ID as PostID.
            Response.Write("</td><td><a href=""InfoAdd.aspx?ID=" & i & """>Edit</a> <a href=""InfoUpdate.aspx?Action=Del&amp;ID=" & i & """>Delete</a> <a href=""RedirectPage.aspx?SID=" & rs("ParentID") & "&amp;PostID=" & i & """ target=""_blank"">Preview</a></td></tr>")
            iii = iii + 1
            ' Advancing is the last step of each pass, so the loop test sees EOF right after the
            ' final row is written.
            rs.MoveNext()
        Loop
        ' The recordset is closed once its rows are written; only the closing table and body tags
        ' follow.
        rs.Close()
        Response.Write("</table></body></html>")
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The host must be set to this page before Sytavex_Net_InitIncludeFiles runs, because that
        ' routine copies this field into every helper. Swapping these two lines would hand each
        ' helper Nothing.
        Sytavex_Net_Host_Class_Object = Me
        Sytavex_Net_InitIncludeFiles()
        ' Rendering comes last because Sytavex_Net_Page_Init calls into ASPX_Conn,
        ' ASPX_Admin_Admin and ASPX_Admin_Function, and its query reads Conn.
        Sytavex_Net_Page_Init()
    End Sub

    '属性 Conn
    Public Property Conn
        Get
            ' Inside Get, assigning to the property's own name sets the return value rather than
            ' recursing; every getter in this class uses that form. Reads and writes go straight
            ' to the Conn helper, so the page keeps no copy of the connection.
            Conn = ASPX_Conn.Conn
        End Get
        Set(ByVal Value)
            ' Replaces the helper's connection object. The query in Sytavex_Net_Page_Init reads
            ' Conn at the moment it runs, so it would pick up the replacement.
            ASPX_Conn.Conn = Value
        End Set
    End Property

    '属性 ConnStr
    Public Property ConnStr
        Get
            ConnStr = ASPX_Conn.ConnStr
        End Get
        Set(ByVal Value)
            ASPX_Conn.ConnStr = Value
        End Set
    End Property

    '属性 DB
    Public Property DB
        Get
            ' DB, like Conn and ConnStr, declares no type and is therefore an Object property.
            DB = ASPX_Conn.DB
        End Get
        Set(ByVal Value)
            ASPX_Conn.DB = Value
        End Set
    End Property

    '函数 CloseConn
    Public Function CloseConn()
        ' CloseConn and CloseRs declare no return type, so they return Object and pass back
        ' whatever the Conn helper returns.
        CloseConn = ASPX_Conn.CloseConn()
    End Function

    '函数 CloseRs
    Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs()
    End Function

    '变量 sqlsetting
    Public Property sqlsetting
        Get
            ' The settings properties from here down hold no value of their own. Each Get reads,
            ' and each Set writes, the same-named member of ASPX_Inc_ConfigSetting, so a value set
            ' here is what that helper sees next.
            sqlsetting = ASPX_Inc_ConfigSetting.sqlsetting
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.sqlsetting = Value
        End Set
    End Property

    '变量 rssetting
    Public Property rssetting
        Get
            rssetting = ASPX_Inc_ConfigSetting.rssetting
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.rssetting = Value
        End Set
    End Property

    '变量 cachesysdata
    Public Property cachesysdata
        Get
            cachesysdata = ASPX_Inc_ConfigSetting.cachesysdata
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.cachesysdata = Value
        End Set
    End Property

    '变量 TemplateHtml
    Public Property TemplateHtml
        Get
            TemplateHtml = ASPX_Inc_ConfigSetting.TemplateHtml
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.TemplateHtml = Value
        End Set
    End Property

    '变量 FName
    Public Property FName
        Get
            FName = ASPX_Inc_ConfigSetting.FName
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.FName = Value
        End Set
    End Property

    '变量 MainMenuID
    Public Property MainMenuID
        Get
            MainMenuID = ASPX_Inc_ConfigSetting.MainMenuID
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.MainMenuID = Value
        End Set
    End Property

    '变量 SiteName
    Public Property SiteName
        Get
            SiteName = ASPX_Inc_ConfigSetting.SiteName
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.SiteName = Value
        End Set
    End Property

    '变量 SiteIsClose
    Public Property SiteIsClose
        Get
            SiteIsClose = ASPX_Inc_ConfigSetting.SiteIsClose
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.SiteIsClose = Value
        End Set
    End Property

    '变量 CloseIntro
    Public Property CloseIntro
        Get
            CloseIntro = ASPX_Inc_ConfigSetting.CloseIntro
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.CloseIntro = Value
        End Set
    End Property

    '变量 CompanyName
    Public Property CompanyName
        Get
            CompanyName = ASPX_Inc_ConfigSetting.CompanyName
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.CompanyName = Value
        End Set
    End Property

    '变量 CreatTime
    Public Property CreatTime
        Get
            CreatTime = ASPX_Inc_ConfigSetting.CreatTime
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.CreatTime = Value
        End Set
    End Property

    '变量 SiteICP
    Public Property SiteICP
        Get
            SiteICP = ASPX_Inc_ConfigSetting.SiteICP
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.SiteICP = Value
        End Set
    End Property

    '变量 AdminMail
    Public Property AdminMail
        Get
            AdminMail = ASPX_Inc_ConfigSetting.AdminMail
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.AdminMail = Value
        End Set
    End Property

    '变量 HtmlPath
    Public Property HtmlPath
        Get
            HtmlPath = ASPX_Inc_ConfigSetting.HtmlPath
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.HtmlPath = Value
        End Set
    End Property

    '变量 FNExtName
    Public Property FNExtName
        Get
            FNExtName = ASPX_Inc_ConfigSetting.FNExtName
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.FNExtName = Value
        End Set
    End Property

    '变量 FNType
    Public Property FNType
        Get
            FNType = ASPX_Inc_ConfigSetting.FNType
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.FNType = Value
        End Set
    End Property

    '变量 ProFNType
    Public Property ProFNType
        Get
            ProFNType = ASPX_Inc_ConfigSetting.ProFNType
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.ProFNType = Value
        End Set
    End Property

    '变量 PerPageInfo
    Public Property PerPageInfo
        Get
            ' PerPageInfo lives in the settings helper, but this page's list pages by the Max
            ' constant, so changing PerPageInfo does not alter its page size.
            PerPageInfo = ASPX_Inc_ConfigSetting.PerPageInfo
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.PerPageInfo = Value
        End Set
    End Property

    '变量 PerPagePic
    Public Property PerPagePic
        Get
            PerPagePic = ASPX_Inc_ConfigSetting.PerPagePic
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.PerPagePic = Value
        End Set
    End Property

    '变量 PerPagePro
    Public Property PerPagePro
        Get
            PerPagePro = ASPX_Inc_ConfigSetting.PerPagePro
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.PerPagePro = Value
        End Set
    End Property

    '变量 PerPageShop
    Public Property PerPageShop
        Get
            PerPageShop = ASPX_Inc_ConfigSetting.PerPageShop
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.PerPageShop = Value
        End Set
    End Property

    '变量 PerPageDown
    Public Property PerPageDown
        Get
            PerPageDown = ASPX_Inc_ConfigSetting.PerPageDown
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.PerPageDown = Value
        End Set
    End Property

    '变量 PerPageJob
    Public Property PerPageJob
        Get
            PerPageJob = ASPX_Inc_ConfigSetting.PerPageJob
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.PerPageJob = Value
        End Set
    End Property

    '变量 NewIsClose
    Public Property NewIsClose
        Get
            NewIsClose = ASPX_Inc_ConfigSetting.NewIsClose
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.NewIsClose = Value
        End Set
    End Property

    '变量 NewDays
    Public Property NewDays
        Get
            NewDays = ASPX_Inc_ConfigSetting.NewDays
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.NewDays = Value
        End Set
    End Property

    '变量 SysSkinID
    Public Property SysSkinID
        Get
            SysSkinID = ASPX_Inc_ConfigSetting.SysSkinID
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.SysSkinID = Value
        End Set
    End Property

    '变量 CateJobID
    Public Property CateJobID
        Get
            CateJobID = ASPX_Inc_ConfigSetting.CateJobID
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.CateJobID = Value
        End Set
    End Property

    '变量 IndexTitle
    Public Property IndexTitle
        Get
            IndexTitle = ASPX_Inc_ConfigSetting.IndexTitle
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.IndexTitle = Value
        End Set
    End Property

    '变量 IndexFileName
    Public Property IndexFileName
        Get
            IndexFileName = ASPX_Inc_ConfigSetting.IndexFileName
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.IndexFileName = Value
        End Set
    End Property

    '变量 IndexKeywords
    Public Property IndexKeywords
        Get
            IndexKeywords = ASPX_Inc_ConfigSetting.IndexKeywords
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.IndexKeywords = Value
        End Set
    End Property

    '变量 IndexDescription
    Public Property IndexDescription
        Get
            IndexDescription = ASPX_Inc_ConfigSetting.IndexDescription
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.IndexDescription = Value
        End Set
    End Property

    '变量 SplitText
    Public Property SplitText
        Get
            SplitText = ASPX_Inc_ConfigSetting.SplitText
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.SplitText = Value
        End Set
    End Property

    '变量 rsskin
    Public Property rsskin
        Get
            rsskin = ASPX_Inc_ConfigSetting.rsskin
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.rsskin = Value
        End Set
    End Property

    '变量 sqlskin
    Public Property sqlskin
        Get
            sqlskin = ASPX_Inc_ConfigSetting.sqlskin
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.sqlskin = Value
        End Set
    End Property

    '变量 show_indextemplate
    Public Property show_indextemplate
        Get
            show_indextemplate = ASPX_Inc_ConfigSetting.show_indextemplate
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.show_indextemplate = Value
        End Set
    End Property

    '变量 show_cssjs
    Public Property show_cssjs
        Get
            show_cssjs = ASPX_Inc_ConfigSetting.show_cssjs
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.show_cssjs = Value
        End Set
    End Property

    '变量 show_header
    Public Property show_header
        Get
            show_header = ASPX_Inc_ConfigSetting.show_header
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.show_header = Value
        End Set
    End Property

    '变量 show_bottom
    Public Property show_bottom
        Get
            show_bottom = ASPX_Inc_ConfigSetting.show_bottom
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.show_bottom = Value
        End Set
    End Property

    '变量 show_searchtemplate
    Public Property show_searchtemplate
        Get
            show_searchtemplate = ASPX_Inc_ConfigSetting.show_searchtemplate
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.show_searchtemplate = Value
        End Set
    End Property

    '变量 show_sitemaptemplate
    Public Property show_sitemaptemplate
        Get
            show_sitemaptemplate = ASPX_Inc_ConfigSetting.show_sitemaptemplate
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.show_sitemaptemplate = Value
        End Set
    End Property

    '变量 dataskin
    Public Property dataskin
        Get
            dataskin = ASPX_Inc_ConfigSetting.dataskin
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.dataskin = Value
        End Set
    End Property

    '变量 CE_Conn
    Public Shared ReadOnly Property CE_Conn
        Get
            ' Shared read-only values need no instance. Unlike the pass-through members, they work
            ' before the helpers are built and after they are unloaded.
            CE_Conn = "Conn.aspx"
        End Get
    End Property

    '变量 CE_RS
    Public Shared ReadOnly Property CE_RS
        Get
            CE_RS = "RS.aspx"
        End Get
    End Property

    '变量 CE_FSO
    Public Shared ReadOnly Property CE_FSO
        Get
            CE_FSO = "FSO.aspx"
        End Get
    End Property

    '变量 CE_HTTP
    Public Shared ReadOnly Property CE_HTTP
        Get
            CE_HTTP = "HTTP.aspx"
        End Get
    End Property

    '变量 Charsetutf8
    Public Shared ReadOnly Property Charsetutf8
        Get
            Charsetutf8 = "utf-8"
        End Get
    End Property

    '变量 BITS_TO_A_BYTE
    Public Shared ReadOnly Property BITS_TO_A_BYTE
        Get
            BITS_TO_A_BYTE = 8
        End Get
    End Property

    '变量 BYTES_TO_A_WORD
    Public Shared ReadOnly Property BYTES_TO_A_WORD
        Get
            BYTES_TO_A_WORD = 4
        End Get
    End Property

    '变量 BITS_TO_A_WORD
    Public Shared ReadOnly Property BITS_TO_A_WORD
        Get
            ' Written as a literal rather than derived. 8 bits times 4 bytes gives the same 32,
            ' but changing either of the two values above does not change this one.
            BITS_TO_A_WORD = 32
        End Get
    End Property

    '变量 BASE_64_CHARACTERS
    Public Shared ReadOnly Property BASE_64_CHARACTERS
        Get
            ' Returns the concatenation of three string literals on every read. It is separate
            ' from sBASE_64_CHARACTERS below, which reads the Base64 helper's field and can be
            ' changed at run time.
            BASE_64_CHARACTERS = "AZ," & "a," & "zaz09+/az,"
        End Get
    End Property

    '变量 InstalledObjects
    Public Property InstalledObjects
        Get
            ' InstalledObjects and o are fields of the Function helper, read and written through
            ' it.
            InstalledObjects = ASPX_Admin_Function.InstalledObjects
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.InstalledObjects = Value
        End Set
    End Property

    '变量 o
    Public Property o
        Get
            o = ASPX_Admin_Function.o
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.o = Value
        End Set
    End Property

    '变量 m_lOnBits
    Public Property m_lOnBits
        Get
            ' Two levels deep: these reach ASPX_Inc_MD5 through ASPX_Admin_Function, so both
            ' objects must exist. A Nothing at either level raises a null reference.
            m_lOnBits = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = Value
        End Set
    End Property

    '变量 m_l2Power
    Public Property m_l2Power
        Get
            m_l2Power = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = Value
        End Set
    End Property

    '变量 server_v1
    Public Property server_v1
        Get
            ' server_v1 through CSB_NoSqlHack_i live on the NoHack helper inside
            ' ASPX_Admin_Function. Setting one here changes that helper's field directly.
            server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = Value
        End Set
    End Property

    '变量 server_v2
    Public Property server_v2
        Get
            server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = Value
        End Set
    End Property

    '变量 CSB_NoSqlHack_AllStr
    Public Property CSB_NoSqlHack_AllStr
        Get
            CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = Value
        End Set
    End Property

    '变量 CSB_NoSqlHack_Str
    Public Property CSB_NoSqlHack_Str
        Get
            CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = Value
        End Set
    End Property

    '变量 CSB_NoSqlHack_ComeUrlGet
    Public Property CSB_NoSqlHack_ComeUrlGet
        Get
            CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = Value
        End Set
    End Property

    '变量 CSB_NoSqlHack_ComeUrlPost
    Public Property CSB_NoSqlHack_ComeUrlPost
        Get
            CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = Value
        End Set
    End Property

    '变量 CSB_NoSqlHack_Get
    Public Property CSB_NoSqlHack_Get
        Get
            CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = Value
        End Set
    End Property

    '变量 CSB_NoSqlHack_Post
    Public Property CSB_NoSqlHack_Post
        Get
            CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = Value
        End Set
    End Property

    '变量 CSB_NoSqlHack_i
    Public Property CSB_NoSqlHack_i
        Get
            CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = Value
        End Set
    End Property

    '变量 sBASE_64_CHARACTERS
    Public Property sBASE_64_CHARACTERS
        Get
            ' The setter writes the Base64 helper's field. The Shared BASE_64_CHARACTERS above is
            ' not affected.
            sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = Value
        End Set
    End Property

    '弹出信息(新)
    Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
        ' The message wrappers take ByRef parameters, so a caller's variable is handed through by
        ' reference, and any write the helper makes to it reaches the caller.
        ASPX_Admin_Function.ReturnMsgBox(message, gourl)
    End Sub

    '直接跳转地址
    Public Sub ReturnNoBox(ByRef gourl)
        ASPX_Admin_Function.ReturnNoBox(gourl)
    End Sub

    '弹出信息(新)
    Public Sub ReturnHtmlInfo(ByRef title, ByRef info, ByRef gourl)
        ASPX_Admin_Function.ReturnHtmlInfo(title, info, gourl)
    End Sub

    '弹出信息(新)
    Public Sub ReturnHtmlInfo2(ByRef title, ByRef info)
        ASPX_Admin_Function.ReturnHtmlInfo2(title, info)
    End Sub

    '信息提示
    Public Sub ReturnErrMessage(ByRef title, ByRef info)
        ASPX_Admin_Function.ReturnErrMessage(title, info)
    End Sub

    Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ' a through ac are all ByRef, so any update the MD5 helper makes to them passes back
        ' through this wrapper to the caller's variables.
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
    End Sub

    Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
    End Sub

    Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
    End Sub

    Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
    End Sub

    Function CheckSytavexDomain()
        ' Called without arguments; the value comes straight from the Function helper.
        CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain
    End Function

    Function SytavexDomainFree()
        SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree
    End Function

    Function CheckFile(ByRef FilePath)
        CheckFile = ASPX_Admin_Function.CheckFile(FilePath)
    End Function

    Function ReadText(ByRef Fileurl, ByRef Charset)
        ReadText = ASPX_Admin_Function.ReadText(Fileurl, Charset)
    End Function

    Function IsObjInstalled(ByRef strClassString)
        IsObjInstalled = ASPX_Admin_Function.IsObjInstalled(strClassString)
    End Function

    Function CreateDir(ByRef sPATH)
        CreateDir = ASPX_Admin_Function.CreateDir(sPATH)
    End Function

    Function CreateFolder(ByRef sPATH)
        CreateFolder = ASPX_Admin_Function.CreateFolder(sPATH)
    End Function

    Function DelFile(ByRef fPath)
        DelFile = ASPX_Admin_Function.DelFile(fPath)
    End Function

    Function rannumkey(ByRef digits)
        rannumkey = ASPX_Admin_Function.rannumkey(digits)
    End Function

    Function FormatDate(ByRef sTime, ByRef Types)
        FormatDate = ASPX_Admin_Function.FormatDate(sTime, Types)
    End Function

    Function gotTopic(ByRef Sytavex_Net_Str, ByRef strlen)
        gotTopic = ASPX_Admin_Function.gotTopic(Sytavex_Net_Str, strlen)
    End Function

    Function getFileInfo(ByRef FileName)
        getFileInfo = ASPX_Admin_Function.getFileInfo(FileName)
    End Function

    Function getPathList(ByRef pathName)
        getPathList = ASPX_Admin_Function.getPathList(pathName)
    End Function

    Function getFileIcons(ByRef Sytavex_Net_Str)
        getFileIcons = ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
    End Function

    Function GetTotalSize(ByRef GetLocal, ByRef Sytavex_Net_GetType)
        GetTotalSize = ASPX_Admin_Function.GetTotalSize(GetLocal, Sytavex_Net_GetType)
    End Function

    Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
        DateToStr = ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function

    Function randomStr(ByRef intLength)
        randomStr = ASPX_Admin_Function.randomStr(intLength)
    End Function

    Function CopyFiles(ByRef TempSource, ByRef TempEnd)
        CopyFiles = ASPX_Admin_Function.CopyFiles(TempSource, TempEnd)
    End Function

    Function DeleteFiles(ByRef FilePath)
        DeleteFiles = ASPX_Admin_Function.DeleteFiles(FilePath)
    End Function

    Function FileExist(ByRef FilePath)
        FileExist = ASPX_Admin_Function.FileExist(FilePath)
    End Function

    Function DisI(ByRef b)
        DisI = ASPX_Admin_Function.DisI(b)
    End Function

    ''' <summary>
    ''' RD and Path declare no passing mode, which in VB.NET means ByVal, unlike most wrappers here.
    ''' The helper therefore cannot replace the caller's sPath variable.
    ''' </summary>
    Function RD(sPath)
        RD = ASPX_Admin_Function.RD(sPath)
    End Function

    Function Path(sPath)
        Path = ASPX_Admin_Function.Path(sPath)
    End Function

    Function bc(ByRef t, ByRef s)
        bc = ASPX_Admin_Function.bc(t, s)
    End Function

    Function getcode()
        getcode = ASPX_Admin_Function.getcode
    End Function

    Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
        SendMyMail = ASPX_Admin_Function.SendMyMail(mailsend, tomail, title, content)
    End Function

    Function PermitLevelIF(ByRef levelstr)
        PermitLevelIF = ASPX_Admin_Function.PermitLevelIF(levelstr)
    End Function

    Function LoadHtmlStr(ByRef sPath)
        LoadHtmlStr = ASPX_Admin_Function.LoadHtmlStr(sPath)
    End Function

    Function ReadFile(ByRef filePath, ByRef CharSet)
        ReadFile = ASPX_Admin_Function.ReadFile(filePath, CharSet)
    End Function

    Function showcount(ByRef datatable, ByRef wherestr)
        showcount = ASPX_Admin_Function.showcount(datatable, wherestr)
    End Function

    Function GetContent(ByRef Sytavex_Net_Str, ByRef start, ByRef last, ByRef n)
        GetContent = ASPX_Admin_Function.GetContent(Sytavex_Net_Str, start, last, n)
    End Function

    Function addzero(ByRef ID)
        addzero = ASPX_Admin_Function.addzero(ID)
    End Function

    Function CheckShowTimes(ByRef TheChar, ByRef TheString)
        CheckShowTimes = ASPX_Admin_Function.CheckShowTimes(TheChar, TheString)
    End Function

    Function CopyFolders(ByRef fromfile, ByRef tofile)
        CopyFolders = ASPX_Admin_Function.CopyFolders(fromfile, tofile)
    End Function

    Function SetArchiveBit(ByRef filepath)
        SetArchiveBit = ASPX_Admin_Function.SetArchiveBit(filepath)
    End Function

    Function ReplaceBadChar(ByRef strChar)
        ReplaceBadChar = ASPX_Admin_Function.ReplaceBadChar(strChar)
    End Function

    ''' <summary>
    ''' LShift through AddUnsigned reach the MD5 helper two levels down, the same way as the md5_
    ''' subs above.
    ''' </summary>
    Function LShift(ByRef lValue, ByRef iShiftBits)
        LShift = ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
    End Function

    Function RShift(ByRef lValue, ByRef iShiftBits)
        RShift = ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
    End Function

    Function RotateLeft(ByRef lValue, ByRef iShiftBits)
        RotateLeft = ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
    End Function

    Function AddUnsigned(ByRef lX, ByRef lY)
        AddUnsigned = ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function

    Function md5_F(ByRef x, ByRef y, ByRef z)
        md5_F = ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x, y, z)
    End Function

    Function md5_G(ByRef x, ByRef y, ByRef z)
        md5_G = ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x, y, z)
    End Function

    Function md5_H(ByRef x, ByRef y, ByRef z)
        md5_H = ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x, y, z)
    End Function

    Function md5_I(ByRef x, ByRef y, ByRef z)
        md5_I = ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x, y, z)
    End Function

    Function ConvertToWordArray(ByRef sMessage)
        ConvertToWordArray = ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function

    Function WordToHex(ByRef lValue)
        WordToHex = ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function

    ''' <summary>
    ''' Returns the MD5 helper's result unchanged; both arguments pass through as given.
    ''' </summary>
    Function MD5(ByRef sMessage, ByRef stype)
        MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function

    ''' <summary>
    ''' The ASPX_Inc_Function wrappers from here to TitleSignIcon take ByVal arguments. Unlike the
    ''' ByRef wrappers above, nothing the helper does to a parameter reaches the caller's variable.
    ''' </summary>
    Function InStrCheck(ByVal cValue, ByVal iValue)
        InStrCheck = ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function

    Function CheckRadio(ByVal sValue, ByVal cValue)
        CheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function

    Function MCheckRadio(ByVal sValue, ByVal cValue)
        MCheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function

    Function CheckSelect(ByVal sValue, ByVal cValue)
        CheckSelect = ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function

    Function CheckNull(ByVal sValue, ByVal cValue)
        CheckNull = ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function

    Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue)
        CheckIsNo = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function

    Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue)
        CheckIsValue = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function

    Function TitleSignIcon(ByVal tValue)
        TitleSignIcon = ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function

    ''' <summary>
    ''' DiffDay returns to ByRef parameters, and every Function-helper wrapper from here through
    ''' cutStr passes caller variables by reference.
    ''' </summary>
    Function DiffDay(ByRef sTime)
        DiffDay = ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function

    Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
        IsNewIcon = ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function

    Function MyState(ByRef s)
        MyState = ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
    End Function

    Function FilterBadWord(ByRef c, ByRef b)
        FilterBadWord = ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c, b)
    End Function

    Function StopBadWord(ByRef c, ByRef b)
        StopBadWord = ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c, b)
    End Function

    Function StopReg(ByRef c, ByRef b)
        StopReg = ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c, b)
    End Function

    Function htmlencode2(ByRef Sytavex_Net_Str)
        htmlencode2 = ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function

    Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        cutStr = ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function

    ''' <summary>
    ''' Base64Encode through strUnicode2Ansi take ByVal, while strAnsi2Unicode below takes its
    ''' argument ByRef.
    ''' </summary>
    Function Base64Encode(ByVal asContents)
        Base64Encode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
    End Function

    Function Base64Decode(ByVal asContents)
        Base64Decode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
    End Function

    Function strUnicodeLen(ByVal asContents)
        strUnicodeLen = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
    End Function

    Function strUnicode2Ansi(ByVal asContents)
        strUnicode2Ansi = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
    End Function

    Function strAnsi2Unicode(ByRef asContents)
        strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function

    ''' <summary>
    ''' The parameters Total, Max, P and Num hide the page's fields and constant of the same names,
    ''' so inside this wrapper they mean the arguments. Sytavex_Net_Page_Init passes its Total, P
    ''' and Num fields, with rs.PageSize (12) as Max. Because they are ByRef, any write ShowPage
    ''' makes to P or Num lands in those fields before the clamp runs.
    ''' </summary>
    Function ShowPage(ByRef Total, ByRef Max, ByRef P, ByRef Num)
        ShowPage = ASPX_Admin_Page.ShowPage(Total, Max, P, Num)
    End Function

End Class
