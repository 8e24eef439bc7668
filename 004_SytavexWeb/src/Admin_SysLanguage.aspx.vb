' Serves an admin page that lists every row of the Sytavex_Language table as an editable text box
' and, when posted back with Action=Save, writes each submitted value to its row. On load the page
' makes itself the host, builds three helper objects (_Conn, _Admin_Admin, _Admin_Function) and
' gives each that host, then runs each helper's page init before its own queries. Almost every
' other member is a one-line forwarder to a helper or to a helper's nested member, so any of them
' used before the helpers exist throws. The shared sql, rs and i fields carry the listing query,
' the current recordset and the current row ID between the save pass and the render pass.
Public Partial Class _Admin_SysLanguage
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Set to Me in Page_Load and copied into each helper before that helper's own init, so each
    ''' helper holds a reference back to this page.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    ''' <summary>
    ''' Late-bound slots shared by both passes of Sytavex_Net_Page_Init. sql keeps the listing query
    ''' so that the save loop and the render loop see rows in the same order. rs is reassigned for
    ''' each query. i holds the current row ID, which builds the form field name "L" &amp; i.
    ''' </summary>
    Public sql, rs, i
    ''' <summary>
    ''' Filled only when a row with LangName 'SytavexLanguage' exists. Otherwise it keeps its
    ''' default of Nothing, and the header appends "" to turn that into an empty string before
    ''' encoding.
    ''' </summary>
    Public SytavexLanguage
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
    Public AdminCheckID
    Public AdminCheckUserName
    Public AdminCheckPassWord
    Public AdminCheckIsAdmin
    Public AdminCheckLoginState

    ''' <summary>
    ''' These three helpers hold all the state that the forwarding members below read. They are
    ''' Nothing until Sytavex_Net_InitIncludeFiles runs, so touching any forwarder earlier raises a
    ''' NullReferenceException.
    ''' </summary>
    Public ASPX_Conn As _Conn
    Public ASPX_Admin_Admin As _Admin_Admin
    Public ASPX_Admin_Function As _Admin_Function


    ''' <summary>
    ''' Creates the helpers in a fixed order: connection, admin, then functions. Each helper gets
    ''' the host reference before its own init call, so the host is already in place whenever that
    ''' init runs.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()
        ASPX_Conn = New _Conn
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Admin = New _Admin_Admin
        ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Function = New _Admin_Function
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
    End Sub

    ''' <summary>
    ''' Only valid after Sytavex_Net_InitIncludeFiles. Each helper unloads itself before its
    ''' reference is dropped. A second call throws, because the fields are then Nothing.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing
    End Sub


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Must come first, because Sytavex_Net_InitIncludeFiles copies this field into every
        ' helper. Run later, the helpers would receive Nothing.
        Sytavex_Net_Host_Class_Object = Me
        ' Sytavex_Net_Page_Init needs all three helpers to exist, so this call has to come before
        ' it.
        Me.Sytavex_Net_InitIncludeFiles()
        ' Writes the whole response by hand, and on a save request it also performs the database
        ' updates.
        Me.Sytavex_Net_Page_Init()
    End Sub

    '连接数据库函数体开始
    Public Property Conn()
        Get
            ' Reads through to the connection helper every time rather than caching. A connection
            ' that the helper replaces is therefore seen at once by the queries in
            ' Sytavex_Net_Page_Init.
            Conn = ASPX_Conn.Conn
        End Get
        Set(ByVal value)
            ' Assigning here replaces the helper's connection, and every later Conn read on this
            ' page returns the new one.
            ASPX_Conn.Conn = value
        End Set
    End Property

    Public Property ConnStr()
        Get
            ' Forwards to the connection helper in the same way as Conn. The page never keeps its
            ' own copy.
            ConnStr = ASPX_Conn.ConnStr
        End Get
        Set(ByVal value)
            ASPX_Conn.ConnStr = value
        End Set
    End Property

    Public Property DB()
        Get
            ' DB is stored only in the connection helper; this getter just reads it through.
            DB = ASPX_Conn.DB
        End Get
        Set(ByVal value)
            ASPX_Conn.DB = value
        End Set
    End Property

    Function CloseConn()
        ' Returns whatever the helper's CloseConn returns, unchanged.
        CloseConn = ASPX_Conn.CloseConn()
    End Function

    Function CloseRs()
        ' Passes the helper's CloseRs result straight through. The page's own rs field is closed
        ' directly in Sytavex_Net_Page_Init, not through this call.
        CloseRs = ASPX_Conn.CloseRs()
    End Function
    '连接数据库函数体结束

    '以下为Function函数体

    '1、常数定义开始
    Public Shared ReadOnly Property CE_Conn()
        Get
            ' The constants below are Shared and return literals. Unlike the forwarding
            ' properties, they work without an instance and before any helper is created.
            Return "Conn"
        End Get
    End Property

    Public Shared ReadOnly Property CE_RS()
        Get
            Return "RS"
        End Get
    End Property

    Public Shared ReadOnly Property CE_FSO()
        Get
            Return "FSO"
        End Get
    End Property

    Public Shared ReadOnly Property CE_HTTP()
        Get
            Return "HTTP"
        End Get
    End Property

    Public Shared ReadOnly Property Charsetutf8()
        Get
            ' Returns a bare charset name, not a meta tag. The page header writes
            ' _Inc_Const.Charsetutf8 instead of this property.
            Return "utf-8"
        End Get
    End Property

    Public Shared ReadOnly Property BITS_TO_A_BYTE()
        Get
            Return 8
        End Get
    End Property

    Public Shared ReadOnly Property BYTES_TO_A_WORD()
        Get
            Return 4
        End Get
    End Property

    Public Shared ReadOnly Property BITS_TO_A_WORD()
        Get
            ' Matches the two constants above: 8 bits per byte times 4 bytes per word gives 32.
            Return 32
        End Get
    End Property

    Public Shared ReadOnly Property BASE_64_CHARACTERS()
        Get
            ' Holds 26 upper-case letters, 26 lower-case letters, 10 digits and two symbols, which
            ' makes 64 entries, indexed 0 to 63 by each 6-bit group.
            Return "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/"
        End Get
    End Property

    '1、常数定义结束
    '2、全局变量定义开始
    Public Property InstalledObjects()
        Get
            ' Stored in the function helper. Reading or writing it here reaches that helper's
            ' field directly.
            InstalledObjects = ASPX_Admin_Function.InstalledObjects
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.InstalledObjects = value
        End Set
    End Property

    Public Property o() '该参数为了防止搜索引擎重复收录你的网站而特别设置
        Get
            o = ASPX_Admin_Function.o
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.o = value
        End Set
    End Property

    '以下为MD5全局变量
    Public Property m_lOnBits()
        Get
            ' Reaches two levels down, into the MD5 member of the function helper. It throws if
            ' either ASPX_Admin_Function or its ASPX_Inc_MD5 member is Nothing.
            m_lOnBits = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property

    Public Property m_l2Power()
        Get
            m_l2Power = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property
    '以下为MD5全局变量

    '以下为防注全局变量
    Public Property server_v1()
        Get
            ' The anti-injection values live in the function helper's ASPX_Inc_NoHack member.
            ' These properties only read and write them there, so the page and the helper share
            ' one copy.
            server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
        End Set
    End Property

    Public Property server_v2()
        Get
            server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
        End Set
    End Property


    Public Property CSB_NoSqlHack_AllStr()
        Get
            ' Same pass-through pattern as server_v1; nothing is stored on the page.
            CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
        End Set
    End Property

    Public Property CSB_NoSqlHack_Str()
        Get
            CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
        End Set
    End Property

    Public Property CSB_NoSqlHack_ComeUrlGet()
        Get
            CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
        End Set
    End Property

    Public Property CSB_NoSqlHack_ComeUrlPost()
        Get
            CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
        End Set
    End Property

    Public Property CSB_NoSqlHack_Get()
        Get
            CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
        End Set
    End Property

    Public Property CSB_NoSqlHack_Post()
        Get
            CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
        End Set
    End Property

    Public Property CSB_NoSqlHack_i()
        Get
            CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
        End Set
    End Property
    '以下为防注全局变量

    '以下为base64全局变量
    Public Property sBASE_64_CHARACTERS()
        Get
            ' Forwards the Base64 helper's alphabet field. Changing it here changes it for every
            ' Base64Encode and Base64Decode call below.
            sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property
    '以下为base64全局变量

    '2、全局变量定义结束
    '3、Function函数定义开始
    '	函数名：ReturnMsgBox
    '	参  数：message:输出信息;gourl:返回地址
    '	功能说明：输出提示信息
    '	调用语法：    call ReturnMsgBox(ErrMsg, "")
    Sub ReturnMsgBox(ByRef message, ByRef gourl)
        ' Parameters are passed ByRef to the helper, so any change the helper makes to message or
        ' gourl flows back to the caller's variables. A literal argument, such as the one from the
        ' save path, is passed as a temporary, so no caller variable changes.
        ASPX_Admin_Function.ReturnMsgBox(message, gourl)
    End Sub

    '	函数名：ReturnNoBox
    '	参  数：gourl:返回地址
    '	功能说明：返回，不弹出提示信息
    '	调用语法：    call ReturnNoBox("Admin_Err.asp?v=Err_GroupName")
    Sub ReturnNoBox(ByRef gourl)
        ' Forwards to the function helper; the ByRef pass-through follows the same rule as
        ' ReturnMsgBox.
        ASPX_Admin_Function.ReturnNoBox(gourl)
    End Sub

    '	函数名：ReturnHtmlInfo
    '	参  数：title:模块标题;info:输出信息;gourl:返回地址
    '	功能说明：输出Html信息，使用标准Html信息框
    '	调用语法：    call ReturnHtmlInfo(ChannelTitle & " - 帮助", "动画调用可选择“新窗口打开”或者在动画编辑时，插入目标源文件名。", "<a href=# onclick=history.back();>返回</a>")
    Sub ReturnHtmlInfo(ByRef title, ByRef info, ByRef gourl)
        ASPX_Admin_Function.ReturnHtmlInfo(title, info, gourl)
    End Sub

    '	函数名：ReturnHtmlInfo2
    '	参  数：title:模块标题;info:输出信息
    '	功能说明：输出Html信息，使用标准Html信息框
    '	调用语法：    call ReturnHtmlInfo2("添加出错 - 帮助", err.description)
    Sub ReturnHtmlInfo2(ByRef title, ByRef info)
        ASPX_Admin_Function.ReturnHtmlInfo2(title, info)
    End Sub

    '	函数名：ReturnErrMessage
    '	参  数：title:模块标题;info:输出信息
    '	功能说明：输出Html信息，使用标准Html信息框
    '	调用语法：    call ReturnErrMessage(ChannelTitle & " - 帮助", "动画调用可选择“新窗口打开”或者在动画编辑时，插入目标源文件名。")
    Sub ReturnErrMessage(ByRef title, ByRef info)
        ASPX_Admin_Function.ReturnErrMessage(title, info)
    End Sub

    '以下MD5函数体
    Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ' The MD5 round subs rely on ByRef. The helper updates a in place, and because ByRef is
        ' passed on unchanged, the caller's own variable receives the new value.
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
    '以上MD5函数体

    '	函数名：CheckSytavexDomain
    '	参  数：无
    '	功能说明：检查是否使用未授权版本的源码
    '	调用方法：&CheckSytavexDomain&
    Function CheckSytavexDomain()
        ' Returns the function helper's result as is; the page adds no logic of its own.
        CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain()
    End Function

    Function SytavexDomainFree()
        SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree()
    End Function

    '	函数名：CheckFile
    '	作  用：检查文件是否存在
    '	参  数：FilePath  ----文件地址
    '	返回值：0 ----文件不存在
    '	使用示例：
    '			CheckFile("MyIndex.htm")
    Function CheckFile(ByRef FilePath)
        ' The file and folder functions from here on each forward a single call to the function
        ' helper. Their results and side effects come entirely from that helper.
        CheckFile = ASPX_Admin_Function.CheckFile(FilePath)
    End Function


    '	函数名：ReadText
    '	作  用：读取txt文件
    '	参  数：Fileurl  ----文件地址，可以是相对地址也可以是绝对地址
    '	返回值：文件内容
    '	使用示例：
    '			ReadText("index.html")
    Function ReadText(ByRef Fileurl, ByRef Charset)
        ReadText = ASPX_Admin_Function.ReadText(Fileurl, Charset)
    End Function


    '	函数名：IsObjInstalled
    '	作  用：检查组件是否安装
    '	参  数：strClassString ----组件名
    '	返回值：true ----已经安装，False ----没有安装
    '	使用示例：
    '			IsObjInstalled(Scripting.FileSystemObject)
    Function IsObjInstalled(ByRef strClassString)
        IsObjInstalled = ASPX_Admin_Function.IsObjInstalled(strClassString)
    End Function

    '	函数名：CreateDir
    '	作  用：创建目录
    '	参  数：path  ----目录地址
    '	返回值：无
    '	使用示例：
    '			CreateDir("Admin")
    Function CreateDir(ByRef sPATH)
        ' CreateDir and CreateFolder forward to two distinct helper methods. They are separate
        ' members, not aliases on this page.
        CreateDir = ASPX_Admin_Function.CreateDir(sPATH)
    End Function

    '	函数名：CreateFolder
    '	作  用：创建目录
    '	参  数：path  ----目录地址
    '	返回值：无
    '	使用示例：
    '			CreateFolder("Admin")
    Function CreateFolder(ByRef sPATH)
        CreateFolder = ASPX_Admin_Function.CreateFolder(sPATH)
    End Function

    '	函数名：DelFile
    '	作  用：删除文件
    '	参  数：FilePath  ----文件地址
    '	返回值：无
    '	使用示例：
    '			DelFile("123.txt")
    '     文件或文件夹不存在时是否删除错误
    '     true---成功、False失败
    Function DelFile(ByRef fPath)
        DelFile = ASPX_Admin_Function.DelFile(fPath)
    End Function


    '	函数名：rannumkey
    '	功能介绍：产生随机数
    '	参数说明：
    ''digits 整数类型,表示产生的随机数的位数
    '	返回值：产生的随机数
    Function rannumkey(ByRef digits)
        ' Passes digits by reference to the helper and returns the helper's result unchanged.
        rannumkey = ASPX_Admin_Function.rannumkey(digits)
    End Function

    '	函数名：FormatDate
    '	作  用：格式化时间
    '	参  数：sTime  ----要格式化的时间
    '		    Styles  ----要格式成的类型
    '	返回值：格式化后的时间
    '	使用示例：
    '			<%=FormatDate(now(),1)%>
    Function FormatDate(ByRef sTime, ByRef Types)
        FormatDate = ASPX_Admin_Function.FormatDate(sTime, Types)
    End Function

    '	函数名：gotTopic
    '	作  用：截取字符串并在多余的部分返回省略号
    '	参  数：strTemp  ----要截取的字符串
    '		    strLen  ----截取的长度
    '	返回值：截取后的字符串
    '	使用示例：
    '			<%=gotTopic(rs("atitle"),30)%>
    Function gotTopic(ByRef Sytavex_Net_Str, ByRef strlen)
        gotTopic = ASPX_Admin_Function.gotTopic(Sytavex_Net_Str, strlen)
    End Function


    '--------------------------后台功能函数部分-----------限制级别 Admin_Level.xml---------------------------------------
    '	函数名：getFileInfo
    '	参  数：FileName:文件名
    '	功能说明：获取文件信息
    Function getFileInfo(ByRef FileName)
        ' Like the file functions above, the admin functions in this block are single-call
        ' forwarders to the function helper.
        getFileInfo = ASPX_Admin_Function.getFileInfo(FileName)
    End Function

    '	函数名：getPathlist
    '	功能说明：获取物理路径列表
    '	调用语法：    getPathlist(CurrentPath)
    Function getPathList(ByRef pathName)
        getPathList = ASPX_Admin_Function.getPathList(pathName)
    End Function

    '	函数名：getFileIcons
    '	参  数：Sytavex_Net_Str:文件名
    '	功能说明：获取文件大图标
    '	调用语法：     Dim getFileIcons
    '	                getFileIcons = "../Sytavex_Net_Error/images/file/file_ASPX.gif"
    Function getFileIcons(ByRef Sytavex_Net_Str)
        getFileIcons = ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
    End Function

    '	函数名：GetTotalSize
    '	参  数：GetLocal:完整物理路径
    '	参  数：Sytavex_Net_GetType:"Size":取文件夹子文件总大小;"Num":取文件夹子文件总个数
    '	功能说明：获取文件夹实际大小和内容文件数量
    '	调用语法：    Response.write getTotalSize(UploadPath,"Size")
    Function GetTotalSize(ByRef GetLocal, ByRef Sytavex_Net_GetType)
        GetTotalSize = ASPX_Admin_Function.GetTotalSize(GetLocal, Sytavex_Net_GetType)
    End Function

    '	函数名：DateToStr
    '	参  数：Sytavex_Net_DateTime:日期
    '	功能说明：将日期转换为字符串
    '	调用语法：    n = DateToStr(Sytavex_Net_Str, "long")
    Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
        DateToStr = ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function

    '	函数名：randomStr
    '	参  数：intLength:字符串长度
    '	功能说明：产生指定字符串位数
    '	调用语法：    randomStr(10)
    Function randomStr(ByRef intLength)
        randomStr = ASPX_Admin_Function.randomStr(intLength)
    End Function

    Function CopyFiles(ByRef TempSource, ByRef TempEnd)
        CopyFiles = ASPX_Admin_Function.CopyFiles(TempSource, TempEnd)
    End Function

    '			⊙ 功能    : 删除文件
    '			⊙ 参数    : filepath 文件路径
    '			⊙ 返回    : True
    Function DeleteFiles(ByRef FilePath)
        DeleteFiles = ASPX_Admin_Function.DeleteFiles(FilePath)
    End Function

    '			⊙ 功能    : 判断文件是否存在
    '			⊙ 参数    : FilePath 文件路径
    '			⊙ 返回    : False 文件不存在;True 文件存在
    Function FileExist(ByRef FilePath)
        FileExist = ASPX_Admin_Function.FileExist(FilePath)
    End Function

    '	函数名：DisI
    '	参  数：b:文本型
    '	功能说明：过滤不是数值型的字符
    '	调用语法：    Response.write DisI("-1.2")
    Function DisI(ByRef b)
        DisI = ASPX_Admin_Function.DisI(b)
    End Function

    '			⊙ 功能    : 删除文件夹
    '			⊙ 参数    : sPath 文件夹路径
    '			⊙ 返回    : True
    Function RD(sPath)
        RD = ASPX_Admin_Function.RD(sPath)
    End Function

    '	函数名：Path
    '	功能说明：获取指定文件完整物理路径
    '	调用语法：    Path(file)
    Function Path(sPath)
        Path = ASPX_Admin_Function.Path(sPath)
    End Function

    '	函数名：bc
    '	参  数：t:值
    '	参  数：s:面额
    '	功能说明：获取起始值，以计算器提示使用
    '	通过切换面额计算起始值
    '	调用语法：    a = bc(t,s)
    '	参数说明
    '	t:起始值
    '	s:面额
    Function bc(ByRef t, ByRef s)
        ' Both arguments go ByRef to the helper, so the helper's changes to t or s reach the
        ' caller's variables.
        bc = ASPX_Admin_Function.bc(t, s)
    End Function

    '			⊙ 功能    : 取得验证序列
    '			⊙ 参数    :
    '			⊙ 返回    : 验证码
    Function getcode()
        getcode = ASPX_Admin_Function.getcode()
    End Function

    Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
        SendMyMail = ASPX_Admin_Function.SendMyMail(mailsend, tomail, title, content)
    End Function

    Function PermitLevelIF(ByRef levelstr)
        ' Forwards the level string unchanged and returns the helper's verdict unchanged.
        PermitLevelIF = ASPX_Admin_Function.PermitLevelIF(levelstr)
    End Function

    '	函数名：LoadHtmlStr
    '	作  用：信息采集 (对方网页采集函数 rs("pagecontent")实际调用该函数).
    '	参  数：sPath  ----要采集的URL
    '	返回值：采集的信息
    '	使用示例：
    '			请参考<Sytavex_Net_Error/Admin/infoSpider.asp>
    Function LoadHtmlStr(ByRef sPath)
        LoadHtmlStr = ASPX_Admin_Function.LoadHtmlStr(sPath)
    End Function

    Function ReadFile(ByRef filePath, ByRef CharSet)
        ReadFile = ASPX_Admin_Function.ReadFile(filePath, CharSet)
    End Function

    '	函数名：showcount
    '	作  用：文章点击、博客访问统计显示
    '	参  数：datatable  ----文章表名
    '	参  数：wherestr  ----如果要统计本月点击，将此参数设置为本月第一日的日期转换为 e.g. "#2006-4-1 0:0:0#"
    '			为""或小于10则总统计内容，否则显示月统计
    '	返回值：统计的结果
    '	使用示例：
    '		<% = showcount("rs_new_info", "") %>
    Function showcount(ByRef datatable, ByRef wherestr)
        ' Forwards the table name and filter string as given. The rules for an empty or short
        ' wherestr live in the helper, as the comment above describes.
        showcount = ASPX_Admin_Function.showcount(datatable, wherestr)
    End Function

    '	函数名：GetContent
    '	参  数：Sytavex_Net_Str:要截取的文本
    '	参  数：start:起始文本
    '	参  数：last:结尾文本
    '	参  数：n:类型,0包含起始文本结尾文本;1不包含起始文本结尾文本
    '	功能说明：截取文本
    '	调用语法：    myStr = GetContent("“测试文本”", "“", "”",0)
    Function GetContent(ByRef Sytavex_Net_Str, ByRef start, ByRef last, ByRef n)
        GetContent = ASPX_Admin_Function.GetContent(Sytavex_Net_Str, start, last, n)
    End Function

    '  	函数名：addzero
    '  	作  用：如果不到10前面加0
    '  	参  数：id
    '  	返回值：string类型
    Function addzero(ByRef ID)
        addzero = ASPX_Admin_Function.addzero(ID)
    End Function


    '  	函数名：CheckShowTimes
    '  	作  用：检查字符串在指定文本内出现的次数
    '  	参  数：
    '      TheChar 需要检查的字符串，有效字符为1位
    '      TheString 需要检查的文本数据，如果全角空格&emsp;请用 " "字符表示
    '  	返回值：特定文本内出现的字符串数量
    '  	使用示例：CheckShowTimes("http://",Request.form("ChannelURL"))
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

    Function LShift(ByRef lValue, ByRef iShiftBits)
        ' The bit helpers, the round functions and ConvertToWordArray, WordToHex and MD5 all call
        ' ASPX_Inc_MD5 inside the function helper. They share its m_lOnBits and m_l2Power state,
        ' which is exposed above.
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

    '	函数名：ConvertToWordArray
    '	作  用：转换字符至硬件环境
    '	参  数：sMessage  ----message
    '	返回值：
    Function ConvertToWordArray(ByRef sMessage)
        ConvertToWordArray = ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function

    Function WordToHex(ByRef lValue)
        WordToHex = ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function


    '	函数名：MD5
    '	作  用：获取MD5的值
    '	参  数：cValue  ----原始字符串
    '	返回值：
    Function MD5(ByRef sMessage, ByRef stype)
        ' Returns the MD5 helper's result for sMessage and stype, with no change on this page.
        MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function


    Function InStrCheck(ByVal cValue, ByVal iValue)
        ' These ASPX_Inc_Function forwarders take ByVal parameters, unlike most members above. A
        ' change the helper makes to an argument never reaches the caller.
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


    Function DiffDay(ByRef sTime)
        ' This group switches back to ByRef parameters while still calling the same
        ' ASPX_Inc_Function member.
        DiffDay = ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function

    Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
        IsNewIcon = ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function

    Function MyState(ByRef s)
        MyState = ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
    End Function

    Function FilterBadWord(ByRef c, ByRef b)
        ' FilterBadWord, StopBadWord and StopReg each forward the same two arguments to separate
        ' helper methods.
        FilterBadWord = ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c, b)
    End Function


    Function StopBadWord(ByRef c, ByRef b)
        StopBadWord = ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c, b)
    End Function

    Function StopReg(ByRef c, ByRef b)
        StopReg = ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c, b)
    End Function

    '	函数名：htmlencode2
    '	功能说明：转化字符串
    '	调用语法：    htmlencode2(str)
    Function htmlencode2(ByRef Sytavex_Net_Str)
        htmlencode2 = ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function

    '	函数名：cutStr
    '	作  用：截取字符串,区分中英文，函数将截取的总数加在一起，汉字算两个字符，字母算一个字符
    '	参  数：Sytavex_Net_Str:要截取的字符串
    '	参  数：strlen:截取的长度
    '	返回值：截取好的字符串
    '	使用示例：
    '			<%=cutStr(“截取一段字符串”,10)%>
    Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        ' Forwards to ASPX_Inc_Function, not to the function helper's own gotTopic. These are two
        ' different truncation paths.
        cutStr = ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function


    '	函数名：Base64Encode
    '	作  用：base64编码
    '	参  数：s  ----需要编码的字符串
    '	返回值：编码结果
    '	使用示例：
    '			<%=Base64Encode("s")%>
    Function Base64Encode(ByVal asContents)
        ' The Base64 forwarders use ByVal, except strAnsi2Unicode, which is ByRef.
        Base64Encode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
    End Function


    '	函数名：Base64Decode
    '	作  用：base64解码
    '	参  数：s  ----需要解码的字符串
    '	返回值：解码结果
    '	使用示例：
    '			<%=Base64Decode("s")%>
    Function Base64Decode(ByVal asContents)
        Base64Decode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
    End Function

    Function strUnicodeLen(ByVal asContents)
        strUnicodeLen = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
    End Function

    Function strUnicode2Ansi(ByVal asContents)
        strUnicode2Ansi = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
    End Function

    '	函数名：strAnsi2Unicode
    '	作  用：Ansi编码转换为Unicode编码
    '	参  数：s  ----需要编码转换的字符串
    '	返回值：编码转换结果
    '	使用示例：
    '			<%=strAnsi2Unicode("s")%>
    Function strAnsi2Unicode(ByRef asContents)
        ' The only ByRef member of the Base64 group, so a change the helper makes to asContents
        ' flows back to the caller's variable.
        strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function
    '3、Function函数定义结束

    '语言包: 列出 Sytavex_Language 的每个字符串供修改; Action=Save 保存全部(表单字段 L+ID), 下次生成页面时使用
    Public Sub Sytavex_Net_Page_Init()
        ' The helpers' page inits run before any query here, in the same order the helpers were
        ' created. The Conn used below is read from the connection helper.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' One query serves both passes. Ordering by ID keeps the save loop and the rendered table
        ' in the same row order.
        sql = "select ID,LangName,LangValue from Sytavex_Language order by ID"
        ' The form posts to SysLanguage.aspx?Action=Save, so a submit takes this branch and a
        ' plain visit only renders the table.
        If Request.QueryString("Action") = "Save" Then
            ' Loops over the rows in the table, not over the posted fields. Only IDs that already
            ' exist can be updated, and posted fields with no matching row are ignored.
            rs = Conn.Execute(sql)
            Do While Not rs.EOF
                i = rs("ID")
                ' Request.Form returns Nothing for a missing key, so rows without a posted field
                ' keep their value. A field posted empty is present and updates LangValue to an
                ' empty string.
                If Not Request.Form("L" & i) Is Nothing Then
                    ' A fresh command object is built for every row, each on the shared Conn.
                    Dim cmd = CreateObject("ADODB.Command")
                    cmd.ActiveConnection = Conn
                    ' The placeholders are positional. The parameters below must be appended in
                    ' the same order: the value first, then the ID.
                    cmd.CommandText = "update Sytavex_Language set LangValue=? where ID=?"
                    ' The declared size for the value parameter is 1000.
                    cmd.Parameters.Append(cmd.CreateParameter("value", 203, 1, 1000, Request.Form("L" & i)))
                    ' Binds the ID read from the current row, so the row updated matches the row
                    ' whose field was read.
                    cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, i))
                    cmd.Execute()
                End If
                rs.MoveNext()
            Loop
            ' Closes the recordset before the message box call and before rs is reassigned below.
            rs.Close()
            ' Calls ReturnMsgBox with a fixed message and the page address as the return target.
            ReturnMsgBox("Saved.", "SysLanguage.aspx")
        End If
        ' The name is a literal in the query. If no such row exists, SytavexLanguage keeps its
        ' earlier value.
        rs = Conn.Execute("select LangValue from Sytavex_Language where LangName='SytavexLanguage'")
        If Not rs.EOF Then SytavexLanguage = rs("LangValue")
        rs.Close()
        ' Appending "" turns Nothing or DBNull into a string before HtmlEncode. The charset text
        ' from _Inc_Const is written directly into the head.
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Language strings</title></head><body><h3>Language strings (" & Server.HtmlEncode(SytavexLanguage & "") & ")</h3>")
        ' Opens the form whose action carries Action=Save, the query value that the save branch
        ' above checks for.
        Response.Write("<form method=""post"" action=""SysLanguage.aspx?Action=Save""><table>")
        ' Reruns the listing query with the same ordering used by the save loop.
        rs = Conn.Execute(sql)
        Do While Not rs.EOF
            i = rs("ID")
            ' Each input is named "L" & ID. For example, a row with ID 7 gets the name L7, which
            ' is exactly the key the save loop reads with Request.Form("L" & i). Names and values
            ' are HTML-encoded, so quotes inside a value cannot end the attribute early.
            Response.Write("<tr><td>" & Server.HtmlEncode(rs("LangName") & "") & "</td><td><input type=""text"" name=""L" & i & """ size=""60"" value=""" & Server.HtmlEncode(rs("LangValue") & "") & """ /></td></tr>")
            rs.MoveNext()
        Loop
        ' Closes the last recordset the page opens before the closing markup is written.
        rs.Close()
        Response.Write("</table><p><input type=""submit"" value=""Save"" /></p></form></body></html>")
    End Sub

End Class
