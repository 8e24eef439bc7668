' Shows and saves one template row of the Sytavex_SkinClass table. On load the page registers
' itself as host and builds three helper objects: a connection helper, an admin helper and a
' function helper. It then runs their page init and either updates the row from posted form fields
' or writes an HTML edit form for it. Almost every other member is a thin forwarder to those
' helpers or to the MD5, Function, Base64 and NoHack sub-objects of the function helper. Those
' forwarders only work between Sytavex_Net_InitIncludeFiles and Sytavex_Net_UnloadIncludeFiles.
' The shared constants need no helper. Sytavex_Net_Page_Init keeps its request state in the
' untyped page fields i, j, sqle and rse and uses the connection exposed through Conn.
Partial Public Class _Admin_SkinEdit
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Page_Load sets this to the page itself, and Sytavex_Net_InitIncludeFiles copies it into each
    ''' helper before that helper initialises.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    ''' <summary>
    ''' These fields are untyped, so every use is late-bound. In Sytavex_Net_Page_Init, i holds the
    ''' requested template ID, j counts through the kind options, sqle holds the select text and rse
    ''' holds the resulting recordset.
    ''' </summary>
    Public sql, rs, sql_c, rs_c,i, j, sqle, rse, IsSqlDataBase
    Public HttpUrl, SytavexCopyRight, SytavexXMLConfig
    Public DataBaseName, ExtName, SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword
    Public AdminCheckID, AdminCheckUserName, AdminCheckPassWord, AdminCheckIsAdmin, AdminCheckLoginState 'Conn通用的
    ''' <summary>
    ''' Each helper field is Nothing until Sytavex_Net_InitIncludeFiles assigns it.
    ''' </summary>
    Public ASPX_Conn As _Conn
    Public ASPX_Admin_Admin As _Admin_Admin
    Public ASPX_Admin_Function As _Admin_Function
    ''' <summary>
    ''' The helpers are built in a fixed order: connection, then admin, then function. Each follows
    ''' the same create, set host, init sequence. The precondition is that
    ''' Sytavex_Net_Host_Class_Object is already set, as Page_Load does first.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()
        ASPX_Conn = New _Conn
        ' Must come before Sytavex_Net_InitIncludeFiles on the next line. If the order is
        ' swapped, the helper initialises while its host reference is still unset.
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ' Same pattern for the admin helper: it must also receive the host before its own init
        ' runs.
        ASPX_Admin_Admin = New _Admin_Admin
        ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
        ' The function helper is built last. Most forwarders below reach into it or into its
        ' sub-objects ASPX_Inc_MD5, ASPX_Inc_Function, ASPX_Inc_Base64 and ASPX_Inc_NoHack.
        ASPX_Admin_Function = New _Admin_Function
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
    End Sub
    ''' <summary>
    ''' Each helper is unloaded and then its field is cleared. Calling this before
    ''' Sytavex_Net_InitIncludeFiles, or twice, throws NullReferenceException. After it runs,
    ''' every forwarding member below throws.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing
    End Sub
    'MD5加密函数
    Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ' All four round steps only pass their seven arguments by reference to the MD5 sub-object.
        ' Whether a caller's variable changes depends on that sub-object's own parameter
        ' declarations.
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
    '---------------------------------------Inc_Function.aspx里的函数和变量
    Public Function CheckSytavexDomain()
        ' This forwarder and the others below add no checks of their own and return exactly what
        ' the helper returns. Calling any of them before Sytavex_Net_InitIncludeFiles throws
        ' NullReferenceException, because the helper field is still Nothing.
        Return ASPX_Admin_Function.CheckSytavexDomain()  '检查域名是否支持这个产品
    End Function
    Public Function SytavexDomainFree()
        Return ASPX_Admin_Function.SytavexDomainFree()  '定义是否自由域名
    End Function
    Public Function CheckFile(ByRef FilePath)
        Return ASPX_Admin_Function.CheckFile(FilePath)  '检查文件是否支持
    End Function
    Public Function ReadText(ByRef Fileurl, ByRef Charset)   '读取文本文件
        Return ASPX_Admin_Function.ReadText(Fileurl, Charset)
    End Function
    '------------关于组件和组件安装的函数
    Public Property InstalledObjects() As Object
        Get
            ' Reads and writes go straight to the function helper's storage. The page keeps no
            ' copy, so a value set here is what the helper itself sees next.
            InstalledObjects = ASPX_Admin_Function.InstalledObjects
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.InstalledObjects = value
        End Set
    End Property
    Public Function IsObjInstalled(ByRef strClassString)
        Return ASPX_Admin_Function.IsObjInstalled(strClassString)
    End Function
    '----------以下是操作文件夹和文件的函数 需要使用组件
    Public Function CreateDir(ByRef sPATH)  '创建目录
        Return ASPX_Admin_Function.CreateDir(sPATH)
    End Function
    Public Function CreateFolder(ByRef sPATH)  '创建文件夹
        Return ASPX_Admin_Function.CreateFolder(sPATH)
    End Function
    Public Function DelFile(ByRef fPath)   '删除文件
        Return ASPX_Admin_Function.DelFile(fPath)
    End Function
    '-------------------------------其它函数
    Public Function rannumkey(ByRef digits)  '得到随机数，可用于密码
        Return ASPX_Admin_Function.rannumkey(digits)
    End Function
    Public Function FormatDate(ByRef sTime, ByRef Types)
        Return ASPX_Admin_Function.FormatDate(sTime, Types)
    End Function
    Public Function gotTopic(ByRef Sytavex_Net_Str, ByRef strlen)  '将html字符串截取为普通文本
        Return ASPX_Admin_Function.gotTopic(Sytavex_Net_Str, strlen)
    End Function
    Public Function getFileInfo(ByRef FileName)
        Return ASPX_Admin_Function.getFileInfo(FileName)
    End Function
    Public Function getPathList(ByRef pathName)
        Return ASPX_Admin_Function.getPathList(pathName)
    End Function
    Public Function getFileIcons(ByRef Sytavex_Net_Str)
        Return ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
    End Function
    Public Function GetTotalSize(ByRef GetLocal, ByRef Sytavex_Net_GetType)
        Return ASPX_Admin_Function.GetTotalSize(GetLocal, Sytavex_Net_GetType)
    End Function
    Public Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
        Return ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function
    Public Function randomStr(ByRef intLength)   '生成指定位数的随机字符串
        Return ASPX_Admin_Function.randomStr(intLength)
    End Function
    Public Function CopyFiles(ByRef TempSource, ByRef TempEnd)
        Return ASPX_Admin_Function.CopyFiles(TempSource, TempEnd)
    End Function
    Public Function DeleteFiles(ByRef FilePath)   '删除文件
        Return ASPX_Admin_Function.DeleteFiles(FilePath)
    End Function
    '------------检查文件或者目录是否存在
    Public Function FileExist(ByRef FilePath)  '判断目录或者文件是否存在
        Return ASPX_Admin_Function.FileExist(FilePath)
    End Function
    '-----------得到输入的字符替换为相应图片编号的函数
    Public Function DisI(ByRef b)  '得到输入的字符替换为相应图片编号的函数，用于动态密码
        Return ASPX_Admin_Function.DisI(b)
    End Function
    '-----------得到物理目录或者返回根目录
    Public Function RD(ByVal sPath)  '得到物理目录或者返回根目录
        ' RD and Path take sPath ByVal, unlike most neighbours. A caller's variable therefore
        ' cannot be reassigned through these two wrappers.
        Return ASPX_Admin_Function.RD(sPath)
    End Function
    Public Function Path(ByVal sPath)  '得到物理目录或者返回根目录
        Return ASPX_Admin_Function.Path(sPath)
    End Function
    '---------------编码比较函数,用于动密编码
    Public Function bc(ByRef t, ByRef s)  '编码比较函数,用于动密编码
        Return ASPX_Admin_Function.bc(t, s)
    End Function
    Public Function getcode()  '验证码
        Return ASPX_Admin_Function.getcode()
    End Function
    '-----------------发送邮件函数
    Public Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
        Return ASPX_Admin_Function.SendMyMail(mailsend, tomail, title, content)
    End Function
    Public Function PermitLevelIF(ByRef levelstr)  '检查进入当前目录的权限
        Return ASPX_Admin_Function.PermitLevelIF(levelstr)
    End Function
    Public Function LoadHtmlStr(ByRef sPath)
        Return ASPX_Admin_Function.LoadHtmlStr(sPath)
    End Function
    Public Function ReadFile(ByRef filePath, ByRef CharSet)  '读取文本文件
        Return ASPX_Admin_Function.ReadFile(filePath, CharSet)
    End Function
    Public Function showcount(ByRef datatable, ByRef wherestr)
        Return ASPX_Admin_Function.showcount(datatable, wherestr)
    End Function
    Public Function GetContent(ByRef Sytavex_Net_Str, ByRef start, ByRef last, ByRef n)  '没有包括起止字符本身
        Return ASPX_Admin_Function.GetContent(Sytavex_Net_Str, start, last, n)
    End Function
    Public Function addzero(ByRef ID)    '增加零
        Return ASPX_Admin_Function.addzero(ID)
    End Function
    Public Function CheckShowTimes(ByRef TheChar, ByRef TheString)   '计算字符串出现的次数
        Return ASPX_Admin_Function.CheckShowTimes(TheChar, TheString)
    End Function
    Public Function CopyFolders(ByRef fromfile, ByRef tofile)   '复制文件夹及内容
        Return ASPX_Admin_Function.CopyFolders(fromfile, tofile)
    End Function
    Public Function SetArchiveBit(ByRef filepath)    '设置文件属性为存档的函数
        Return ASPX_Admin_Function.SetArchiveBit(filepath)
    End Function
    Public Function ReplaceBadChar(ByRef strChar)  '只允许字母数字下划线
        Return ASPX_Admin_Function.ReplaceBadChar(strChar)
    End Function
    Public Function LShift(ByRef lValue, ByRef iShiftBits)
        ' The bit-level MD5 helpers (shifts, rotation, unsigned add, the F/G/H/I functions, word
        ' conversion) are all forwarded to the MD5 sub-object, not to the function helper itself.
        Return ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
    End Function
    Public Function RShift(ByRef lValue, ByRef iShiftBits)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
    End Function
    Public Function RotateLeft(ByRef lValue, ByRef iShiftBits)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
    End Function
    Public Function AddUnsigned(ByRef lX, ByRef lY)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function
    Public Function md5_F(ByRef x, ByRef y, ByRef z)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x, y, z)
    End Function
    Public Function md5_G(ByRef x, ByRef y, ByRef z)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x, y, z)
    End Function
    Public Function md5_H(ByRef x, ByRef y, ByRef z)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x, y, z)
    End Function
    Public Function md5_I(ByRef x, ByRef y, ByRef z)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x, y, z)
    End Function
    Public Function ConvertToWordArray(ByRef sMessage)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    Public Function WordToHex(ByRef lValue)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function
    Public Function MD5(ByRef sMessage, ByRef stype)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function
    Public Function InStrCheck(cValue, iValue)
        ' Parameters written without ByRef or ByVal default to ByVal in VB.NET. These
        ' ASPX_Inc_Function wrappers therefore pass copies of the caller's references.
        Return ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function
    Public Function CheckRadio(sValue, cValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function
    Public Function MCheckRadio(sValue, cValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function
    Public Function CheckSelect(sValue, cValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function
    Public Function CheckNull(sValue, cValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function
    Public Function CheckIsNo(sValue, isValue, noValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function
    Public Function CheckIsValue(cValue, tValue, isValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function
    Public Function TitleSignIcon(tValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function
    Public Function DiffDay(ByRef sTime)
        Return ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function
    Public Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)  '得到是否是新创建的标志
        Return ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function
    Public Function MyState(ByRef s)  '得到会员状态
        Return ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
    End Function
    Public Function FilterBadWord(ByRef c, ByRef w)        '过滤不良字符、影响布局的标签
        Return ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c, w)
    End Function
    Public Function StopBadWord(ByRef c, ByRef w)
        Return ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c, w)
    End Function
    Public Function StopReg(ByRef c, ByRef w)
        Return ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c, w)
    End Function
    Public Function htmlencode2(ByRef Sytavex_Net_Str)  '只能过滤html,不能对脚本起作用
        Return ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function
    Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        Return ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function
    Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
        ' These Subs return nothing to the page. Any output, message or redirect they produce is
        ' done entirely inside the function helper.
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
    '---inc_base64.aspx
    Public Function Base64Encode(ByVal asContents)
        ' The Base64 routines live on a sub-object of the function helper, so the same init
        ' precondition applies.
        Return ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
    End Function
    Public Function Base64Decode(ByVal asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
    End Function
    Public Property sBASE_64_CHARACTERS() As Object
        Get
            ' This property forwards to the helper's own alphabet field. It is separate from the
            ' shared BASE_64_CHARACTERS literal further down, so changing one does not change the
            ' other.
            sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property
    Public Function strUnicodeLen(ByVal asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
    End Function
    Public Function strUnicode2Ansi(ByVal asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
    End Function
    Public Function strAnsi2Unicode(ByRef asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)  'Ansi转成Unicode
    End Function
    Public Property CSB_NoSqlHack_AllStr() As Object 'Debug用字符串
        Get
            ' All seven CSB_NoSqlHack_* properties read and write the NoHack sub-object's fields
            ' directly. Setting one here changes that sub-object's state for the rest of the
            ' request.
            CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Str() As Object 'SQL阻止注入类型用的特殊字符 |
        Get
            CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlGet() As Object
        Get
            CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlPost() As Object
        Get
            CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Get() As Object
        Get
            CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Post() As Object
        Get
            CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_i() As Object
        Get
            CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
        End Set
    End Property
    '___Public_Inc_Normal.aspx
    Public Property Conn() As Object
        Get
            ' Sytavex_Net_Page_Init binds its ADODB command to this value. The command therefore
            ' uses whatever connection the connection helper holds after its own page init.
            Conn = ASPX_Conn.Conn
        End Get
        Set(ByVal value As Object)
            ASPX_Conn.Conn = value
        End Set
    End Property
    Public Property ConnStr() As Object
        Get
            ConnStr = ASPX_Conn.ConnStr
        End Get
        Set(ByVal value As Object)
            ASPX_Conn.ConnStr = value
        End Set
    End Property
    Public Property DB() As Object
        Get
            DB = ASPX_Conn.DB
        End Get
        Set(ByVal value As Object)
            ASPX_Conn.DB = value
        End Set
    End Property
    Public Function CloseConn()
        ' The return value is whatever the connection helper's CloseConn yields. The page never
        ' closes the connection itself in the shown flow.
        CloseConn = ASPX_Conn.CloseConn
    End Function
    Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs
    End Function
    Public Shared ReadOnly Property CE_Conn()
        Get
            ' Each CE_* and Charsetutf8 property returns an include directive with a CR LF pair on
            ' both sides. They are shared literals with no instance state, so they are readable
            ' even before any helper exists.
            CE_Conn = Chr(13) & Chr(10) & "<!--#include file=""../inc/Conn.aspx""-->" & Chr(13) & Chr(10)
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS()
        Get
            CE_RS = Chr(13) & Chr(10) & "<!--#include file=""../inc/RS.aspx""-->" & Chr(13) & Chr(10)
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO()
        Get
            CE_FSO = Chr(13) & Chr(10) & "<!--#include file=""../inc/FSO.aspx""-->" & Chr(13) & Chr(10)
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP()
        Get
            CE_HTTP = Chr(13) & Chr(10) & "<!--#include file=""../Inc/http.aspx""-->" & Chr(13) & Chr(10)
        End Get
    End Property
    Public Shared ReadOnly Property Charsetutf8()
        Get
            ' Sytavex_Net_Page_Init writes _Inc_Const.Charsetutf8 rather than this class's own
            ' copy of the same text.
            Charsetutf8 = Chr(13) & Chr(10) & "<!--#include file=""../Inc/Charset_utf8.aspx""-->" & Chr(13) & Chr(10)
        End Get
    End Property
    '----inc_md5.aspx
    Public Property o() As Object
        Get
            ' o belongs to the function helper itself, whereas m_lOnBits and m_l2Power belong to
            ' its MD5 sub-object.
            o = ASPX_Admin_Function.o
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.o = value
        End Set
    End Property
    Public Property m_lOnBits() As Object
        Get
            m_lOnBits = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property
    Public Property m_l2Power() As Object
        Get
            m_l2Power = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property
    '----Inc_NoHack.aspx
    Public Property server_v1() As Object
        Get
            ' server_v1 and server_v2 are plain pass-throughs to NoHack sub-object fields, with no
            ' conversion in either direction.
            server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
        End Set
    End Property
    Public Property server_v2() As Object
        Get
            server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
        End Set
    End Property
    Public Shared ReadOnly Property BITS_TO_A_BYTE()
        Get
            ' These are fixed literals, not computed: 8 bits per byte times 4 bytes per word gives
            ' the 32 returned by BITS_TO_A_WORD.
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
            ' The string holds 26 upper-case letters, 26 lower-case letters, 10 digits, then '+',
            ' '/' and the padding '=', which is 65 characters in all.
            BASE_64_CHARACTERS = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/="
        End Get
    End Property
    ''' <summary>
    ''' The order is required. The host must be set before the helpers are built, and the
    ''' helpers must exist before Sytavex_Net_Page_Init, because everything the page calls goes
    ''' through them. The helpers are not unloaded here.
    ''' </summary>
    Protected Overloads Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Sytavex_Net_Host_Class_Object = Me
        Sytavex_Net_InitIncludeFiles()    '初始化所有类
        Sytavex_Net_Page_Init()
    End Sub
    '修改模板: ID= 的模板表单(页面类型、名称、文件名、排序与模板内容); Action=Save&ID= 保存(名称与内容不能为空)
    Public Sub Sytavex_Net_Page_Init()
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' Index 0 is blank so that kinds(j) lines up with ParentID values 1 through 12. The option
        ' loop reads only kinds(1) to kinds(12) of these 13 entries.
        Dim kinds = New String() {"", "Article list", "Article page", "Single page", "Picture list", "Product list", "Product page", "Shop list", "Shop page", "Download list", "Download page", "Job list", "Job page"}
        ' One late-bound ADODB Command serves both the update and the select. Its parameters bind
        ' positionally, in append order, to the ? markers.
        Dim cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        ' Val takes the leading numeric prefix, so "12abc" gives 12 and an empty value gives 0.
        ' CInt then rounds, so "3.6" becomes 4.
        i = CInt(Val(Request.QueryString("ID")))
        ' The comparison is exact and case-sensitive under VB's default binary compare. "save"
        ' therefore falls through to the form display.
        If Request.QueryString("Action") = "Save" Then
            ' Only the name is trimmed. A name of spaces counts as empty, while a template of
            ' spaces passes. Appending "" turns a missing Skinstr field into an empty string
            ' before the test.
            If Trim(Request.Form("SkinName")) = "" Or Request.Form("Skinstr") & "" = "" Then ReturnMsgBox("The name and the template must not be empty.", "")
            ' The parameters must be appended in the order ParentID, SkinName, Skinstr, FName,
            ' Orders, ID to match the markers in this statement.
            cmd.CommandText = "update Sytavex_SkinClass set ParentID=?,SkinName=?,Skinstr=?,FName=?,Orders=? where ID=?"
            ' In ADO's CreateParameter(name, type, direction, size, value), type 3 is adInteger,
            ' 202 is adVarWChar and 203 is adLongVarWChar, and direction 1 is adParamInput.
            cmd.Parameters.Append(cmd.CreateParameter("kind", 3, 1, 4, CInt(Val(Request.Form("ParentID")))))
            cmd.Parameters.Append(cmd.CreateParameter("name", 202, 1, 50, Trim(Request.Form("SkinName"))))
            ' The long-text type with a size of 1000000 is used for the template body, while name
            ' and file name use 50-character variable strings.
            cmd.Parameters.Append(cmd.CreateParameter("str", 203, 1, 1000000, Request.Form("Skinstr") & ""))
            cmd.Parameters.Append(cmd.CreateParameter("fname", 202, 1, 50, Trim(Request.Form("FName"))))
            ' A blank or non-numeric Orders field becomes 0 through Val, and the same applies to
            ' ParentID above.
            cmd.Parameters.Append(cmd.CreateParameter("orders", 3, 1, 4, CInt(Val(Request.Form("Orders")))))
            cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, i))
            cmd.Execute()
            ' After the update, the helper's message box is given SkinList.aspx as its target.
            ReturnMsgBox("Saved.", "SkinList.aspx")
        End If
        ' SkinID is read only for the heading. The other columns refill the form fields that the
        ' save branch writes back.
        sqle = "select ID,SkinID,ParentID,SkinName,Skinstr,FName,Orders from Sytavex_SkinClass where ID=?"
        cmd.CommandText = sqle
        ' The single ? in the select is bound to the same integer ID used for the update.
        cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, i))
        rse = cmd.Execute()
        ' EOF means no row has that ID. A missing or non-numeric ID yields i = 0, which lands here
        ' unless a row with ID 0 exists.
        If rse.EOF Then ReturnMsgBox("No such template.", "SkinList.aspx")
        ' The form posts back to this page with Action=Save and the same ID. The &amp; is HTML for
        ' & inside the attribute, and the browser decodes it before sending.
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Edit template</title></head><body><h3>Edit template " & i & " of skin " & rse("SkinID") & "</h3><form method=""post"" action=""SkinEdit.aspx?Action=Save&amp;ID=" & i & """>")
        Response.Write("<p>Kind: <select name=""ParentID"">")
        ' This writes one option per kind and marks the one equal to the stored ParentID. For
        ' example, ParentID 3 selects "Single page". If the stored value is outside 1 to 12, no
        ' option is marked and the browser submits the first one, value 1.
        For j = 1 To 12
            Response.Write("<option value=""" & j & """" & IIf(CInt(rse("ParentID")) = j, " selected=""selected""", "") & ">" & kinds(j) & "</option>")
        Next
        ' Appending "" turns a database Null into an empty string before HtmlEncode. Encoding
        ' keeps quotes and angle brackets in stored values from breaking the attribute markup.
        Response.Write("</select></p><p>Name: <input type=""text"" name=""SkinName"" value=""" & Server.HtmlEncode(rse("SkinName") & "") & """ /> File name: <input type=""text"" name=""FName"" value=""" & Server.HtmlEncode(rse("FName") & "") & """ />")
        ' Orders is written without encoding, exactly as the recordset returns it.
        Response.Write(" Order: <input type=""text"" name=""Orders"" size=""4"" value=""" & rse("Orders") & """ /></p>")
        ' The template is HTML-encoded inside the textarea. The browser decodes those entities for
        ' display and submission, so an unedited save posts back the stored text unchanged.
        Response.Write("<p>Template:<br /><textarea name=""Skinstr"" rows=""20"" cols=""100"">" & Server.HtmlEncode(rse("Skinstr") & "") & "</textarea></p><p><input type=""submit"" value=""Save"" /></p></form></body></html>")
        ' Only the recordset is closed here. The connection belongs to the connection helper and
        ' is reached through Conn.
        rse.Close()
    End Sub

End Class
