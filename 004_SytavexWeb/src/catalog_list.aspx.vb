' Renders an admin page that lists catalogs as an indented HTML table, with forms that post delete
' and click-reset requests to CatalogUpdate.aspx. On load the page sets itself as host, builds
' four helper objects that each receive that host, runs each helper's Page_Init, and then writes
' the markup straight to Response. CatalogRows walks the catalog tree depth first, starting from
' MainID 0. The rest of the class forwards properties and methods to those helpers or their
' sub-objects, so callers reach connection, utility, hashing and settings members through the page
' alone. Those forwarders work only between Sytavex_Net_InitIncludeFiles and
' Sytavex_Net_UnloadIncludeFiles.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Partial Public Class _Admin_CatalogList
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Holds the page itself once Page_Load runs. Sytavex_Net_InitIncludeFiles copies this value
    ''' into every helper, so each helper is given a reference to this page.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    ''' <summary>
    ''' These fields are declared without As, so each is Object and every use of it is late bound.
    ''' </summary>
    Public sql
    Public rs
    Public iii
    Public m
    Public n
    ''' <summary>
    ''' CatalogRows uses i for the ID of the row it is writing. Because i is a page field and not a
    ''' local, every level of that recursion writes to the same variable.
    ''' </summary>
    Public i
    Public IsSqlDataBase
    Public HttpUrl
    Public SytavexCopyRight
    Public SytavexXMLConfig
    Public DataBaseName
    Public ExtName
    Public SqlLocalName
    Public SqlDatabaseName
    Public SqlUsername
    Public SqlPassword
    ''' <summary>
    ''' The AdminCheck fields live on the page itself, not on a helper. Unlike the forwarded
    ''' properties, they can be read before Init and keep their values after Unload.
    ''' </summary>
    Public AdminCheckID
    Public AdminCheckUserName
    Public AdminCheckPassWord
    Public AdminCheckIsAdmin
    Public AdminCheckLoginState
    ''' <summary>
    ''' The four helper fields stay Nothing until Sytavex_Net_InitIncludeFiles runs, and are Nothing
    ''' again after Sytavex_Net_UnloadIncludeFiles. Every forwarding member below dereferences one of
    ''' them and throws NullReferenceException outside that window.
    ''' </summary>
    Public ASPX_Conn As _Conn
    Public ASPX_Admin_Admin As _Admin_Admin
    Public ASPX_Admin_Function As _Admin_Function
    Public ASPX_Inc_ConfigSetting As _Inc_ConfigSetting
    ''' <summary>
    ''' Builds a fresh set of helpers on each call, replacing any left from an earlier call.
    ''' Sytavex_Net_Host_Class_Object must already be set, or every helper receives Nothing as its
    ''' host.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()
        ' Each helper gets the host before its own Sytavex_Net_InitIncludeFiles runs, so that init
        ' can already use it. Helpers are built in the order Conn, Admin_Admin, Admin_Function,
        ' ConfigSetting. Each earlier helper is already assigned on the page while a later one
        ' initialises.
        ASPX_Conn = New _Conn()
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Admin = New _Admin_Admin()
        ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Function = New _Admin_Function()
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
        ASPX_Inc_ConfigSetting = New _Inc_ConfigSetting()
        ASPX_Inc_ConfigSetting.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Inc_ConfigSetting.Sytavex_Net_InitIncludeFiles()
    End Sub
    ''' <summary>
    ''' Tears the helpers down in the order they were built, calling each one's unload before
    ''' dropping the reference. If Init never ran, the first call throws NullReferenceException. If
    ''' one helper's unload throws, the helpers after it keep their references.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing
        ASPX_Inc_ConfigSetting.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Inc_ConfigSetting = Nothing
    End Sub
    ''' <summary>
    ''' Handles the page's Load event, so the whole listing is produced during Load by writing to
    ''' Response rather than through server controls.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Must come before Sytavex_Net_InitIncludeFiles, which copies this value into each helper.
        ' In the other order every helper would be handed Nothing.
        Sytavex_Net_Host_Class_Object = Me
        Sytavex_Net_InitIncludeFiles()
        ' Despite its name this is an ordinary method, not the ASP.NET Init event. It runs only
        ' because Load calls it, after the helpers exist.
        Sytavex_Net_Page_Init()
    End Sub
    '栏目列表: 一级栏目及其下级栏目(按 ShowOrders 排序), 勾选后删除(RotType=3); 点击数清零(RotType=7); 均提交到 CatalogUpdate.aspx
    Public Sub Sytavex_Net_Page_Init()
        ' The helpers' Page_Init calls run before any output, in the order the helpers were built.
        ' CatalogRows later reads Conn through ASPX_Conn, so that helper must hold a usable
        ' connection by the time the table rows are written.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ASPX_Inc_ConfigSetting.Sytavex_Net_Page_Init()
        ' The head uses _Inc_Const.Charsetutf8 verbatim. That is _Inc_Const's member, not the
        ' Shared Charsetutf8 declared further down this page.
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Catalogs</title></head><body>")
        Response.Write("<p><a href=""CatalogAdd.aspx"">Add catalog</a> | <a href=""CatalogOrder.aspx"">Order</a> | <a href=""CatalogCOrder.aspx"">Board order</a> | <a href=""CatalogNOrder.aspx"">Hand order</a></p>")
        ' The first form wraps the whole table, so every ticked checkbox named checkboxid is
        ' posted together with RotType=3 when its button is pressed. A browser sends a submit
        ' button's name and value only for the button that was clicked.
        Response.Write("<form method=""post"" action=""CatalogUpdate.aspx""><table border=""1"">")
        ' The eight header cells match the eight cells written per row: checkbox, ID, title, page
        ' link, ShowOrders, Hide, click count, and the action links.
        Response.Write("<tr><th></th><th>ID</th><th>Title</th><th>Page</th><th>Order</th><th>Hidden</th><th>Clicks</th><th></th></tr>")
        ' Starts the tree at MainID 0 with an empty indent, so top-level catalogs are the rows
        ' whose MainID is 0. If there are none, the table holds only the header row.
        CatalogRows(0, "")
        Response.Write("</table><p><button type=""submit"" name=""RotType"" value=""3"">Delete checked (with their children)</button></p></form>")
        ' This second form holds no checkboxes, so its post carries RotType=7 alone and names no
        ' catalog.
        Response.Write("<form method=""post"" action=""CatalogUpdate.aspx""><p><button type=""submit"" name=""RotType"" value=""7"">Reset clicks</button></p></form></body></html>")
    End Sub
    '写出 MainID 下的栏目行, 每个栏目后接它的下级栏目
    Private Sub CatalogRows(ByVal MainID, ByVal indent)
        ' crs is a local, so each recursion level gets its own recordset. The caller's cursor
        ' stays on its current row while the children are listed.
        Dim crs = CreateObject(_Inc_Const.CE_RS)
        ' MainID goes into the query text as given. The top call passes 0, and each nested call
        ' passes a value read from the ID column. Sorting by ShowOrders and then ID gives a fixed
        ' order when two siblings share a ShowOrders value. The two trailing 1s are the cursor
        ' type and lock type; in ADO's numbering they mean a keyset cursor and a read-only lock.
        crs.Open("select ID,title,filename,filetype,ShowOrders,Hide,click from sytavex_catalog where MainID=" & MainID & " order by ShowOrders,ID", Conn, 1, 1)
        ' For a catalog with no children EOF is true at once, so the loop writes nothing and the
        ' recursion ends there.
        Do While Not crs.EOF
            ' The nested call further down overwrites i with child IDs. This row is unaffected,
            ' because every use of i for this row happens before that call.
            i = crs("ID")
            ' indent is prepended without encoding, so its &nbsp; entities render as spaces, while
            ' the title itself goes through Server.HtmlEncode. Appending an empty string turns the
            ' field into a string first.
            Response.Write("<tr><td><input type=""checkbox"" name=""checkboxid"" value=""" & i & """ /></td><td>" & i & "</td><td>" & indent & Server.HtmlEncode(crs("title") & "") & "</td>")
            ' The page column links to RedirectPage.aspx by ID and shows filename and filetype
            ' joined by a dot, encoded as one string. If both fields are empty, the cell still
            ' shows a lone dot.
            Response.Write("<td><a href=""RedirectPage.aspx?SID=" & i & """>" & Server.HtmlEncode(crs("filename") & "." & crs("filetype")) & "</a></td><td>" & crs("ShowOrders") & "</td><td>" & crs("Hide") & "</td><td>" & crs("click") & "</td>")
            ' Edit opens this catalog by its ID. Add child passes the same ID as MainID, so the
            ' new catalog is placed under this one.
            Response.Write("<td><a href=""CatalogEdit.aspx?ID=" & i & """>Edit</a> <a href=""CatalogAdd.aspx?MainID=" & i & """>Add child</a></td></tr>")
            ' Recursing before MoveNext gives depth-first order: each catalog is followed at once
            ' by its whole subtree. Each level appends "&nbsp;&nbsp;- " to the indent, so a
            ' grandchild of a top-level catalog, at depth 2, shows that marker twice before its
            ' title. The data must hold no cycles; a catalog whose MainID chain led back to itself
            ' would recurse until the stack overflowed.
            CatalogRows(i, indent & "&nbsp;&nbsp;- ")
            crs.MoveNext()
        Loop
        ' Closes only this level's recordset; each nested call has already closed its own before
        ' returning.
        crs.Close()
    End Sub
    ''' <summary>
    ''' Conn, ConnStr and DB store nothing on the page; every read or write goes to the current
    ''' ASPX_Conn instance. A value written before a later Sytavex_Net_InitIncludeFiles call stays
    ''' on the old instance, not the new one.
    ''' </summary>
    Public Property Conn()
        Get
            Conn = ASPX_Conn.Conn
        End Get
        Set(ByVal Value)
            ASPX_Conn.Conn = Value
        End Set
    End Property
    Public Property ConnStr()
        Get
            ConnStr = ASPX_Conn.ConnStr
        End Get
        Set(ByVal Value)
            ASPX_Conn.ConnStr = Value
        End Set
    End Property
    Public Property DB()
        Get
            DB = ASPX_Conn.DB
        End Get
        Set(ByVal Value)
            ASPX_Conn.DB = Value
        End Set
    End Property
    ''' <summary>
    ''' CloseConn and CloseRs take no arguments and pass back whatever the ASPX_Conn members return,
    ''' as an untyped Object.
    ''' </summary>
    Public Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn
    End Function
    Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs
    End Function
    ''' <summary>
    ''' These Shared values touch no helper. Unlike the members around them, they can be read before
    ''' Sytavex_Net_InitIncludeFiles and need no page instance.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn()
        Get
            ' Each Shared property returns the same literal on every read. This page's own code
            ' reads the _Inc_Const members with matching names, not these.
            CE_Conn = "content-type=text/html;charset=utf-8"
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS()
        Get
            CE_RS = "application=x-javascript;charset=utf-8"
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO()
        Get
            CE_FSO = "text=css;charset=utf-8"
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP()
        Get
            CE_HTTP = "application=octet-stream"
        End Get
    End Property
    Public Shared ReadOnly Property Charsetutf8()
        Get
            Charsetutf8 = "utf-8"
        End Get
    End Property
    ''' <summary>
    ''' BITS_TO_A_BYTE times BYTES_TO_A_WORD is 8 × 4 = 32, which matches BITS_TO_A_WORD. The three
    ''' are separate literals, so changing one does not update the others.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_BYTE()
        Get
            BITS_TO_A_BYTE = 8
        End Get
    End Property
    Public Shared ReadOnly Property BYTES_TO_A_WORD()
        Get
            BYTES_TO_A_WORD = 4
        End Get
    End Property
    Public Shared ReadOnly Property BITS_TO_A_WORD()
        Get
            BITS_TO_A_WORD = 32
        End Get
    End Property
    Public Shared ReadOnly Property BASE_64_CHARACTERS()
        Get
            ' This is the standard Base64 alphabet of 26 uppercase letters, 26 lowercase letters,
            ' 10 digits, then + and /. Index 0 is A and index 63 is /.
            BASE_64_CHARACTERS = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/"
        End Get
    End Property
    ''' <summary>
    ''' The setter converts with CType to Object(), so assigning anything other than an object array
    ''' or Nothing throws InvalidCastException.
    ''' </summary>
    Public Property InstalledObjects()
        Get
            InstalledObjects = ASPX_Admin_Function.InstalledObjects
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.InstalledObjects = CType(Value, Object())
        End Set
    End Property
    Public Property o()
        Get
            o = ASPX_Admin_Function.o
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.o = Value
        End Set
    End Property
    ''' <summary>
    ''' m_lOnBits and m_l2Power reach two levels down, through ASPX_Admin_Function to its
    ''' ASPX_Inc_MD5 member, so both objects must be non-Nothing. Their setters apply the same
    ''' Object() cast as InstalledObjects.
    ''' </summary>
    Public Property m_lOnBits()
        Get
            m_lOnBits = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = CType(Value, Object())
        End Set
    End Property
    Public Property m_l2Power()
        Get
            m_l2Power = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = CType(Value, Object())
        End Set
    End Property
    ''' <summary>
    ''' The server_v and CSB_NoSqlHack properties forward to ASPX_Admin_Function.ASPX_Inc_NoHack in
    ''' the same two-level way. The page keeps no copy, so a read returns that sub-object's current
    ''' value.
    ''' </summary>
    Public Property server_v1()
        Get
            server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = Value
        End Set
    End Property
    Public Property server_v2()
        Get
            server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_AllStr()
        Get
            CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Str()
        Get
            CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlGet()
        Get
            CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlPost()
        Get
            CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Get()
        Get
            CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Post()
        Get
            CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_i()
        Get
            CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = Value
        End Set
    End Property
    ''' <summary>
    ''' This lowercase-s sBASE_64_CHARACTERS is a different member from the Shared
    ''' BASE_64_CHARACTERS above. It is read and written on ASPX_Inc_Base64, so it can change at run
    ''' time, while the Shared one is a fixed literal.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS()
        Get
            sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = Value
        End Set
    End Property
    ''' <summary>
    ''' The Return* subs pass their arguments ByRef straight to ASPX_Admin_Function. If the helper
    ''' also takes a parameter ByRef and changes it, the change reaches the caller's variable.
    ''' </summary>
    Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
        ASPX_Admin_Function.ReturnMsgBox(message, gourl)
    End Sub
    Public Sub ReturnNoBox(ByRef gourl)
        ASPX_Admin_Function.ReturnNoBox(gourl)
    End Sub
    Public Sub ReturnHtmlInfo(ByRef title, ByRef info, ByRef gourl)
        ASPX_Admin_Function.ReturnHtmlInfo(title, info, gourl)
    End Sub
    Public Sub ReturnHtmlInfo2(ByRef title, ByRef info)
        ASPX_Admin_Function.ReturnHtmlInfo2(title, info)
    End Sub
    Public Sub ReturnErrMessage(ByRef title, ByRef info)
        ASPX_Admin_Function.ReturnErrMessage(title, info)
    End Sub
    ''' <summary>
    ''' The md5_FF through md5_II subs forward all seven arguments ByRef to ASPX_Inc_MD5. Any ByRef
    ''' update made by that method flows back to the variables the caller passed.
    ''' </summary>
    Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
    End Sub
    ''' <summary>
    ''' Functions declared without As return Object, so these results are late bound and their type
    ''' is whatever the helper returns.
    ''' </summary>
    Public Function CheckSytavexDomain()
        CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain
    End Function
    Public Function SytavexDomainFree()
        SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree
    End Function
    Public Function CheckFile(ByRef FilePath)
        CheckFile = ASPX_Admin_Function.CheckFile(FilePath)
    End Function
    Public Function ReadText(ByRef Fileurl, ByRef Charset)
        ReadText = ASPX_Admin_Function.ReadText(Fileurl, Charset)
    End Function
    Public Function IsObjInstalled(ByRef strClassString)
        IsObjInstalled = ASPX_Admin_Function.IsObjInstalled(strClassString)
    End Function
    Public Function CreateDir(ByRef sPATH)
        CreateDir = ASPX_Admin_Function.CreateDir(sPATH)
    End Function
    Public Function CreateFolder(ByRef sPATH)
        CreateFolder = ASPX_Admin_Function.CreateFolder(sPATH)
    End Function
    Public Function DelFile(ByRef fPath)
        DelFile = ASPX_Admin_Function.DelFile(fPath)
    End Function
    Public Function rannumkey(ByRef digits)
        rannumkey = ASPX_Admin_Function.rannumkey(digits)
    End Function
    Public Function FormatDate(ByRef sTime, ByRef Types)
        FormatDate = ASPX_Admin_Function.FormatDate(sTime, Types)
    End Function
    Public Function gotTopic(ByRef Sytavex_Net_Str, ByRef strlen)
        gotTopic = ASPX_Admin_Function.gotTopic(Sytavex_Net_Str, strlen)
    End Function
    Public Function getFileInfo(ByRef FileName)
        getFileInfo = ASPX_Admin_Function.getFileInfo(FileName)
    End Function
    Public Function getPathList(ByRef pathName)
        getPathList = ASPX_Admin_Function.getPathList(pathName)
    End Function
    Public Function getFileIcons(ByRef Sytavex_Net_Str)
        getFileIcons = ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
    End Function
    Public Function GetTotalSize(ByRef GetLocal, ByRef Sytavex_Net_GetType)
        GetTotalSize = ASPX_Admin_Function.GetTotalSize(GetLocal, Sytavex_Net_GetType)
    End Function
    Public Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
        DateToStr = ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function
    Public Function randomStr(ByRef intLength)
        randomStr = ASPX_Admin_Function.randomStr(intLength)
    End Function
    Public Function CopyFiles(ByRef TempSource, ByRef TempEnd)
        CopyFiles = ASPX_Admin_Function.CopyFiles(TempSource, TempEnd)
    End Function
    Public Function DeleteFiles(ByRef FilePath)
        DeleteFiles = ASPX_Admin_Function.DeleteFiles(FilePath)
    End Function
    Public Function FileExist(ByRef FilePath)
        FileExist = ASPX_Admin_Function.FileExist(FilePath)
    End Function
    Public Function DisI(ByRef b)
        DisI = ASPX_Admin_Function.DisI(b)
    End Function
    ''' <summary>
    ''' RD and Path take their argument ByVal, unlike the ByRef forwarders around them. A helper
    ''' that rewrites its parameter changes only the page's copy, never the caller's variable.
    ''' </summary>
    Public Function RD(ByVal sPath)
        RD = ASPX_Admin_Function.RD(sPath)
    End Function
    Public Function Path(ByVal sPath)
        Path = ASPX_Admin_Function.Path(sPath)
    End Function
    Public Function bc(ByRef t, ByRef s)
        bc = ASPX_Admin_Function.bc(t, s)
    End Function
    Public Function getcode()
        getcode = ASPX_Admin_Function.getcode
    End Function
    Public Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
        SendMyMail = ASPX_Admin_Function.SendMyMail(mailsend, tomail, title, content)
    End Function
    Public Function PermitLevelIF(ByRef levelstr)
        PermitLevelIF = ASPX_Admin_Function.PermitLevelIF(levelstr)
    End Function
    Public Function LoadHtmlStr(ByRef sPath)
        LoadHtmlStr = ASPX_Admin_Function.LoadHtmlStr(sPath)
    End Function
    Public Function ReadFile(ByRef filePath, ByRef CharSet)
        ReadFile = ASPX_Admin_Function.ReadFile(filePath, CharSet)
    End Function
    Public Function showcount(ByRef datatable, ByRef wherestr)
        showcount = ASPX_Admin_Function.showcount(datatable, wherestr)
    End Function
    Public Function GetContent(ByRef Sytavex_Net_Str, ByRef start, ByRef last, ByRef n)
        GetContent = ASPX_Admin_Function.GetContent(Sytavex_Net_Str, start, last, n)
    End Function
    Public Function addzero(ByRef ID)
        addzero = ASPX_Admin_Function.addzero(ID)
    End Function
    Public Function CheckShowTimes(ByRef TheChar, ByRef TheString)
        CheckShowTimes = ASPX_Admin_Function.CheckShowTimes(TheChar, TheString)
    End Function
    Public Function CopyFolders(ByRef fromfile, ByRef tofile)
        CopyFolders = ASPX_Admin_Function.CopyFolders(fromfile, tofile)
    End Function
    Public Function SetArchiveBit(ByRef filepath)
        SetArchiveBit = ASPX_Admin_Function.SetArchiveBit(filepath)
    End Function
    Public Function ReplaceBadChar(ByRef strChar)
        ReplaceBadChar = ASPX_Admin_Function.ReplaceBadChar(strChar)
    End Function
    ''' <summary>
    ''' LShift through MD5 call ASPX_Admin_Function.ASPX_Inc_MD5 directly. The md5_* subs and the
    ''' m_lOnBits and m_l2Power properties use that same object, so all of them act on one instance.
    ''' </summary>
    Public Function LShift(ByRef lValue, ByRef iShiftBits)
        LShift = ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
    End Function
    Public Function RShift(ByRef lValue, ByRef iShiftBits)
        RShift = ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
    End Function
    Public Function RotateLeft(ByRef lValue, ByRef iShiftBits)
        RotateLeft = ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
    End Function
    Public Function AddUnsigned(ByRef lX, ByRef lY)
        AddUnsigned = ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function
    Public Function md5_F(ByRef x, ByRef y, ByRef z)
        md5_F = ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x, y, z)
    End Function
    Public Function md5_G(ByRef x, ByRef y, ByRef z)
        md5_G = ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x, y, z)
    End Function
    Public Function md5_H(ByRef x, ByRef y, ByRef z)
        md5_H = ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x, y, z)
    End Function
    Public Function md5_I(ByRef x, ByRef y, ByRef z)
        md5_I = ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x, y, z)
    End Function
    Public Function ConvertToWordArray(ByRef sMessage)
        ConvertToWordArray = ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    Public Function WordToHex(ByRef lValue)
        WordToHex = ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function
    ''' <summary>
    ''' Both arguments pass through unchanged; what stype selects is decided inside ASPX_Inc_MD5.
    ''' </summary>
    Public Function MD5(ByRef sMessage, ByRef stype)
        MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function
    ''' <summary>
    ''' InStrCheck through cutStr forward to ASPX_Admin_Function.ASPX_Inc_Function, a sub-object
    ''' separate from ASPX_Inc_MD5 and ASPX_Inc_NoHack. InStrCheck through TitleSignIcon take ByVal
    ''' arguments; DiffDay through cutStr take ByRef.
    ''' </summary>
    Public Function InStrCheck(ByVal cValue, ByVal iValue)
        InStrCheck = ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function
    Public Function CheckRadio(ByVal sValue, ByVal cValue)
        CheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function
    Public Function MCheckRadio(ByVal sValue, ByVal cValue)
        MCheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function
    Public Function CheckSelect(ByVal sValue, ByVal cValue)
        CheckSelect = ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function
    Public Function CheckNull(ByVal sValue, ByVal cValue)
        CheckNull = ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function
    Public Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue)
        CheckIsNo = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function
    Public Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue)
        CheckIsValue = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function
    Public Function TitleSignIcon(ByVal tValue)
        TitleSignIcon = ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function
    Public Function DiffDay(ByRef sTime)
        DiffDay = ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function
    Public Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
        IsNewIcon = ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function
    Public Function MyState(ByRef s)
        MyState = ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
    End Function
    Public Function FilterBadWord(ByRef c, ByRef b)
        FilterBadWord = ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c, b)
    End Function
    Public Function StopBadWord(ByRef c, ByRef b)
        StopBadWord = ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c, b)
    End Function
    Public Function StopReg(ByRef c, ByRef b)
        StopReg = ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c, b)
    End Function
    Public Function htmlencode2(ByRef Sytavex_Net_Str)
        htmlencode2 = ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function
    Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        cutStr = ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function
    ''' <summary>
    ''' Base64Encode, Base64Decode, strUnicodeLen and strUnicode2Ansi take ByVal, while
    ''' strAnsi2Unicode takes ByRef. All five go to ASPX_Inc_Base64, the sub-object that also holds
    ''' sBASE_64_CHARACTERS.
    ''' </summary>
    Public Function Base64Encode(ByVal asContents)
        Base64Encode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
    End Function
    Public Function Base64Decode(ByVal asContents)
        Base64Decode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
    End Function
    Public Function strUnicodeLen(ByVal asContents)
        strUnicodeLen = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
    End Function
    Public Function strUnicode2Ansi(ByVal asContents)
        strUnicode2Ansi = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
    End Function
    Public Function strAnsi2Unicode(ByRef asContents)
        strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function
    ''' <summary>
    ''' Every settings property from here on forwards to ASPX_Inc_ConfigSetting, which is a new
    ''' instance on each Sytavex_Net_InitIncludeFiles call. Values written through these setters land
    ''' on that instance, not on the page.
    ''' </summary>
    Public Property sqlsetting()
        Get
            sqlsetting = ASPX_Inc_ConfigSetting.sqlsetting
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.sqlsetting = Value
        End Set
    End Property
    Public Property rssetting()
        Get
            rssetting = ASPX_Inc_ConfigSetting.rssetting
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.rssetting = Value
        End Set
    End Property
    ''' <summary>
    ''' Like every settings forwarder, cachesysdata is untyped, so whatever ASPX_Inc_ConfigSetting
    ''' holds comes back as Object with no conversion.
    ''' </summary>
    Public Property cachesysdata()
        Get
            cachesysdata = ASPX_Inc_ConfigSetting.cachesysdata
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.cachesysdata = Value
        End Set
    End Property
    Public Property TemplateHtml()
        Get
            TemplateHtml = ASPX_Inc_ConfigSetting.TemplateHtml
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.TemplateHtml = Value
        End Set
    End Property
    Public Property FName()
        Get
            FName = ASPX_Inc_ConfigSetting.FName
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.FName = Value
        End Set
    End Property
    ''' <summary>
    ''' MainMenuID is a stored setting on ASPX_Inc_ConfigSetting. It is separate from the MainID
    ''' column and parameter that CatalogRows uses to build the tree.
    ''' </summary>
    Public Property MainMenuID()
        Get
            MainMenuID = ASPX_Inc_ConfigSetting.MainMenuID
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.MainMenuID = Value
        End Set
    End Property
    Public Property SiteName()
        Get
            SiteName = ASPX_Inc_ConfigSetting.SiteName
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.SiteName = Value
        End Set
    End Property
    ''' <summary>
    ''' The page's own code never reads SiteIsClose or CloseIntro; it writes the listing the same
    ''' way whatever they hold.
    ''' </summary>
    Public Property SiteIsClose()
        Get
            SiteIsClose = ASPX_Inc_ConfigSetting.SiteIsClose
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.SiteIsClose = Value
        End Set
    End Property
    Public Property CloseIntro()
        Get
            CloseIntro = ASPX_Inc_ConfigSetting.CloseIntro
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.CloseIntro = Value
        End Set
    End Property
    Public Property CompanyName()
        Get
            CompanyName = ASPX_Inc_ConfigSetting.CompanyName
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.CompanyName = Value
        End Set
    End Property
    Public Property CreatTime()
        Get
            CreatTime = ASPX_Inc_ConfigSetting.CreatTime
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.CreatTime = Value
        End Set
    End Property
    Public Property SiteICP()
        Get
            SiteICP = ASPX_Inc_ConfigSetting.SiteICP
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.SiteICP = Value
        End Set
    End Property
    Public Property AdminMail()
        Get
            AdminMail = ASPX_Inc_ConfigSetting.AdminMail
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.AdminMail = Value
        End Set
    End Property
    Public Property HtmlPath()
        Get
            HtmlPath = ASPX_Inc_ConfigSetting.HtmlPath
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.HtmlPath = Value
        End Set
    End Property
    Public Property FNExtName()
        Get
            FNExtName = ASPX_Inc_ConfigSetting.FNExtName
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.FNExtName = Value
        End Set
    End Property
    Public Property FNType()
        Get
            FNType = ASPX_Inc_ConfigSetting.FNType
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.FNType = Value
        End Set
    End Property
    Public Property ProFNType()
        Get
            ProFNType = ASPX_Inc_ConfigSetting.ProFNType
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.ProFNType = Value
        End Set
    End Property
    ''' <summary>
    ''' Each PerPage* property forwards one value. This listing has no paging and writes every
    ''' catalog row in a single response.
    ''' </summary>
    Public Property PerPageInfo()
        Get
            PerPageInfo = ASPX_Inc_ConfigSetting.PerPageInfo
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.PerPageInfo = Value
        End Set
    End Property
    Public Property PerPagePic()
        Get
            PerPagePic = ASPX_Inc_ConfigSetting.PerPagePic
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.PerPagePic = Value
        End Set
    End Property
    Public Property PerPagePro()
        Get
            PerPagePro = ASPX_Inc_ConfigSetting.PerPagePro
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.PerPagePro = Value
        End Set
    End Property
    Public Property PerPageShop()
        Get
            PerPageShop = ASPX_Inc_ConfigSetting.PerPageShop
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.PerPageShop = Value
        End Set
    End Property
    Public Property PerPageDown()
        Get
            PerPageDown = ASPX_Inc_ConfigSetting.PerPageDown
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.PerPageDown = Value
        End Set
    End Property
    Public Property PerPageJob()
        Get
            PerPageJob = ASPX_Inc_ConfigSetting.PerPageJob
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.PerPageJob = Value
        End Set
    End Property
    Public Property NewIsClose()
        Get
            NewIsClose = ASPX_Inc_ConfigSetting.NewIsClose
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.NewIsClose = Value
        End Set
    End Property
    ''' <summary>
    ''' NewIsClose and NewDays are plain stored values. The IsNewIcon forwarder passes on its own
    ''' sShow and sDay arguments and reads neither of these for the caller.
    ''' </summary>
    Public Property NewDays()
        Get
            NewDays = ASPX_Inc_ConfigSetting.NewDays
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.NewDays = Value
        End Set
    End Property
    Public Property SysSkinID()
        Get
            SysSkinID = ASPX_Inc_ConfigSetting.SysSkinID
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.SysSkinID = Value
        End Set
    End Property
    Public Property CateJobID()
        Get
            CateJobID = ASPX_Inc_ConfigSetting.CateJobID
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.CateJobID = Value
        End Set
    End Property
    Public Property IndexTitle()
        Get
            IndexTitle = ASPX_Inc_ConfigSetting.IndexTitle
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.IndexTitle = Value
        End Set
    End Property
    Public Property IndexFileName()
        Get
            IndexFileName = ASPX_Inc_ConfigSetting.IndexFileName
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.IndexFileName = Value
        End Set
    End Property
    Public Property IndexKeywords()
        Get
            IndexKeywords = ASPX_Inc_ConfigSetting.IndexKeywords
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.IndexKeywords = Value
        End Set
    End Property
    Public Property IndexDescription()
        Get
            IndexDescription = ASPX_Inc_ConfigSetting.IndexDescription
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.IndexDescription = Value
        End Set
    End Property
    Public Property SplitText()
        Get
            SplitText = ASPX_Inc_ConfigSetting.SplitText
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.SplitText = Value
        End Set
    End Property
    ''' <summary>
    ''' rsskin, sqlskin and the show_* properties forward like the rest. The page's own code reads
    ''' none of them, since it builds its markup inline.
    ''' </summary>
    Public Property rsskin()
        Get
            rsskin = ASPX_Inc_ConfigSetting.rsskin
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.rsskin = Value
        End Set
    End Property
    Public Property sqlskin()
        Get
            sqlskin = ASPX_Inc_ConfigSetting.sqlskin
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.sqlskin = Value
        End Set
    End Property
    Public Property show_indextemplate()
        Get
            show_indextemplate = ASPX_Inc_ConfigSetting.show_indextemplate
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.show_indextemplate = Value
        End Set
    End Property
    Public Property show_cssjs()
        Get
            show_cssjs = ASPX_Inc_ConfigSetting.show_cssjs
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.show_cssjs = Value
        End Set
    End Property
    Public Property show_header()
        Get
            show_header = ASPX_Inc_ConfigSetting.show_header
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.show_header = Value
        End Set
    End Property
    Public Property show_bottom()
        Get
            show_bottom = ASPX_Inc_ConfigSetting.show_bottom
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.show_bottom = Value
        End Set
    End Property
    Public Property show_searchtemplate()
        Get
            show_searchtemplate = ASPX_Inc_ConfigSetting.show_searchtemplate
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.show_searchtemplate = Value
        End Set
    End Property
    Public Property show_sitemaptemplate()
        Get
            show_sitemaptemplate = ASPX_Inc_ConfigSetting.show_sitemaptemplate
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.show_sitemaptemplate = Value
        End Set
    End Property
    ''' <summary>
    ''' dataskin is the last forwarder. Like the others, its getter returns whatever the current
    ''' ASPX_Inc_ConfigSetting holds, and its setter writes only to that instance.
    ''' </summary>
    Public Property dataskin()
        Get
            dataskin = ASPX_Inc_ConfigSetting.dataskin
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.dataskin = Value
        End Set
    End Property
End Class
