' Renders an administrator's order list as an HTML page, with links that filter by order state and
' a pager that shows twelve orders at a time. On load the page makes itself the host object,
' creates four helper objects and gives each that host, then has three of them run their own page
' setup before it queries orders through an ADODB command. Most of the class forwards properties
' and calls to those helpers so that page code can use them by short names. Each forwarder reads
' its helper field at the moment it is called, so it only works while that helper exists. The
' query text, the record set, the page counters and the current row ID live in shared public
' fields that Sytavex_Net_Page_Init fills and reads as it writes the table.
Imports System.Web.UI

Partial Public Class _Admin_OrderList
    Inherits Page

    ''' <summary>
    ''' Rows per page. It sets the record set's PageSize, bounds the row loop and is passed to
    ''' ShowPage; with 30 orders and page=2 (and Num at least 2), records 13 to 24 are written.
    ''' </summary>
    Public Const Max As Integer = 12
    ''' <summary>
    ''' These fields are late-bound Object fields. Sytavex_Net_Page_Init uses sql, sqlcon, rs,
    ''' Total, P, Num and i as its working state. i first counts the state links and then holds the
    ''' current order ID, so after the page runs it holds the last order written.
    ''' </summary>
    Public sql, rs, i, P, Total, Num, sqlcon, IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig, DataBaseName, ExtName, SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword, AdminCheckID, AdminCheckUserName, AdminCheckPassWord, AdminCheckIsAdmin, AdminCheckLoginState
    ''' <summary>
    ''' Set to the page itself in Page_Load and copied into each helper while
    ''' Sytavex_Net_InitIncludeFiles runs.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    ''' <summary>
    ''' The four helpers stay Nothing until Sytavex_Net_InitIncludeFiles runs, and every forwarding
    ''' member below dereferences one of them, so calling one before Page_Load has created them
    ''' throws NullReferenceException.
    ''' </summary>
    Public ASPX_Conn As _Conn
    Public ASPX_Admin_Admin As _Admin_Admin
    Public ASPX_Admin_Function As _Admin_Function
    Public ASPX_Admin_Page As _Admin_Page

    ''' <summary>
    ''' Helpers are built one at a time in a fixed order: connection, admin, function, pager. Each
    ''' is fully initialised before the next is created.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()


        ASPX_Conn = New _Conn
        ' The host is handed over before the helper's own init call, so that init can already
        ' reach the host.
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()

        ASPX_Admin_Admin = New _Admin_Admin
        ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()

        ASPX_Admin_Function = New _Admin_Function
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()

        ASPX_Admin_Page = New _Admin_Page
        ASPX_Admin_Page.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Page.Sytavex_Net_InitIncludeFiles()

    End Sub

    Public Sub Sytavex_Net_UnloadIncludeFiles()


        ' Call this only after Sytavex_Net_InitIncludeFiles has run to the end. A helper that is
        ' still Nothing makes its Unload call throw NullReferenceException and leaves the later
        ' helpers loaded. Once this has run, every forwarding member on the page throws until the
        ' helpers are created again.
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing

        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing

        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing

        ASPX_Admin_Page.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Page = Nothing

    End Sub

    ''' <summary>
    ''' Conn, ConnStr and DB hold no value of their own. Reads and writes go straight to ASPX_Conn,
    ''' so a value set through the page is the value the helper sees. Conn is the connection the
    ''' order query's command is bound to.
    ''' </summary>
    Public Property Conn()
        Get
            Conn = ASPX_Conn.Conn
        End Get
        Set(value)
            ASPX_Conn.Conn = value
        End Set
    End Property
    Public Property ConnStr()
        Get
            ConnStr = ASPX_Conn.ConnStr
        End Get
        Set(value)
            ASPX_Conn.ConnStr = value
        End Set
    End Property
    Public Property DB()
        Get
            DB = ASPX_Conn.DB
        End Get
        Set(value)
            ASPX_Conn.DB = value
        End Set
    End Property
    ''' <summary>
    ''' Returns whatever the connection helper returns. The order list closes its own record set
    ''' directly with rs.Close rather than through CloseRs.
    ''' </summary>
    Public Function CloseConn()

        CloseConn = ASPX_Conn.CloseConn()

    End Function
    Public Function CloseRs()

        CloseRs = ASPX_Conn.CloseRs()

    End Function

    ''' <summary>
    ''' The Shared constants return fixed integers and touch no helper, so they can be read through
    ''' the class name even before a page instance or its helpers exist.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn
        Get
            CE_Conn = 601358
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS
        Get
            CE_RS = 601394
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO
        Get
            CE_FSO = 601428
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP
        Get
            CE_HTTP = 601484
        End Get
    End Property
    ''' <summary>
    ''' The order page's header writes _Inc_Const.Charsetutf8, not this property.
    ''' </summary>
    Public Shared ReadOnly Property Charsetutf8
        Get
            Charsetutf8 = 601522
        End Get
    End Property

    '转换数字为二进制值 
    Public Shared ReadOnly Property BITS_TO_A_BYTE
        Get
            BITS_TO_A_BYTE = 8
        End Get
    End Property
    '转换单词到字节 
    Public Shared ReadOnly Property BYTES_TO_A_WORD
        Get
            BYTES_TO_A_WORD = 4
        End Get
    End Property
    '转换单词到Bit
    Public Shared ReadOnly Property BITS_TO_A_WORD
        Get
            ' Equals BITS_TO_A_BYTE times BYTES_TO_A_WORD: 8 × 4 = 32.
            BITS_TO_A_WORD = 32
        End Get
    End Property
    '定义值为任意的64个ASCII码字符。
    Public Shared ReadOnly Property BASE_64_CHARACTERS
        Get
            BASE_64_CHARACTERS = 601664
        End Get
    End Property

    ''' <summary>
    ''' InstalledObjects and o live on ASPX_Admin_Function; the page only forwards reads and writes
    ''' to them.
    ''' </summary>
    Public Property InstalledObjects
        Get
            InstalledObjects = ASPX_Admin_Function.InstalledObjects
        End Get
        Set(value)
            ASPX_Admin_Function.InstalledObjects = value
        End Set
    End Property
    Public Property o
        Get
            o = ASPX_Admin_Function.o
        End Get
        Set(value)
            ASPX_Admin_Function.o = value
        End Set
    End Property
    ''' <summary>
    ''' m_lOnBits and m_l2Power go two levels deep, through ASPX_Admin_Function and then its
    ''' ASPX_Inc_MD5 member, so both objects must exist for these to work.
    ''' </summary>
    Public Property m_lOnBits
        Get
            m_lOnBits = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property
    Public Property m_l2Power
        Get
            m_l2Power = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property

    ''' <summary>
    ''' These values belong to ASPX_Admin_Function's ASPX_Inc_NoHack member. Writing one here
    ''' changes the state that every other user of that helper sees during the same page run.
    ''' </summary>
    Public Property server_v1()
        Get
            server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
        End Set
    End Property
    Public Property server_v2()
        Get
            server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_AllStr()
        Get
            CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Str()
        Get
            CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlGet()
        Get
            CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlPost()
        Get
            CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Get()
        Get
            CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Post()
        Get
            CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_i()
        Get
            CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
        End Set
    End Property

    ''' <summary>
    ''' This instance value held by ASPX_Inc_Base64 is separate from the Shared BASE_64_CHARACTERS
    ''' above, which is a fixed number on the page class.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS()
        Get
            sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property




    ''' <summary>
    ''' These forwarders pass their arguments ByRef, so if the helper reassigns message or gourl,
    ''' the caller's variable changes as well.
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
    ''' The round helpers take a and the other arguments ByRef, so whatever the helper stores in a
    ''' comes back in the caller's variable.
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
    ''' Each forwarder returns the helper's result unchanged.
    ''' </summary>
    Public Function CheckSytavexDomain()
        CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain()
    End Function
    Public Function SytavexDomainFree()
        SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree()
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

    '处理时间函数
    Public Function DisI(ByRef b)
        DisI = ASPX_Admin_Function.DisI(b)
    End Function
    '删除指定文件夹下所有文件.
    Public Function RD(ByVal sPath)
        ' Unlike most forwarders here, RD and Path take the path ByVal, so the helper cannot
        ' change the caller's variable.
        RD = ASPX_Admin_Function.RD(sPath)
    End Function
    '返回正确的路径及文件名
    Public Function Path(ByVal sPath)
        Path = ASPX_Admin_Function.Path(sPath)
    End Function
    Public Function bc(ByRef t, ByRef s)
        bc = ASPX_Admin_Function.bc(t, s)
    End Function
    Public Function getcode()
        getcode = ASPX_Admin_Function.getcode()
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

    Public Function LShift(ByRef lValue, ByRef iShiftBits)
        LShift = ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
    End Function

    '逻辑右移操作
    Public Function RShift(ByRef lValue, ByRef iShiftBits)
        RShift = ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
    End Function

    '执行循环左移操作 
    Public Function RotateLeft(ByRef lValue, ByRef iShiftBits)
        RotateLeft = ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
    End Function

    ''' <summary>
    ''' The MD5 forwarders all go through ASPX_Admin_Function.ASPX_Inc_MD5, the same inner object
    ''' that holds m_lOnBits and m_l2Power.
    ''' </summary>
    Public Function AddUnsigned(ByRef lX, ByRef lY)
        AddUnsigned = ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function
    '定义辅助函数（非线性函数） F(x,y,z)=(xAndy)Or(NotxAndz)
    Public Function md5_F(ByRef x, ByRef y, ByRef z)
        md5_F = ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x, y, z)
    End Function
    '定义辅助函数（非线性函数） G(x,y,z)=(xAndz)Or(yAndNotz)
    Public Function md5_G(ByRef x, ByRef y, ByRef z)
        md5_G = ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x, y, z)
    End Function
    '定义辅助函数（非线性函数） H(x,y,z)=(xXoryXorz)
    Public Function md5_H(ByRef x, ByRef y, ByRef z)
        md5_H = ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x, y, z)
    End Function
    Public Function md5_I(ByRef x, ByRef y, ByRef z)
        md5_I = ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x, y, z)
    End Function

    '将字符串转换为字级数组 
    Public Function ConvertToWordArray(ByRef sMessage)
        ConvertToWordArray = ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    '将一个整数转换为表示十六进制值的字符串（MD5的结果）
    Public Function WordToHex(ByRef lValue)
        WordToHex = ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function

    '主函数，MD5加密
    Public Function MD5(ByRef sMessage, ByRef stype)
        MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function


    '检查原子内容
    Public Function InStrCheck(cValue, iValue)
        ' Parameters with no modifier are ByVal in VB.NET, so these ASPX_Inc_Function forwarders
        ' cannot reassign the caller's arguments, unlike the ByRef forwarders around them.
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


    '标题前加特殊符号
    Public Function TitleSignIcon(tValue)
        TitleSignIcon = ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function
    '相差天数
    Public Function DiffDay(ByRef sTime)
        DiffDay = ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function
    'New标记
    Public Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
        IsNewIcon = ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function
    '状态变量 1:不能使用HTML 2:不能使用UBB标签 3:是否过滤脏话 '0为不检查过滤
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
    ''' The Base64 forwarders call ASPX_Inc_Base64, the object that also holds sBASE_64_CHARACTERS.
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
    Public Function strAnsi2Unicode(ByRef asContents)
        strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function

    Public Function ShowPage(ByRef Total, ByRef Max, ByRef P, ByRef Num)
        ' The page's Total, P and Num fields are passed by reference, so anything ShowPage stores
        ' in P or Num is what the AbsolutePage clamp later uses. Max is a constant, so only a
        ' temporary copy is passed. Inside this function the parameter names hide the class fields
        ' of the same names.
        ShowPage = ASPX_Admin_Page.ShowPage(Total, Max, P, Num)
    End Function




    '订单列表: State 为空时列出全部, 否则只列该状态(0 新订单, 1 已确认, 2 已发货, 3 已完成, 4 已取消); 每页 Max 条
    Public Sub Sytavex_Net_Page_Init()
        ' The helpers' own page setup runs in this order before Conn is read for the command.
        ' ASPX_Admin_Page gets no page-setup call here.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' Appending "" turns a missing State key into "", which selects the unfiltered list. The
        ' array index of each label matches the numeric state value used in the filter links.
        Dim States = Split("New|Confirmed|Shipped|Finished|Cancelled", "|"), State = Request.QueryString("State") & ""
        ' A late-bound ADODB Command is used so that the state filter reaches the database only as
        ' a parameter value.
        Dim cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        sqlcon = ""
        If State <> "" Then
            ' sqlcon is only ever one of two fixed strings, so no request text enters the SQL. The
            ' ? is bound by position to the single parameter appended next.
            sqlcon = " where o.State=?"
            ' In ADO, type 3 is adInteger and direction 1 is adParamInput, with a size of 4. Val
            ' turns "2" into 2 and "2abc" into 2, and a non-numeric value becomes 0, which filters
            ' to state 0.
            cmd.Parameters.Append(cmd.CreateParameter("state", 3, 1, 4, Val(State)))
        End If
        ' The newest orders come first by ID. The left join keeps orders whose MemberID matches no
        ' member row; their UserName is empty.
        sql = "select o.ID,o.OrderNo,o.TrueName,o.TotalPrice,o.State,o.AddTime,m.UserName from Sytavex_Order o left join Sytavex_Member m on o.MemberID=m.ID" & sqlcon & " order by o.ID desc"
        cmd.CommandText = sql
        rs = cmd.Execute()
        ' Total is the record count that is passed to ShowPage. A Total of 0 skips the paging
        ' setup below.
        Total = rs.RecordCount
        ' Appending "" turns a missing page key into ""; that value, or any non-numeric one, gives
        ' 0, which the clamp below raises to page 1.
        P = Val(Request.QueryString("page") & "")
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Orders</title></head><body><p>State: <a href=""OrderList.aspx"">All</a>")
        ' UBound is 4, so five links are written, State=0 through State=4, each labelled from
        ' States.
        For i = 0 To UBound(States)
            Response.Write(" | <a href=""OrderList.aspx?State=" & i & """>" & States(i) & "</a>")
        Next
        ' ShowPage is called after the filter links and before the table, so its output appears
        ' above the order rows.
        Response.Write("</p><p>" & ShowPage(Total, Max, P, Num) & "</p><table border=""1""><tr><th>ID</th><th>Order no.</th><th>Member</th><th>Name</th><th>Total</th><th>State</th><th>Date</th><th></th></tr>")
        ' Paging is only applied when there are rows. With none, the loop below meets EOF at once
        ' and only the table header is written.
        If Total > 0 Then
            rs.PageSize = Max
            ' The requested page is clamped into 1..Num. For example, P=0 gives 1, P=9 with Num=5
            ' gives 5, and P=3 with Num=5 gives 3. IIf evaluates both branches, which is harmless
            ' here because each is a plain value.
            rs.AbsolutePage = IIf(P < 1, 1, IIf(P > Num, Num, P))
        End If
        ' Writes at most Max rows and stops early at EOF, which on the last page may come after
        ' fewer than Max rows.
        For n = 1 To Max
            If rs.EOF Then Exit For
            ' The ID goes into the first cell and into the OrderShow.aspx link at the end of the
            ' row.
            i = rs("ID")
            ' Text columns are HTML-encoded, and appending "" gives HtmlEncode a string even when
            ' the left join finds no member. TotalPrice is shown with two decimals and no digit
            ' grouping, so 1234.5 becomes "1234.50".
            Response.Write("<tr><td>" & i & "</td><td>" & Server.HtmlEncode(rs("OrderNo") & "") & "</td><td>" & Server.HtmlEncode(rs("UserName") & "") & "</td><td>" & Server.HtmlEncode(rs("TrueName") & "") & "</td><td>" & FormatNumber(Val(rs("TotalPrice") & ""), 2, , , TriState.False))
            ' The numeric state picks its label, so 2 gives "Shipped". The lookup relies on State
            ' holding 0 to 4, the five entries of States. AddTime is written in its default text
            ' form.
            Response.Write("</td><td>" & States(Val(rs("State") & "")) & "</td><td>" & rs("AddTime") & "</td><td><a href=""OrderShow.aspx?ID=" & i & """>Open</a></td></tr>")
            rs.MoveNext()
        Next
        ' The record set is closed once the last row of the page has been written.
        rs.Close()
        Response.Write("</table></body></html>")
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        ' The host must be set before the helpers are created. Sytavex_Net_InitIncludeFiles copies
        ' this field into each helper at the moment it runs, so swapping these two lines would
        ' hand every helper Nothing.
        Sytavex_Net_Host_Class_Object = Me
        Sytavex_Net_InitIncludeFiles()
        ' This runs only after every helper exists, because its first steps call into ASPX_Conn,
        ' ASPX_Admin_Admin and ASPX_Admin_Function.
        Sytavex_Net_Page_Init()

    End Sub

End Class
