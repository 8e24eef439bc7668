Partial Public Class _Admin_ProShowAdd
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Holds this page once Page_Load runs. Each module is handed this reference during
    ''' Sytavex_Net_InitIncludeFiles, so it must be set before that call or the modules receive
    ''' Nothing.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    ''' <summary>
    ''' These fields, and the properties and functions below, have no As clause, so they are Object
    ''' and late bound. This file only compiles with Option Strict Off.
    ''' </summary>
    Public sql, rs, rs_c, rs_c2, sql2, i, j, showclass, csqlcon, cid, cids
    Public Title, CodeID, FileUrl1, FileUrl2, FileUrl3, Keywords, Description, Price, MPrice, ProPara, Intro, content
    Public rsec, sqlec, rsc, sqlc
    Public IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig, DataBaseName, ExtName, SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword
    Public AdminCheckID, AdminCheckUserName, AdminCheckPassWord, AdminCheckIsAdmin, AdminCheckLoginState
    ''' <summary>
    ''' The four module fields stay Nothing until Sytavex_Net_InitIncludeFiles runs. Every instance
    ''' property and method below dereferences one of them, so calling any of them earlier throws
    ''' NullReferenceException.
    ''' </summary>
    Public ASPX_Conn As Sytavex.Web._Conn
    Public ASPX_Admin_Admin As Sytavex.Web._Admin_Admin
    Public ASPX_Admin_Function As Sytavex.Web._Admin_Function
    Public ASPX_Inc_ConfigSetting As Sytavex.Web._Inc_ConfigSetting
    ''' <summary>
    ''' Creates the four modules in a fixed order: Conn, Admin_Admin, Admin_Function, ConfigSetting.
    ''' Each module receives the host reference before its own init is called.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()
        ' Each init pass builds fresh module objects. A second call therefore overwrites all four
        ' fields without unloading the modules the first call made.
        ASPX_Conn = New Sytavex.Web._Conn()
        ' The host is assigned before the module's init call. Swapping these two lines would run
        ' that init before the module has been handed the page.
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ' If this init throws, the exception leaves Page_Load here. The three fields after it keep
        ' their previous values, which are Nothing on a fresh page instance, and
        ' Sytavex_Net_Page_Init never runs.
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ' Admin_Admin is built second, after Conn has finished its own init. A module that needs
        ' Conn during its init depends on this order, so moving these blocks changes what already
        ' exists when each init runs.
        ASPX_Admin_Admin = New Sytavex.Web._Admin_Admin()
        ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
        ' Most forwarding members below go through this one field. Many of them reach one level
        ' further, into its ASPX_Inc_MD5, ASPX_Inc_NoHack, ASPX_Inc_Base64 and ASPX_Inc_Function
        ' members.
        ASPX_Admin_Function = New Sytavex.Web._Admin_Function()
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
        ' ConfigSetting is created last. Every config property at the end of the class reads and
        ' writes through this field and through no other.
        ASPX_Inc_ConfigSetting = New Sytavex.Web._Inc_ConfigSetting()
        ASPX_Inc_ConfigSetting.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ' Because the field is typed as Sytavex.Web._Inc_ConfigSetting, a property below that
        ' names a member this class lacks fails at compile time, even with Option Strict Off.
        ASPX_Inc_ConfigSetting.Sytavex_Net_InitIncludeFiles()
    End Sub
    ''' <summary>
    ''' Unloads each module and then clears its field. Afterwards every forwarding member throws
    ''' until init runs again. Calling this twice in a row throws on the first line, because
    ''' ASPX_Conn is already Nothing.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ' Unload runs before the field is cleared, because once the field is Nothing the module
        ' can no longer be reached.
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ' If one module's unload throws, the modules after it are neither unloaded nor cleared,
        ' while the ones before it are already Nothing.
        ASPX_Conn = Nothing
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing
        ASPX_Inc_ConfigSetting.Sytavex_Net_UnloadIncludeFiles()
        ' After this line all four fields are Nothing again, the same state a fresh page has
        ' before Page_Load runs.
        ASPX_Inc_ConfigSetting = Nothing
    End Sub
    '添加产品表单(cid 预选栏目), 提交到 ProShowUpdate.aspx?Action=Add
    Public Sub Sytavex_Net_Page_Init()
        ' Only three modules get a Sytavex_Net_Page_Init call here. ASPX_Inc_ConfigSetting has had
        ' the init step from Sytavex_Net_InitIncludeFiles, but this method gives it no page-init
        ' step.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' Val reads the leading number and ignores the rest. "?cid=12" gives 12, "?cid=12x" gives
        ' 12, and "?cid=abc" or a missing cid gives 0. The result is a Double held in the Object
        ' field cid.
        cid = Val(Request.QueryString("cid"))
        ' The charset markup comes from the class _Inc_Const. It does not come from this page's
        ' shared Charsetutf8, which reads _Conn.Charsetutf8 instead.
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Add product</title></head><body>")
        ' The form stores nothing itself. The browser posts each named control below to
        ' ProShowUpdate.aspx with Action=Add in the query string, so each control's name attribute
        ' is the key that request receives.
        Response.Write("<form method=""post"" action=""ProShowUpdate.aspx?Action=Add""><table>")
        ' The catalog select is named ParentID, so the chosen catalog is posted under that name
        ' and not as cid.
        Response.Write("<tr><td>Catalog</td><td><select name=""ParentID"">")
        Response.Write(ASPX_Admin_Function.CatalogOptions(cid))
        Response.Write("</select></td></tr>")
        ' The lambda joins the name and label into one table row, and the value is always empty.
        ' For example, row("Price", "Price") yields a row whose label cell reads Price and whose
        ' input has name="Price" and value="".
        Dim row = Function(name, label) "<tr><td>" & label & "</td><td><input type=""text"" name=""" & name & """ value="""" /></td></tr>"
        ' Ten text inputs, five on this write and five on the next, appear in call order. Changing
        ' a first argument changes the posted field name, while changing a second argument only
        ' changes the visible label.
        Response.Write(row("Title", "Name") & row("TitStyle", "Name style") & row("CodeID", "Code") & row("Price", "Price") & row("MPrice", "Member price"))
        Response.Write(row("FileUrl1", "Small image") & row("FileUrl2", "Large image") & row("FileUrl3", "Attachment") & row("Keywords", "Keywords") & row("Description", "Meta description"))
        ' The hard-coded None option comes first. A form submitted without a choice therefore
        ' posts ShowClass=0, and the list still has one entry when the class table is empty.
        Response.Write("<tr><td>Display class</td><td><select name=""ShowClass""><option value=""0"">None</option>")
        ' Conn here is the page's forwarding property, so the query runs on ASPX_Conn.Conn. The
        ' call is late bound, and the result is used as a recordset through EOF, MoveNext, Close
        ' and lookup by field name. Rows are ordered by Orders, with ID breaking ties.
        rs_c = Conn.Execute("select ID,ClassName from Sytavex_ShowClass order by Orders,ID")
        ' With no rows EOF is true at once and the body never runs. Otherwise each pass writes the
        ' current row and advances, until MoveNext passes the last row.
        Do While Not rs_c.EOF
            ' ID goes into the value attribute as it is, while ClassName passes through
            ' Server.HtmlEncode. Concatenating an empty string first makes the field a string
            ' before it is encoded.
            Response.Write("<option value=""" & rs_c("ID") & """>" & Server.HtmlEncode(rs_c("ClassName") & "") & "</option>")
            rs_c.MoveNext()
        Loop
        ' Close runs only after the loop ends normally. If a write inside the loop throws,
        ' execution never reaches this line.
        rs_c.Close()
        Response.Write("</select></td></tr>")
        ' Browsers send a checkbox only when it is ticked. The posted form carries IsTop=1 when
        ' the box is checked and no IsTop key at all otherwise.
        Response.Write("<tr><td>On top</td><td><input type=""checkbox"" name=""IsTop"" value=""1"" /></td></tr>")
        Response.Write("<tr><td>Parameters</td><td><textarea name=""ProPara"" rows=""5"" cols=""80""></textarea></td></tr>")
        ' The label says Summary but the field posts as Intro. The name attribute, not the label,
        ' is the key the posted data uses.
        Response.Write("<tr><td>Summary</td><td><textarea name=""Intro"" rows=""5"" cols=""80""></textarea></td></tr>")
        ' This long textarea posts as Content. The text input labelled Meta description posts as
        ' Description, so the two similar labels map to different keys.
        Response.Write("<tr><td>Description</td><td><textarea name=""Content"" rows=""15"" cols=""80""></textarea></td></tr>")
        ' This closes the table, form, body and html opened by earlier writes. Every write in this
        ' method must keep its order for the markup to nest.
        Response.Write("</table><p><input type=""submit"" value=""Add product"" /></p></form></body></html>")
    End Sub

    ''' <summary>
    ''' Nothing here checks IsPostBack, so this runs on every request, postbacks included. Web Forms
    ''' creates a new page instance per request, so the modules are rebuilt each time.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Must come before Sytavex_Net_InitIncludeFiles, which passes this reference on to every
        ' module.
        Sytavex_Net_Host_Class_Object = Me
        Sytavex_Net_InitIncludeFiles()
        ' Runs last, after all four modules exist, so the page logic may use any forwarding member
        ' below.
        Sytavex_Net_Page_Init()
    End Sub
    ''' <summary>
    ''' The page keeps no copy of its own. A get reads, and a set replaces, the value held by
    ''' ASPX_Conn, so both sides always see the same value.
    ''' </summary>
    Public Property Conn()
        Get
            Conn = ASPX_Conn.Conn
        End Get
        Set(value)
            ASPX_Conn.Conn = value
        End Set
    End Property
    ''' <summary>
    ''' Like Conn, the page holds no connection string of its own, and a set replaces the one held
    ''' by ASPX_Conn.
    ''' </summary>
    Public Property ConnStr()
        Get
            ConnStr = ASPX_Conn.ConnStr
        End Get
        Set(value)
            ASPX_Conn.ConnStr = value
        End Set
    End Property
    ''' <summary>
    ''' Any value assigned here reaches ASPX_Conn.DB unchanged. Whether it is accepted depends on
    ''' the type that member declares.
    ''' </summary>
    Public Property DB()
        Get
            DB = ASPX_Conn.DB
        End Get
        Set(value)
            ASPX_Conn.DB = value
        End Set
    End Property
    ''' <summary>
    ''' CloseConn and CloseRs call their ASPX_Conn members with no argument list and hand back
    ''' whatever those return.
    ''' </summary>
    Public Function CloseConn()
      CloseConn = ASPX_Conn.CloseConn
    End Function
    Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs
    End Function

    ''' <summary>
    ''' Shared members read _Conn's shared members directly through the class. Unlike the instance
    ''' members, they work before init and without a page instance.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn
        Get
            CE_Conn = _Conn.CE_Conn
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS
        Get
            CE_RS = _Conn.CE_RS
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO
        Get
            CE_FSO = _Conn.CE_FSO
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP
        Get
            CE_HTTP = _Conn.CE_HTTP
        End Get
    End Property
    ''' <summary>
    ''' A separate Charsetutf8 exists on _Inc_Const, and Sytavex_Net_Page_Init uses that one. This
    ''' property reads _Conn, so page markup and callers of this property use different sources.
    ''' </summary>
    Public Shared ReadOnly Property Charsetutf8
        Get
            Charsetutf8 = _Conn.Charsetutf8
        End Get
    End Property
    '==============================================================注册组件
    Public Property InstalledObjects
        Get
            ' InstalledObjects and o keep no copy on the page. Every get asks ASPX_Admin_Function
            ' again, and every set goes straight to it.
            InstalledObjects = ASPX_Admin_Function.InstalledObjects
        End Get
        Set(value)
            ASPX_Admin_Function.InstalledObjects = value
        End Set
    End Property
    Public Property o()
        Get
            o = ASPX_Admin_Function.o
        End Get
        Set(value)
            ASPX_Admin_Function.o = value
        End Set
    End Property
	'================================================================字节转换函数
    Public Shared ReadOnly Property BITS_TO_A_BYTE
        Get
            ' These shared constants return a literal on each get, so they need neither a page
            ' instance nor the modules.
            BITS_TO_A_BYTE = 8
        End Get
    End Property
    Public Shared ReadOnly Property BYTES_TO_A_WORD
        Get
            BYTES_TO_A_WORD = 4
        End Get
    End Property
    Public Shared ReadOnly Property BITS_TO_A_WORD
        Get
            ' Must equal BYTES_TO_A_WORD times BITS_TO_A_BYTE: 4 × 8 = 32. Change the three sizes
            ' together.
            BITS_TO_A_WORD = 32
        End Get
    End Property
    Public Property m_lOnBits
        Get
            ' Stored on the MD5 helper inside ASPX_Admin_Function, not on the page. A set here
            ' changes the value for every caller of that helper object.
            m_lOnBits = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property
    ''' <summary>
    ''' m_l2Power is stored in the same place as m_lOnBits, on ASPX_Admin_Function.ASPX_Inc_MD5, so
    ''' a set here also changes what that helper sees.
    ''' </summary>
    Public Property m_l2Power
        Get
            m_l2Power = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property
    '----------------------------------------------------------------抗注入变量读取
    Public Property server_v1
        Get
            ' Stored on the NoHack helper inside ASPX_Admin_Function. A set through these
            ' properties changes what that helper object holds for all of its callers.
            server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
        End Set
    End Property
    Public Property server_v2
        Get
            server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_AllStr
        Get
            CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Str
        Get
            CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlGet
        Get
            CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlPost
        Get
            CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Get
        Get
            CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Post
        Get
            CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
        End Set
    End Property
    ''' <summary>
    ''' Each NoHack property maps one-to-one onto a same-named member of
    ''' ASPX_Admin_Function.ASPX_Inc_NoHack. The page and the helper read the same value at any
    ''' moment.
    ''' </summary>
    Public Property CSB_NoSqlHack_i
        Get
            CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
        End Set
    End Property
    '----------------------------------------------------------------base64编码变量
    Public Property sBASE_64_CHARACTERS
        Get
            ' This instance value lives on the Base64 helper inside ASPX_Admin_Function. The
            ' shared BASE_64_CHARACTERS below reads _Conn instead, so the two come from different
            ' places.
            sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property
    Public Shared ReadOnly Property BASE_64_CHARACTERS
        Get
            ' Shared and read-only: it needs no init, and the page cannot change it.
            BASE_64_CHARACTERS = _Conn.BASE_64_CHARACTERS
        End Get
    End Property
    '----------------------------------------------------------------常用函数
    Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
        ' The parameters are ByRef here and in the call, so any assignment the helper makes to
        ' message or gourl reaches the caller's own variable.
        ASPX_Admin_Function.ReturnMsgBox(message, gourl)
    End Sub
    ''' <summary>
    ''' ReturnNoBox, ReturnHtmlInfo, ReturnHtmlInfo2 and ReturnErrMessage follow ReturnMsgBox: ByRef
    ''' at both ends and no return value. Any result shows up only through changed arguments or
    ''' through what the helper itself does.
    ''' </summary>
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
    '----------------------------------------------------------------md5编码函数
    Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ' a through ac are ByRef at both levels. If the helper updates a, the update reaches the
        ' caller only while these stay ByRef. Changing them to ByVal here would silently drop it.
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
    End Sub
    ''' <summary>
    ''' md5_GG, md5_HH and md5_II take the same seven ByRef parameters as md5_FF and forward them in
    ''' the same order. Reordering a, b, c or d here would feed the helper different values.
    ''' </summary>
    Public Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
    End Sub
    '----------------------------------------------------------------授权代码
    Public Function CheckSytavexDomain()
        ' CheckSytavexDomain calls its helper without an argument list and returns the result
        ' unchanged, and SytavexDomainFree below does the same.
        CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain
    End Function
    Public Function SytavexDomainFree()
        SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree
    End Function
    '----------------------------------------------------------------文件操作函数
    Public Function CheckFile(ByRef FilePath)
        ' From CheckFile to ReplaceBadChar each wrapper forwards to the same-named
        ' ASPX_Admin_Function member and returns its result unchanged. All of them pass arguments
        ' ByRef, except RD and Path, which take ByVal, and getcode, which takes none.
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
    ''' ByVal, unlike most wrappers here, so the caller's sPath never changes, whatever the helper
    ''' does with its copy.
    ''' </summary>
    Public Function RD(ByVal sPath)
        RD = ASPX_Admin_Function.RD(sPath)
    End Function
    ''' <summary>
    ''' This wrapper calls ASPX_Admin_Function.path in lower case. The name still binds to the same
    ''' member, because VB resolves names without regard to case.
    ''' </summary>
    Public Function Path(ByVal sPath)
        ' VB names are case-insensitive, so lowercase path on the left side sets this function's
        ' return value.
        path = ASPX_Admin_Function.path(sPath)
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
    '----------------------------------------------------------------MD5编码函数
    Public Function LShift(ByRef lValue, ByRef iShiftBits)
        ' The MD5 bit helpers go one level deeper, to ASPX_Admin_Function.ASPX_Inc_MD5. That is
        ' the same object that holds m_lOnBits and m_l2Power above.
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
    ''' MD5 passes sMessage and stype straight through. Whatever stype selects, and how the digest
    ''' is built from the word-array and hex helpers, is decided inside ASPX_Inc_MD5.
    ''' </summary>
    Public Function MD5(ByRef sMessage, ByRef stype)
        MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function
    '----------------------------------------------------------------函数操作函数
    Public Function InStrCheck(ByVal cValue, ByVal iValue)
        ' These function helpers take ByVal, so the caller's arguments stay unchanged even if the
        ' helper assigns to its parameters.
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
    ''' <summary>
    ''' From DiffDay onward the function helpers take ByRef instead of ByVal. A helper that also
    ''' declares ByRef and assigns to a parameter can therefore change the caller's variable.
    ''' </summary>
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
    '----------------------------------------------------------------base64编码函数
    Public Function Base64Encode(ByVal asContents)
        ' Four of the five Base64 wrappers take ByVal. strAnsi2Unicode, at the end of the group,
        ' is the one that passes its argument ByRef.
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
    '-------------------------config-------------------------
    '数据库信息变量
    Public Property sqlsetting
        Get
            ' Config values are not cached on the page. Each get reads the current value from
            ' ASPX_Inc_ConfigSetting, and each set writes there, so the page and the module never
            ' disagree.
            sqlsetting = ASPX_Inc_ConfigSetting.sqlsetting
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.sqlsetting = value
        End Set
    End Property
    '系统缓存信息变量
    Public Property rssetting
        Get
            ' rssetting and cachesysdata work like sqlsetting. A get and a set both go directly to
            ' ASPX_Inc_ConfigSetting, which holds the value.
            rssetting = ASPX_Inc_ConfigSetting.rssetting
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.rssetting = value
        End Set
    End Property
    '缓存信息
    Public Property cachesysdata
        Get
            cachesysdata = ASPX_Inc_ConfigSetting.cachesysdata
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.cachesysdata = value
        End Set
    End Property
    '模板变量
    Public Property TemplateHtml
        Get
            TemplateHtml = ASPX_Inc_ConfigSetting.TemplateHtml
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.TemplateHtml = value
        End Set
    End Property
    '模板编码
    Public Property FName
        Get
            FName = ASPX_Inc_ConfigSetting.FName
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.FName = value
        End Set
    End Property
    '主菜单
    Public Property MainMenuID
        Get
            MainMenuID = ASPX_Inc_ConfigSetting.MainMenuID
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.MainMenuID = value
        End Set
    End Property
    '-------------------------------Syst-------------------------------
    '网站名称
    Public Property SiteName
        Get
            SiteName = ASPX_Inc_ConfigSetting.SiteName
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.SiteName = value
        End Set
    End Property
    '关闭站点
    Public Property SiteIsClose
        Get
            ' A value set here sits on the ASPX_Inc_ConfigSetting object that Page_Load built for
            ' this request, not on the page.
            SiteIsClose = ASPX_Inc_ConfigSetting.SiteIsClose
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.SiteIsClose = value
        End Set
    End Property
    '关闭原由
    Public Property CloseIntro
        Get
            CloseIntro = ASPX_Inc_ConfigSetting.CloseIntro
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.CloseIntro = value
        End Set
    End Property
    '单位名称
    Public Property CompanyName
        Get
            CompanyName = ASPX_Inc_ConfigSetting.CompanyName
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.CompanyName = value
        End Set
    End Property
    '创建时间
    Public Property CreatTime
        Get
            CreatTime = ASPX_Inc_ConfigSetting.CreatTime
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.CreatTime = value
        End Set
    End Property
    '网站备案号
    Public Property SiteICP
        Get
            SiteICP = ASPX_Inc_ConfigSetting.SiteICP
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.SiteICP = value
        End Set
    End Property
    '管理员邮件
    Public Property AdminMail
        Get
            AdminMail = ASPX_Inc_ConfigSetting.AdminMail
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.AdminMail = value
        End Set
    End Property
    '生成url路径
    Public Property HtmlPath
        Get
            HtmlPath = ASPX_Inc_ConfigSetting.HtmlPath
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.HtmlPath = value
        End Set
    End Property
    '生成url后缀
    Public Property FNExtName
        Get
            FNExtName = ASPX_Inc_ConfigSetting.FNExtName
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.FNExtName = value
        End Set
    End Property
    '生成url形态
    Public Property FNType
        Get
            FNType = ASPX_Inc_ConfigSetting.FNType
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.FNType = value
        End Set
    End Property
    '发布信息url形态
    Public Property ProFNType
        Get
            ProFNType = ASPX_Inc_ConfigSetting.ProFNType
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.ProFNType = value
        End Set
    End Property
    '首页显示数目
    '公司
    Public Property PerPageInfo
        Get
            ' The six PerPage properties are separate members on ASPX_Inc_ConfigSetting. At page
            ' level, setting one leaves the others untouched.
            PerPageInfo = ASPX_Inc_ConfigSetting.PerPageInfo
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.PerPageInfo = value
        End Set
    End Property
    '图片
    Public Property PerPagePic
        Get
            PerPagePic = ASPX_Inc_ConfigSetting.PerPagePic
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.PerPagePic = value
        End Set
    End Property
    '发布信息
    Public Property PerPagePro
        Get
            PerPagePro = ASPX_Inc_ConfigSetting.PerPagePro
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.PerPagePro = value
        End Set
    End Property
    '黄页
    Public Property PerPageShop
        Get
            PerPageShop = ASPX_Inc_ConfigSetting.PerPageShop
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.PerPageShop = value
        End Set
    End Property
    '下载
    Public Property PerPageDown
        Get
            PerPageDown = ASPX_Inc_ConfigSetting.PerPageDown
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.PerPageDown = value
        End Set
    End Property
    '招聘
    Public Property PerPageJob
        Get
            PerPageJob = ASPX_Inc_ConfigSetting.PerPageJob
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.PerPageJob = value
        End Set
    End Property
    '是否关闭new
    Public Property NewIsClose
        Get
            NewIsClose = ASPX_Inc_ConfigSetting.NewIsClose
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.NewIsClose = value
        End Set
    End Property
    'new停留天数
    Public Property NewDays
        Get
            ' NewDays and NewIsClose are plain pass-throughs. The IsNewIcon wrapper above gets its
            ' day count as an argument and never reads NewDays in this class.
            NewDays = ASPX_Inc_ConfigSetting.NewDays
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.NewDays = value
        End Set
    End Property
    '网站的皮肤
    Public Property SysSkinID
        Get
            SysSkinID = ASPX_Inc_ConfigSetting.SysSkinID
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.SysSkinID = value
        End Set
    End Property
    '招聘职位ID
    Public Property CateJobID
        Get
            CateJobID = ASPX_Inc_ConfigSetting.CateJobID
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.CateJobID = value
        End Set
    End Property
    '首页标题
    Public Property IndexTitle
        Get
            IndexTitle = ASPX_Inc_ConfigSetting.IndexTitle
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.IndexTitle = value
        End Set
    End Property

    '首页地址
    Public Property IndexFileName
        Get
            IndexFileName = ASPX_Inc_ConfigSetting.IndexFileName
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.IndexFileName = value
        End Set
    End Property
    '首页关键字
    Public Property IndexKeywords
        Get
            IndexKeywords = ASPX_Inc_ConfigSetting.IndexKeywords
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.IndexKeywords = value
        End Set
    End Property
    '首页描述
    Public Property IndexDescription
        Get
            IndexDescription = ASPX_Inc_ConfigSetting.IndexDescription
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.IndexDescription = value
        End Set
    End Property
    Public Property SplitText
        Get
            SplitText = ASPX_Inc_ConfigSetting.SplitText
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.SplitText = value
        End Set
    End Property

    ''' <summary>
    ''' rsskin and sqlskin are Object values stored on ASPX_Inc_ConfigSetting. Nothing in this class
    ''' reads them except these accessors.
    ''' </summary>
    Public Property rsskin
        Get
            rsskin = ASPX_Inc_ConfigSetting.rsskin
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.rsskin = value
        End Set
    End Property
    Public Property sqlskin
        Get
            sqlskin = ASPX_Inc_ConfigSetting.sqlskin
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.sqlskin = value
        End Set
    End Property
    ''' <summary>
    ''' Each show_ property maps to one same-named member of ASPX_Inc_ConfigSetting. Adding another
    ''' one needs a matching member on that class.
    ''' </summary>
    Public Property show_indextemplate
        Get
            show_indextemplate = ASPX_Inc_ConfigSetting.show_indextemplate
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.show_indextemplate = value
        End Set
    End Property
    Public Property show_cssjs
        Get
            show_cssjs = ASPX_Inc_ConfigSetting.show_cssjs
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.show_cssjs = value
        End Set
    End Property
    Public Property show_header
        Get
            show_header = ASPX_Inc_ConfigSetting.show_header
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.show_header = value
        End Set
    End Property
    Public Property show_bottom
        Get
            show_bottom = ASPX_Inc_ConfigSetting.show_bottom
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.show_bottom = value
        End Set
    End Property
    Public Property show_searchtemplate
        Get
            show_searchtemplate = ASPX_Inc_ConfigSetting.show_searchtemplate
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.show_searchtemplate = value
        End Set
    End Property
    Public Property show_sitemaptemplate
        Get
            show_sitemaptemplate = ASPX_Inc_ConfigSetting.show_sitemaptemplate
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.show_sitemaptemplate = value
        End Set
    End Property
    ''' <summary>
    ''' dataskin is the last forwarding property, and like the others it goes through the typed
    ''' ASPX_Inc_ConfigSetting field. It works only between Sytavex_Net_InitIncludeFiles and
    ''' Sytavex_Net_UnloadIncludeFiles.
    ''' </summary>
    Public Property dataskin
        Get
            dataskin = ASPX_Inc_ConfigSetting.dataskin
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.dataskin = value
        End Set
    End Property
End Class
