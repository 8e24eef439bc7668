' Serves an admin page that lists, adds, edits and deletes the service QQ numbers kept in the
' Sytavex_ServiceQQ table. On load the page makes itself the host object, creates the connection,
' admin and function modules, and runs each module's init and then its page init. After that it
' reads the Action query value. Most members are pass-throughs that forward calls and property
' access to those modules, so they depend on Sytavex_Net_InitIncludeFiles having run first. A
' write runs a parameterized ADO command and reports through ReturnMsgBox with ServiceQQ.aspx as
' target, and the listing part renders one edit form per row plus an empty add form.
Imports System.Web.UI

Partial Public Class _Admin_ServiceQQ
    Inherits Page

#Region "document All Public Variable"
    ''' <summary>
    ''' Late-bound holder for the host page. Page_Load sets it to Me before anything else, and
    ''' InitIncludeFiles copies it into each module ahead of that module's own init.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    ''' <summary>
    ''' rs, sql and iii are page-level scratch state for the listing in Sytavex_Net_Page_Init: the
    ''' recordset, its query text and the current row ID.
    ''' </summary>
    Public rs
    Public sql
    Public iii
    ''' <summary>
    ''' Holds the raw Action query-string value. Only Add, Edit and Del trigger a write; any other
    ''' value, or none, just renders the list. The comparison is case-sensitive under VB's default
    ''' binary compare, so action=add does not match.
    ''' </summary>
    Public Sytavex_Net_Action
    '###################################################################
    '##                        Define Some Public Variable            ##
    '###################################################################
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
    '定义公用的一些参数
    Public AdminCheckID
    Public AdminCheckUserName
    Public AdminCheckPassWord
    Public AdminCheckIsAdmin
    Public AdminCheckLoginState
#End Region



#Region " document All Class Module Object "


    '########下面是引用的模块或函数########################################
    '调用的函数+数据库连接模块==================================
    Public ASPX_Conn As _Conn
    '调用的公共管理函数==================================
    Public ASPX_Admin_Admin As _Admin_Admin
    '调用的函数模块==================================
    Public ASPX_Admin_Function As _Admin_Function
    '##########################################定义结束

#End Region
    '#################################################################
    '##                   Define Sub Main Begin                     ##
    '#################################################################
    '初始化包含文件
    Public Sub Sytavex_Net_InitIncludeFiles()
        '数据库连接
        ASPX_Conn = New _Conn
        '传递对象+设置连接+打开数据库连接
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ' The host is assigned before the init call, so the module already holds the page
        ' reference when its init runs.
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        '调用的公共管理函数
        ASPX_Admin_Admin = New _Admin_Admin
        '传递对象
        ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ' Same pattern for the admin module. The modules are created in a fixed order, connection
        ' first, and Page_Init later calls their page inits in that same order.
        ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
        '调用的函数模块
        ASPX_Admin_Function = New _Admin_Function
        '传递对象
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ' The function module comes last. The nested members ASPX_Inc_MD5, ASPX_Inc_NoHack,
        ' ASPX_Inc_Base64 and ASPX_Inc_Function are reached through it by the proxies below.
        ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
    End Sub
    '卸载包含文件
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        '数据库操作
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ' Teardown follows init order, and each module is told to unload before its field is
        ' cleared. Calling this before InitIncludeFiles, or a second time, raises a
        ' NullReferenceException on the first module call.
        ASPX_Conn = Nothing
        '调用的公共管理函数
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing
        '调用的函数模块
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing
    End Sub
    '页面Load载入事件
    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '#################################################################
        '##                Start Setting Page Exec                      ##
        '#################################################################
        Sytavex_Net_Host_Class_Object = Me
        ' Init must come before Page_Init, because Page_Init calls each module's page init and
        ' uses Conn, and both need the module fields built here.
        Call Sytavex_Net_InitIncludeFiles()
        Call Sytavex_Net_Page_Init()
    End Sub
    '################################################################
    '##               This Page Sub List Define                    ##
    '################################################################

    '数据库连接变量
    Public Property Conn
        Get
            ' Assigning to the property name sets the return value. The connection lives in
            ' ASPX_Conn, so this throws before Sytavex_Net_InitIncludeFiles runs.
            Conn = ASPX_Conn.Conn
        End Get
        Set(ByVal Value)
            ' The setter stores into the connection module, and the page keeps no connection field
            ' of its own, so every reader of Conn sees the module's value.
            ASPX_Conn.Conn = Value
        End Set
    End Property
    '数据库连接语句
    Public Property ConnStr
        Get
            ' ConnStr and DB likewise have no backing field here; both read and write through
            ' ASPX_Conn.
            ConnStr = ASPX_Conn.ConnStr
        End Get
        Set(ByVal Value)
            ASPX_Conn.ConnStr = Value
        End Set
    End Property
    '返回数据库类型
    Public Property DB
        Get
            DB = ASPX_Conn.DB
        End Get
        Set(ByVal Value)
            ASPX_Conn.DB = Value
        End Set
    End Property
    '关闭数据库连接
    Public Function CloseConn()
        ' CloseConn and CloseRs return whatever the connection module returns. The listing below
        ' closes its own recordset with rs.Close instead of through these.
        CloseConn = ASPX_Conn.CloseConn()
    End Function
    '关闭数据集
    Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs()
    End Function
    '##################################################################
    '##                     数据库错误指向                           ##
    '##################################################################

    Public Shared ReadOnly Property CE_Conn()
        Get
            ' The CE_* properties and Charsetutf8 are Shared, so they can be read without a page
            ' instance, and each returns fixed literal text.
            CE_Conn = "<!--Elmerel-->"
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS()
        Get
            CE_RS = "<!--Elmerel-->"
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO()
        Get
            CE_FSO = "<!--Elmerel-->"
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP()
        Get
            CE_HTTP = "<!--Elmerel-->"
        End Get
    End Property
    ''' <summary>
    ''' The listing writes _Inc_Const.Charsetutf8, not this property, so editing the value here does
    ''' not change the rendered page head.
    ''' </summary>
    Public Shared ReadOnly Property Charsetutf8()
        Get
            Charsetutf8 = "<!--Elmerel-->"
        End Get
    End Property

    '#########################################################
    '##               define md5 Variable                  ##
    '#########################################################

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
    ''' <summary>
    ''' BITS_TO_A_WORD is a literal 32 rather than computed, so it equals BITS_TO_A_BYTE times
    ''' BYTES_TO_A_WORD (8 × 4) only while all three are edited together.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_WORD()
        Get
            BITS_TO_A_WORD = 32
        End Get
    End Property

    Public Shared ReadOnly Property BASE_64_CHARACTERS()
        Get
            BASE_64_CHARACTERS = "<!--Elmerel-->"
        End Get
    End Property
#Region " This base64 modle "

    ''' <summary>
    ''' From here on, these properties keep no state of their own. Each get and set reaches into
    ''' ASPX_Admin_Function or one of its nested modules, so they only work after
    ''' Sytavex_Net_InitIncludeFiles and reflect whatever those modules currently hold.
    ''' </summary>
    Public Property InstalledObjects()
        Get
            Return ASPX_Admin_Function.InstalledObjects
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.InstalledObjects = Value
        End Set
    End Property
    Public Property o()
        Get
            Return ASPX_Admin_Function.o
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.o = Value
        End Set
    End Property
    ''' <summary>
    ''' m_lOnBits and m_l2Power go two levels deep through ASPX_Inc_MD5, so that nested member must
    ''' also be present on the function module.
    ''' </summary>
    Public Property m_lOnBits()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = Value
        End Set
    End Property
    Public Property m_l2Power
        Get
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = Value
        End Set
    End Property
    '###############################################################
    ' Deny unsafe Hacker agent
    '################################################################
    Public Property server_v1
        Get
            ' server_v1, server_v2 and the CSB_NoSqlHack_* properties expose fields of
            ' ASPX_Inc_NoHack. Setting one here changes the module's value for every other reader.
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = Value
        End Set
    End Property
    Public Property server_v2
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_AllStr()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Str()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlGet()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlPost()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Get()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Post()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_i()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = Value
        End Set
    End Property
    '###################################################################
    '##                    define Base64Modle 变量                    ##
    '###################################################################
    Public Property sBASE_64_CHARACTERS()
        Get
            ' This is the instance value held by ASPX_Inc_Base64, separate from the Shared
            ' BASE_64_CHARACTERS literal above; changing one leaves the other as it was.
            Return ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = Value
        End Set
    End Property

#End Region
    ''' <summary>
    ''' The message helpers pass their arguments ByRef to the function module. The string literals
    ''' given by Sytavex_Net_Page_Init go through VB temporaries, so passing them ByRef is allowed.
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
    ''' md5_FF through md5_II take all seven arguments ByRef and pass the same variables on, so any
    ''' write-back the MD5 module makes reaches the original caller.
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
    Public Function CheckSytavexDomain()
        CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain()
    End Function
    Public Function SytavexDomainFree()
        SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree()
    End Function

    ''' <summary>
    ''' The file, folder and string helpers below return the module's result unchanged. They add no
    ''' checks, so empty or missing paths behave exactly as ASPX_Admin_Function handles them.
    ''' </summary>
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
    ''' RD and Path take their argument ByVal, unlike most neighbours, so the module cannot change
    ''' the caller's variable through them.
    ''' </summary>
    Public Function RD(ByVal sPath)
        RD = ASPX_Admin_Function.RD(sPath)
    End Function
    Public Function Path(ByVal sPath)
        Path = ASPX_Admin_Function.Path(sPath)
    End Function
    Function bc(ByRef t, ByRef s)
        bc = ASPX_Admin_Function.bc(t, s)
    End Function
    Function getcode()
        getcode = ASPX_Admin_Function.getcode()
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
    ''' MD5 hands sMessage and stype straight to ASPX_Inc_MD5; what stype selects is decided there.
    ''' </summary>
    Public Function MD5(ByRef sMessage, ByRef stype)
        MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function
    ''' <summary>
    ''' The form-check helpers from ASPX_Inc_Function take ByVal arguments up to TitleSignIcon;
    ''' DiffDay onward switch back to ByRef.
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
    ''' <summary>
    ''' strAnsi2Unicode is the only Base64 wrapper that takes its argument ByRef.
    ''' </summary>
    Function strAnsi2Unicode(ByRef asContents)
        strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function
    '客服QQ: 列表与添加表单; Action=Add 添加, Action=Edit&ID= 修改, Action=Del&ID= 删除(号码不能为空), 之后回到列表
    Public Sub Sytavex_Net_Page_Init()
        ' Module page inits run in creation order on every request, before Action is read, so they
        ' all run ahead of any write.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' For example, ServiceQQ.aspx?Action=Edit&ID=5 enters the write block, while a plain
        ' ServiceQQ.aspx skips straight to rendering.
        Sytavex_Net_Action = Request.QueryString("Action")
        If Sytavex_Net_Action = "Add" Or Sytavex_Net_Action = "Edit" Or Sytavex_Net_Action = "Del" Then
            ' Trim turns a whitespace-only number such as two spaces into an empty string, so it
            ' counts as empty below. The command object is created late-bound through COM.
            Dim QQNum = Trim(Request.Form("QQNum")), cmd = CreateObject("ADODB.Command")
            ' The command runs on the connection held by the connection module, reached through
            ' the Conn property.
            cmd.ActiveConnection = Conn
            If Sytavex_Net_Action = "Del" Then
                ' Del builds only the ID placeholder. The name, number and order fields are not
                ' read into it, and the empty-number check does not apply to it.
                cmd.CommandText = "delete from Sytavex_ServiceQQ where ID=?"
            Else
                If QQNum = "" Then ReturnMsgBox("The QQ number must not be empty.", "")
                ' IIf picks the statement text. ADO binds ? placeholders by position, so the three
                ' Appends below must stay in QQName, QQNum, Orders order to match both statements.
                cmd.CommandText = IIf(Sytavex_Net_Action = "Add", "insert into Sytavex_ServiceQQ (QQName,QQNum,Orders) values (?,?,?)", "update Sytavex_ServiceQQ set QQName=?,QQNum=?,Orders=? where ID=?")
                ' Name and number are text parameters declared with a size of 50. The name is
                ' trimmed the same way as the number.
                cmd.Parameters.Append(cmd.CreateParameter("name", 202, 1, 50, Trim(Request.Form("QQName"))))
                cmd.Parameters.Append(cmd.CreateParameter("num", 202, 1, 50, QQNum))
                ' Val stops at the first non-numeric character and gives 0 for blank input, so
                ' 12abc gives 12 and an empty field gives 0. CInt then rounds halves to even, so
                ' 2.5 becomes 2 and 3.5 becomes 4.
                cmd.Parameters.Append(cmd.CreateParameter("orders", 3, 1, 4, CInt(Val(Request.Form("Orders")))))
            End If
            ' Edit and Del both need the row ID, which comes from the query string rather than the
            ' form. Appending it after the other three puts it on the update's final ?, and a
            ' missing ID becomes 0 through Val.
            If Sytavex_Net_Action <> "Add" Then cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, CInt(Val(Request.QueryString("ID")))))
            cmd.Execute()
            ' The target is this same list page, so a completed write returns to the listing.
            ReturnMsgBox("Saved.", "ServiceQQ.aspx")
        End If
        ' The charset text comes from _Inc_Const, not from this class's Charsetutf8 property.
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Service QQ numbers</title></head><body><h3>Service QQ numbers</h3>")
        ' Sorting by Orders and then ID gives ties a stable order: two rows with Orders 0 show ID
        ' 3 before ID 7.
        sql = "select ID,QQName,QQNum,Orders from Sytavex_ServiceQQ order by Orders,ID"
        ' Conn.Execute returns an open recordset. An empty table is at EOF at once, so the loop
        ' writes nothing and only the add form follows.
        rs = Conn.Execute(sql)
        Do While Not rs.EOF
            iii = rs("ID")
            ' Each row gets its own form whose action carries the row ID, so Save posts the edited
            ' fields with Action=Edit and that ID. The & "" turns a DBNull column into an empty
            ' string before HtmlEncode.
            Response.Write("<form method=""post"" action=""ServiceQQ.aspx?Action=Edit&amp;ID=" & iii & """><p>" & iii & ": Name: <input type=""text"" name=""QQName"" value=""" & Server.HtmlEncode(rs("QQName") & "") & """ />")
            Response.Write(" QQ: <input type=""text"" name=""QQNum"" value=""" & Server.HtmlEncode(rs("QQNum") & "") & """ />")
            ' The Delete link sends Action=Del in the query string with no form fields, which
            ' matches the Del branch needing only the ID.
            Response.Write(" Order: <input type=""text"" name=""Orders"" size=""4"" value=""" & rs("Orders") & """ /> <input type=""submit"" value=""Save"" /> <a href=""ServiceQQ.aspx?Action=Del&amp;ID=" & iii & """>Delete</a></p></form>")
            ' MoveNext must stay inside the loop, or EOF never becomes true.
            rs.MoveNext()
        Loop
        ' Only the recordset is closed here; the connection is left to the connection module.
        rs.Close()
        ' The add form posts Action=Add with no ID and defaults Orders to 0, the same value Val
        ' would give for a blank field.
        Response.Write("<form method=""post"" action=""ServiceQQ.aspx?Action=Add""><p>New number: Name: <input type=""text"" name=""QQName"" /> QQ: <input type=""text"" name=""QQNum"" />")
        Response.Write(" Order: <input type=""text"" name=""Orders"" size=""4"" value=""0"" /> <input type=""submit"" value=""Add"" /></p></form></body></html>")
    End Sub

End Class
