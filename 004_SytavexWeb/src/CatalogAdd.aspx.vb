''' <summary>
''' Page for adding catalog entries. It holds no logic of its own: every member below forwards to
''' one of four helper modules created in Sytavex_Net_InitIncludeFiles. A forwarded member used
''' before Page_Load has run, or after Sytavex_Net_UnloadIncludeFiles, meets a Nothing module and
''' throws NullReferenceException.
''' </summary>
Public Class _Admin_CatalogAdd
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Holds the object every helper module receives as its host. Page_Load sets it to this page
    ''' before Sytavex_Net_InitIncludeFiles copies it into each module, so a module created while it
    ''' is still Nothing would receive Nothing instead of the page.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object As Object '全区变量，保存该框架下的对象
    ''' <summary>
    ''' These fields have no declared type, so they are Object. On this page boardnum receives the
    ''' parsed MainID value and i counts the form-field loop, both in Sytavex_Net_Page_Init, so each
    ''' render overwrites them.
    ''' </summary>
    Public sql, rs, rs_c, i, boardnum
    Public IsSqlDataBase As Object
    Public HttpUrl As Object
    Public SytavexCopyRight As Object
    Public SytavexXMLConfig As Object
    Public DataBaseName As Object
    Public ExtName As Object 			'添加扩展
    Public SqlLocalName As Object
    Public SqlDatabaseName As Object
    Public SqlUsername As Object
    Public SqlPassword As Object
    Public AdminCheckID As Object
    Public AdminCheckUserName As Object
    Public AdminCheckPassWord As Object
    Public AdminCheckIsAdmin As Object
    Public AdminCheckLoginState As Object
    '导入大站引用类文件
    '调用类
    Public ASPX_Conn As _Conn
    ''' <summary>
    ''' These are created in Sytavex_Net_InitIncludeFiles and set back to Nothing in
    ''' Sytavex_Net_UnloadIncludeFiles. Members that reach through ASPX_Admin_Function to
    ''' ASPX_Inc_MD5, ASPX_Inc_NoHack, ASPX_Inc_Function or ASPX_Inc_Base64 also need those nested
    ''' members to be non-Nothing, not just ASPX_Admin_Function itself.
    ''' </summary>
    Public ASPX_Admin_Admin As _Admin_Admin
    Public ASPX_Admin_Function As _Admin_Function
    Public ASPX_Inc_ConfigSetting As _Inc_ConfigSetting
    '大站初始加载函数
    Public Sub Sytavex_Net_InitIncludeFiles()
        ' Each module gets the host object before its own Sytavex_Net_InitIncludeFiles runs, so
        ' that call can already use it. Keep the assignment ahead of the init call for every
        ' module.
        ASPX_Conn = New _Conn()
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Admin = New _Admin_Admin()
        ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Function = New _Admin_Function()
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
        ' The config module is created last. While the other three modules run their own init,
        ' ASPX_Inc_ConfigSetting is still Nothing, so reading a config property of this page
        ' through the host object at that point, such as sqlsetting or PerPageInfo, would throw
        ' NullReferenceException.
        ASPX_Inc_ConfigSetting = New _Inc_ConfigSetting() '6.0.1版本添加代码
        ASPX_Inc_ConfigSetting.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Inc_ConfigSetting.Sytavex_Net_InitIncludeFiles()
    End Sub
    '大站卸载对象
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        'call ASPX_Conn.server顺序不要颠倒
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ' By the time this runs, ASPX_Conn is already Nothing. If this module's unload used Conn,
        ' DB, CloseConn or CloseRs through the host page, it would throw. Each later module is in
        ' the same position with respect to the modules cleared before it.
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing
        ASPX_Inc_ConfigSetting.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Inc_ConfigSetting = Nothing '6.0.1版本添加代码
    End Sub
    '大站定义打开方法
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Assigning Me here, before any module exists, is what lets Sytavex_Net_InitIncludeFiles
        ' pass the page itself to each module.
        Sytavex_Net_Host_Class_Object = Me
        ' The modules must exist before Sytavex_Net_Page_Init calls into them, so these two calls
        ' cannot swap.
        Sytavex_Net_InitIncludeFiles()
        Sytavex_Net_Page_Init()
    End Sub
    '对象建立(连接数据库)
    Public Sub Sytavex_Net_Page_Init()
        ' Each module's page setup runs in creation order, connection module first, and all of it
        ' runs before any HTML is written. An exception here ends the method before the form is
        ' output.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ASPX_Inc_ConfigSetting.Sytavex_Net_Page_Init()
        On Error GoTo 0 '取消此前所有错误
        '添加栏目表单: 上级栏目 checkboxid 为 0 时是一级栏目, 否则为其下级栏目; 提交到 CatalogUpdate.aspx?RotType=1
        boardnum = Val(Request.QueryString("MainID"))
        ' The head and title go straight into the response. The charset markup comes from
        ' _Inc_Const, not from the Shared Charsetutf8 property of this class.
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Add catalog</title></head><body>")
        ' The form posts to CatalogUpdate.aspx. The input names written here and in the loop below
        ' (checkboxid plus twenty text fields) are the keys that page receives, so renaming one
        ' here changes what it gets.
        Response.Write("<form method=""post"" action=""CatalogUpdate.aspx?RotType=1""><p>Parent: <select name=""checkboxid""><option value=""0"">(top level)</option>")
        ' CatalogOptions receives the parsed MainID. Its return value is written unencoded between
        ' the top-level option and the closing select tag, so it has to return ready-made option
        ' markup.
        Response.Write(ASPX_Admin_Function.CatalogOptions(boardnum))
        Response.Write("</select></p>")
        ' 名称, 标签, 默认值; 是否项填 1(是)或 0(否)
        Dim fields = {{"title", "Title", ""}, {"enname", "English name", ""}, {"titstyle", "Title style", ""}, {"filename", "File name", ""}, {"filetype", "File type", FNExtName}, _
            {"linkurl", "Link URL (instead of a page)", ""}, {"likenum", "Related", ""}, {"ShowOrders", "Order (top level)", "0"}, {"Hide", "Hidden (1/0)", "0"}, {"isbuilder", "Generate pages (1/0)", "1"}, _
            {"showlist", "Show as list (1/0)", "1"}, {"catalogtemp", "Content template", ""}, {"listtemp", "List template", ""}, {"class", "Kind", ""}, {"newinfo", "Mark new items (1/0)", "0"}, _
            {"pagesize", "Items per page", PerPageInfo & ""}, {"order_class", "Item order", ""}, {"ColumnPower", "Member levels (child)", ""}, {"isbottom", "In the bottom menu (1/0, child)", "0"}, {"accessorylist", "Attachments (child)", ""}}
        ' fields is a 20-by-3 array: four source lines of five rows each. UBound without a
        ' dimension argument gives the upper bound of the first dimension, 19, so the loop writes
        ' one input per row, 20 in all.
        For i = 0 To UBound(fields)
            ' Column 0 becomes the name attribute, column 1 the visible label, and column 2 the
            ' HtmlEncoded default value. The defaults from FNExtName and PerPageInfo are read from
            ' the config module at the moment the form is written, not when the page object is
            ' created.
            Response.Write("<p>" & fields(i, 1) & ": <input type=""text"" name=""" & fields(i, 0) & """ value=""" & Server.HtmlEncode(fields(i, 2)) & """ /></p>")
        Next
        ' The submit button and closing tags end the document; this method writes nothing after
        ' them.
        Response.Write("<p><input type=""submit"" value=""Add"" /></p></form></body></html>")
    End Sub
    ''' <summary>
    ''' Reads and writes pass straight through to the connection module, so the page keeps no copy.
    ''' A value assigned here is what the module's own Conn then holds.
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
    ''' <summary>
    ''' Like Conn and ConnStr, DB is a pure pass-through, so all three always reflect the connection
    ''' module's current fields.
    ''' </summary>
    Public Property DB()
        Get
            DB = ASPX_Conn.DB
        End Get
        Set(ByVal Value)
            ASPX_Conn.DB = Value
        End Set
    End Property
    ''' <summary>
    ''' Returns whatever the connection module's CloseConn returns, unchanged. CloseRs below works
    ''' the same way with the module's CloseRs.
    ''' </summary>
    Public Function CloseConn() '断开数据库
        CloseConn = ASPX_Conn.CloseConn()
    End Function
    Public Function CloseRs() '关闭查询
        CloseRs = ASPX_Conn.CloseRs()
    End Function
    ''' <summary>
    ''' This property is Shared and constant. Unlike the forwarded members, it can be read before
    ''' Page_Load or after unload without touching any module. It returns the fixed integer below,
    ''' not anything held by ASPX_Conn.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn() '数据库连接
        Get
            CE_Conn = 98352 '系统附加参数.cn
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS() 'rs对象
        Get
            CE_RS = 98388 '系统附加参数.rs
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO() 'fso对象
        Get
            CE_FSO = 98422 '系统附加参数.fso
        End Get
    End Property
    ''' <summary>
    ''' The getter reads no request data. It returns the same fixed integer on every call, whatever
    ''' the request.
    ''' </summary>
    Public Shared ReadOnly Property CE_HTTP() '获取系统变量HTTP_REFERER，判断表单是否从本站提交

        Get
            CE_HTTP = 98478 'Request.ServerVariables("HTTP_REFERER")
        End Get
    End Property
    Public Shared ReadOnly Property Charsetutf8() ' '编码格式utf-8
        Get
            Charsetutf8 = 98516 '网站编码
        End Get
    End Property
    ''' <summary>
    ''' Together with the two properties below, these keep BITS_TO_A_WORD equal to BYTES_TO_A_WORD
    ''' times BITS_TO_A_BYTE, that is 32 = 4 × 8. A change to any one of them should keep that
    ''' product intact.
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
    ''' <summary>
    ''' This Shared value is separate from the instance property sBASE_64_CHARACTERS further down,
    ''' which reads the Base64 module's field. Changing one does not affect the other.
    ''' </summary>
    Public Shared ReadOnly Property BASE_64_CHARACTERS() 'base64字符集
        Get
            BASE_64_CHARACTERS = 98658
        End Get
    End Property
    ''' <summary>
    ''' Every access goes through ASPX_Admin_Function, so the value always matches that module's
    ''' current field.
    ''' </summary>
    Public Property [InstalledObjects]
        Get
            InstalledObjects = ASPX_Admin_Function.InstalledObjects
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.InstalledObjects = Value
        End Set
    End Property
    ''' <summary>
    ''' o is passed to and from ASPX_Admin_Function in both directions without any conversion.
    ''' </summary>
    Public Property o
        Get
            o = ASPX_Admin_Function.o
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.o = Value
        End Set
    End Property
    ''' <summary>
    ''' m_lOnBits and m_l2Power reach two levels down, into ASPX_Admin_Function.ASPX_Inc_MD5. They
    ''' therefore depend on the MD5 object that the function module holds being set.
    ''' </summary>
    Public Property m_lOnBits
        Get
            m_lOnBits = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = Value
        End Set
    End Property
    Public Property m_l2Power
        Get
            m_l2Power = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = Value
        End Set
    End Property
    ''' <summary>
    ''' server_v1 through CSB_NoSqlHack_i all target ASPX_Admin_Function.ASPX_Inc_NoHack. Assigning
    ''' one here changes the NoHack object's own field, which is the same object ASPX_Admin_Function
    ''' holds.
    ''' </summary>
    Public property [server_v1]
        Get
            server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = Value
        End Set
    End Property
    Public Property [server_v2]
        Get
            server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = Value
        End Set
    End Property
    Public Property [CSB_NoSqlHack_AllStr]
        Get
            CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = Value
        End Set
    End Property
    Public Property [CSB_NoSqlHack_Str]
        Get
            CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = Value
        End Set
    End Property
    Public Property [CSB_NoSqlHack_ComeUrlGet]
        Get
            CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = Value
        End Set
    End Property
    Public Property [CSB_NoSqlHack_ComeUrlPost]
        Get
            CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = Value
        End Set
    End Property
    Public Property [CSB_NoSqlHack_Get]
        Get
            CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = Value
        End Set
    End Property
    Public Property [CSB_NoSqlHack_Post]
        Get
            CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = Value
        End Set
    End Property
    Public Property [CSB_NoSqlHack_i]
        Get
            CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = Value
        End Set
    End Property
    ''' <summary>
    ''' Reads and writes the Base64 module's character-set field. The Shared BASE_64_CHARACTERS
    ''' above plays no part in it.
    ''' </summary>
    Public Property [sBASE_64_CHARACTERS]
        Get
            sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = Value
        End Set
    End Property

    ''' <summary>
    ''' Arguments are declared ByRef and passed on ByRef, so if the module assigns to message or
    ''' gourl, the caller's own variable changes too. The same holds for ReturnNoBox and the other
    ''' Return methods below.
    ''' </summary>
    Public sub ReturnMsgBox(byRef message, byRef gourl)
        ASPX_Admin_Function.ReturnMsgBox(message, gourl)
    End sub
	public sub ReturnNoBox(byRef gourl)
        ASPX_Admin_Function.ReturnNoBox(gourl)
    end sub
    Public Sub ReturnHtmlInfo(byRef title, byRef info, byRef gourl)
        ASPX_Admin_Function.ReturnHtmlInfo(title, info, gourl)
    End Sub
    Public Sub ReturnHtmlInfo2(byRef title, byRef info)
        ASPX_Admin_Function.ReturnHtmlInfo2(title, info)
    End Sub
    Public Sub ReturnErrMessage(byRef title, byRef info)
        ASPX_Admin_Function.ReturnErrMessage(title, info)
    End Sub
    ''' <summary>
    ''' md5_FF to md5_II pass all seven arguments ByRef to the MD5 module. A value the module
    ''' assigns to a parameter such as a therefore lands in the caller's variable, with no copy made
    ''' by the page in between.
    ''' </summary>
    Public Sub md5_FF(byRef a, byRef b, byRef c, byRef d, byRef x, byRef s, byRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_GG(byRef a, byRef b, byRef c, byRef d, byRef x, byRef s, byRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_HH(byRef a, byRef b, byRef c, byRef d, byRef x, byRef s, byRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_II(byRef a, byRef b, byRef c, byRef d, byRef x, byRef s, byRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
    End Sub

    ''' <summary>
    ''' CheckSytavexDomain and SytavexDomainFree take no arguments and return the function module's
    ''' result unchanged.
    ''' </summary>
    Public Function CheckSytavexDomain()
        CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain()
    End Function
    Public Function SytavexDomainFree()
        SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree()
    End Function
    Public Function CheckFile(byRef FilePath)
        CheckFile = ASPX_Admin_Function.CheckFile(FilePath)
    End Function

    '读取文本文件
    Public Function ReadText(byRef Fileurl, byRef Charset)
        ' Both arguments go by reference straight into the function module, and its result is
        ' returned untouched.
        ReadText = ASPX_Admin_Function.ReadText(Fileurl, Charset)
    End Function

    '检查组件支持性
    Public Function IsObjInstalled(byRef strClassString)
        IsObjInstalled = ASPX_Admin_Function.IsObjInstalled(strClassString)
    End Function

    '建立文件夹
    Public Function CreateDir(byRef sPATH)
        CreateDir = ASPX_Admin_Function.CreateDir(sPATH)
    End Function
    '建立文件夹
    Public Function CreateFolder(byRef sPATH)
        CreateFolder = ASPX_Admin_Function.CreateFolder(sPATH)
    End Function
    '删除文件
    Public Function DelFile(byRef fPath)
        DelFile = ASPX_Admin_Function.DelFile(fPath)
    End Function

    ''' <summary>
    ''' digits is passed by reference without any check on this page; the function module's result
    ''' is returned as is.
    ''' </summary>
    Public Function rannumkey(byRef digits)
        rannumkey = ASPX_Admin_Function.rannumkey(digits)
    End Function

    '格式化时间
    Public Function FormatDate(byRef sTime, byRef Types)
        FormatDate = ASPX_Admin_Function.FormatDate(sTime, Types)
    End Function

    '获取文章主题
    Public Function gotTopic(byRef Sytavex_Net_Str, byRef strlen)
        gotTopic = ASPX_Admin_Function.gotTopic(Sytavex_Net_Str, strlen)
    End Function

    Public Function getFileInfo(byRef FileName)
        getFileInfo = ASPX_Admin_Function.getFileInfo(FileName)
    End Function

    Public Function getPathList(byRef pathName)
        getPathList = ASPX_Admin_Function.getPathList(pathName)
    End Function

    Public Function getFileIcons(byRef Sytavex_Net_Str)
        getFileIcons = ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
    End Function

 
    Public Function GetTotalSize(byRef GetLocal, byRef Sytavex_Net_GetType)
        GetTotalSize = ASPX_Admin_Function.GetTotalSize(GetLocal, Sytavex_Net_GetType)
    End Function

    '格式化日期
    Public Function DateToStr(byRef Sytavex_Net_DateTime, byRef ShowType)
        DateToStr = ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function


    '生成随机数
    Public Function randomStr(byRef intLength)
        ' intLength goes to the function module by reference, and its return value becomes this
        ' function's result unchanged.
        randomStr = ASPX_Admin_Function.randomStr(intLength)
    End Function

    Public Function CopyFiles(byRef TempSource, byRef TempEnd)
        CopyFiles = ASPX_Admin_Function.CopyFiles(TempSource, TempEnd)
    End Function

    Public Function DeleteFiles(byRef FilePath)
        DeleteFiles = ASPX_Admin_Function.DeleteFiles(FilePath)
    End Function
    '检查指定文件是否存在
    Public Function FileExist(byRef FilePath)
        FileExist = ASPX_Admin_Function.FileExist(FilePath)
    End Function
    '递归获取文件列表
    Public Function DisI(byRef b)
        DisI = ASPX_Admin_Function.DisI(b)
    End Function
    'End with string "\"
    Public Function RD(sPath)
        RD = ASPX_Admin_Function.RD(sPath)
    End Function
    Public Function Path(sPath)
        Path = ASPX_Admin_Function.Path(sPath)
    End Function


    ''' <summary>
    ''' bc passes t and s by reference into the function module and returns its result as is.
    ''' </summary>
    Public Function bc(byRef t, byRef s)
        bc = ASPX_Admin_Function.bc(t, s)
    End Function


    '获取防盗链前缀
    Public Function getcode()
        getcode = ASPX_Admin_Function.getcode()
    End Function


    ''' <summary>
    ''' All four arguments go through by reference, and the module's return value is passed back
    ''' unchanged.
    ''' </summary>
    Public Function SendMyMail(byRef mailsend, byRef tomail, byRef title, byRef content)
        SendMyMail = ASPX_Admin_Function.SendMyMail(mailsend, tomail, title, content)
    End Function
    '根据权限数字判断权限。
    Public Function PermitLevelIF(byRef levelstr)
        PermitLevelIF = ASPX_Admin_Function.PermitLevelIF(levelstr)
    End Function

    Public Function LoadHtmlStr(byRef sPath)
        LoadHtmlStr = ASPX_Admin_Function.LoadHtmlStr(sPath)
    End Function

    Public Function ReadFile(byRef filePath, byRef CharSet)
        ReadFile = ASPX_Admin_Function.ReadFile(filePath, CharSet)
    End Function
    ''' <summary>
    ''' datatable and wherestr reach the function module exactly as given; this page does not
    ''' inspect or alter them before the call.
    ''' </summary>
    Public Function showcount(byRef datatable, byRef wherestr)
        showcount = ASPX_Admin_Function.showcount(datatable, wherestr)
    End Function
    Public Function GetContent(byRef Sytavex_Net_Str, byRef start, byRef last, byRef n)
        GetContent = ASPX_Admin_Function.GetContent(Sytavex_Net_Str, start, last, n)
    End Function
 
    Public Function addzero(byRef ID)
        addzero = ASPX_Admin_Function.addzero(ID)
    End Function


    Public Function CheckShowTimes(byRef TheChar, byRef TheString)
        CheckShowTimes = ASPX_Admin_Function.CheckShowTimes(TheChar, TheString)
    End Function

    '复制文件夹,fromfile,来源文件夹，tofile目标文件夹
    Public Function CopyFolders(byRef fromfile, byRef tofile)
        CopyFolders = ASPX_Admin_Function.CopyFolders(fromfile, tofile)
    End Function

    Public Function SetArchiveBit(byRef filepath)
        SetArchiveBit = ASPX_Admin_Function.SetArchiveBit(filepath)
    End Function


    Public Function ReplaceBadChar(byRef strChar)
        ReplaceBadChar = ASPX_Admin_Function.ReplaceBadChar(strChar)
    End Function

    ''' <summary>
    ''' LShift through MD5 go directly to ASPX_Admin_Function.ASPX_Inc_MD5; this covers AddUnsigned,
    ''' md5_F to md5_I, ConvertToWordArray and WordToHex. They work only while that nested member is
    ''' set.
    ''' </summary>
    Public Function LShift(byRef lValue, byRef iShiftBits)
        LShift = ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
    End Function

    Public Function RShift(byRef lValue, byRef iShiftBits)
        RShift = ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
    End Function
    Public Function RotateLeft(byRef lValue, byRef iShiftBits)
        RotateLeft = ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
    End Function
    Public Function AddUnsigned(byRef lX, byRef lY)
        AddUnsigned = ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function
    Public Function md5_F(byRef x, byRef y, byRef z)
        md5_F = ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x, y, z)
    End Function
    Public Function md5_G(byRef x, byRef y, byRef z)
        md5_G = ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x, y, z)
    End Function
    Public Function md5_H(byRef x, byRef y, byRef z)
        md5_H = ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x, y, z)
    End Function
    Public Function md5_I(byRef x, byRef y, byRef z)
        md5_I = ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x, y, z)
    End Function
    Public Function ConvertToWordArray(byRef sMessage)
        ConvertToWordArray = ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    Public Function WordToHex(byRef lValue)
        WordToHex = ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function
    Public Function MD5(byRef sMessage, byRef stype)
        MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function
    ''' <summary>
    ''' InStrCheck through cutStr go to ASPX_Admin_Function.ASPX_Inc_Function. InStrCheck up to
    ''' TitleSignIcon take their arguments by value. DiffDay, IsNewIcon, MyState, FilterBadWord,
    ''' StopBadWord, StopReg, htmlencode2 and cutStr pass theirs by reference.
    ''' </summary>
    Public Function InStrCheck(cValue, iValue)
        InStrCheck = ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function
    Public Function CheckRadio(sValue, cValue)
        CheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function

    Public Function MCheckRadio(sValue, cValue)
        MCheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function

    Public Function CheckSelect(sValue, cValue)
        CheckSelect = ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function
    Public Function CheckNull(sValue, cValue)
        CheckNull = ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function
    Public Function CheckIsNo(sValue, isValue, noValue)
        CheckIsNo = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function
    Public Function CheckIsValue(cValue, tValue, isValue)
        CheckIsValue = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function
    Public Function TitleSignIcon(tValue)
        TitleSignIcon = ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function
    Public Function DiffDay(byRef sTime)
        DiffDay = ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function
    Public Function IsNewIcon(byRef sTime, byRef sShow, byRef sDay)
        IsNewIcon = ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function
    Public Function MyState(byRef s)
        MyState = ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
    End Function
    Public Function FilterBadWord(byRef c, byRef b)
        FilterBadWord = ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c, b)
    End Function
    Public Function StopBadWord(byRef c, byRef b)
        StopBadWord = ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c, b)
    End Function
    '屏蔽标签
    Public Function StopReg(byRef c, byRef b)
        StopReg = ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c, b)
    End Function

    Public Function htmlencode2(byRef Sytavex_Net_Str)
        htmlencode2 = ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function
    Public Function cutStr(byRef Sytavex_Net_Str, byRef strlen)
        cutStr = ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function

    ''' <summary>
    ''' All five Base64 wrappers go to ASPX_Admin_Function.ASPX_Inc_Base64. Base64Encode,
    ''' Base64Decode, strUnicodeLen and strUnicode2Ansi take asContents by value; strAnsi2Unicode
    ''' takes it by reference.
    ''' </summary>
    Public Function Base64Encode(asContents)
        Base64Encode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
    End Function

    Public Function Base64Decode(asContents)
        Base64Decode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
    End Function

    Public Function strUnicodeLen(asContents)
        strUnicodeLen = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
    End Function
    Public Function strUnicode2Ansi(asContents)
        strUnicode2Ansi = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
    End Function
    Public Function strAnsi2Unicode(byRef asContents)
        strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function
    ''' <summary>
    ''' From here to the end, each property reads and writes a field of ASPX_Inc_ConfigSetting.
    ''' Assigning one changes that module's field for every later reader during this request,
    ''' including Sytavex_Net_Page_Init when it writes form defaults.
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
    Public Property cachesysdata()
        Get
            cachesysdata = ASPX_Inc_ConfigSetting.cachesysdata
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.cachesysdata = Value
        End Set
    End Property

    '模板文件夹
    Public Property TemplateHtml()
        Get
            TemplateHtml = ASPX_Inc_ConfigSetting.TemplateHtml
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.TemplateHtml = Value
        End Set
    End Property
    '模板文件名
    Public Property FName()
        Get
            FName = ASPX_Inc_ConfigSetting.FName
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.FName = Value
        End Set
    End Property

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
    '是否关闭网站
    Public Property SiteIsClose()
        Get
            SiteIsClose = ASPX_Inc_ConfigSetting.SiteIsClose
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.SiteIsClose = Value
        End Set
    End Property
    '关闭网站简介
    Public Property CloseIntro()
        Get
            CloseIntro = ASPX_Inc_ConfigSetting.CloseIntro
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.CloseIntro = Value
        End Set
    End Property
    '公司名称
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

    ''' <summary>
    ''' Supplies the default of the filetype input in Sytavex_Net_Page_Init. It is read when the
    ''' form is written, after every module's own page setup has run.
    ''' </summary>
    Public Property FNExtName()
        Get
            FNExtName = ASPX_Inc_ConfigSetting.FNExtName
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.FNExtName = Value
        End Set
    End Property
    '生成文件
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
    ''' Supplies the pagesize default. Appending "" in Sytavex_Net_Page_Init turns a Nothing value
    ''' into an empty string; a value of 20 renders as value="20".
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
    '每页商品数
    Public Property PerPagePro()
        Get
            PerPagePro = ASPX_Inc_ConfigSetting.PerPagePro
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.PerPagePro = Value
        End Set
    End Property
    '产品括展
    '下载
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
    Public Property NewDays()
        Get
            NewDays = ASPX_Inc_ConfigSetting.NewDays
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.NewDays = Value
        End Set
    End Property
    '系统使用皮肤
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
    '简介分页符
    Public Property SplitText()
        Get
            SplitText = ASPX_Inc_ConfigSetting.SplitText
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.SplitText = Value
        End Set
    End Property
    'RSS内容文件夹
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
    '*************************************恢复模板开关8.5****************************************************
    '恢复模板开关8.5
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
    '恢复模板开关8.5
    '*************************************恢复模板开关8.5****************************************************
    Public Property dataskin()
        Get
            dataskin = ASPX_Inc_ConfigSetting.dataskin
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.dataskin = Value
        End Set
	End Property
End Class
