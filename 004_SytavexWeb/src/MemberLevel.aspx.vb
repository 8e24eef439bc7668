' Renders the admin member-level page: it lists every row of Sytavex_MemberLevel with an inline
' edit form, the number of members at that level and a delete link, then adds a form for creating
' a new level. Page_Load makes the page its own host, builds the _Conn, _Admin_Admin and
' _Admin_Function modules, then runs Sytavex_Net_Page_Init, which initialises each module and
' writes the HTML straight to the response. Almost every other member is a one-line pass-through
' to one of those modules, or to the MD5, NoHack, Base64 and function objects reached through
' ASPX_Admin_Function, so these members work only while the modules exist. The Shared read-only
' properties return fixed literals and need neither a module nor a page instance.
Partial Public Class _Admin_MemberLevel
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Host object handed to every module in Sytavex_Net_InitIncludeFiles. It stays Nothing until
    ''' Page_Load assigns this page, so a module created before that would receive Nothing.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    ''' <summary>
    ''' Declared without a type, so each of these is Object and every use of it is late-bound; sql,
    ''' rs and i are the working variables of the listing loop in Sytavex_Net_Page_Init.
    ''' </summary>
    Public sql, rs, iii, i, IsSqlDataBase
    Public HttpUrl
    Public SytavexCopyRight
    Public SytavexXMLConfig
    Public DataBaseName
    Public ExtName
    Public SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword
    Public AdminCheckID, AdminCheckUserName, AdminCheckPassWord, AdminCheckIsAdmin, AdminCheckLoginState
    ''' <summary>
    ''' The three modules are created in Sytavex_Net_InitIncludeFiles. Every forwarding member below
    ''' dereferences them, so using one before that call, or after Sytavex_Net_UnloadIncludeFiles,
    ''' throws NullReferenceException.
    ''' </summary>
    Public ASPX_Conn As _Conn
    Public ASPX_Admin_Admin As _Admin_Admin
    Public ASPX_Admin_Function As _Admin_Function

    ''' <summary>
    ''' Modules are built in the order _Conn, _Admin_Admin, _Admin_Function, and each is given the
    ''' host value the page holds at this moment.
    ''' </summary>
    Public Overloads Sub Sytavex_Net_InitIncludeFiles()
        ASPX_Conn = New _Conn
        ' The host is assigned before the module's own init call below, so that call already sees
        ' it.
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
    ''' Each module is unloaded and its reference dropped. The fields are not checked for Nothing,
    ''' so a second call, or a call without a prior Sytavex_Net_InitIncludeFiles, throws
    ''' NullReferenceException.
    ''' </summary>
    Public Overloads Sub Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing
    End Sub

    ''' <summary>
    ''' Reads and writes go straight to ASPX_Conn.Conn and the page keeps no copy, so whatever is
    ''' stored here is the object Sytavex_Net_Page_Init runs its query against.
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
    ''' Like Conn, this stores nothing on the page; a value set here lives only in ASPX_Conn.
    ''' </summary>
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
    ''' Returns whatever ASPX_Conn.CloseConn returns, with nothing done before or after it.
    ''' </summary>
    Public Overloads Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn()
    End Function

    ''' <summary>
    ''' Closes through ASPX_Conn, which is separate from the rs field the listing loop closes
    ''' directly.
    ''' </summary>
    Public Overloads Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs()
    End Function


    ''' <summary>
    ''' The CE_ values are fixed COM ProgID strings; being Shared and constant, they can be read
    ''' before Sytavex_Net_InitIncludeFiles runs or after the modules are unloaded.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn()
        Get
            CE_Conn = "ADODB.Connection"
        End Get
    End Property

    Public Shared ReadOnly Property CE_RS()
        Get
            CE_RS = "adodb.recordset"
        End Get
    End Property

    Public Shared ReadOnly Property CE_FSO()
        Get
            CE_FSO = "Scripting.FileSystemObject"
        End Get
    End Property

    Public Shared ReadOnly Property CE_HTTP()
        Get
            CE_HTTP = "Microsoft.XMLHTTP"
        End Get
    End Property

    Public Shared ReadOnly Property Charsetutf8()
        Get
            Charsetutf8 = "Scripting.Dictionary"
        End Get
    End Property

    ''' <summary>
    ''' The three size constants are related but written as separate literals: BITS_TO_A_BYTE times
    ''' BYTES_TO_A_WORD gives BITS_TO_A_WORD, 8 × 4 = 32, so changing one does not update the
    ''' others.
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
    ''' The standard Base64 alphabet, where a character's position is its 6-bit value: index 0 is A,
    ''' 25 is Z, 26 is a, 52 is 0, 62 is + and 63 is /.
    ''' </summary>
    Public Shared ReadOnly Property BASE_64_CHARACTERS()
        Get
            BASE_64_CHARACTERS = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/"
        End Get
    End Property

    ''' <summary>
    ''' Forwarded to the function module, so it follows the same lifetime rule as the module fields.
    ''' </summary>
    Public Property InstalledObjects()
        Get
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

    ''' <summary>
    ''' This property and the ones after it reach one level deeper, through objects exposed by
    ''' ASPX_Admin_Function, so they fail if either that module or the nested object is Nothing.
    ''' </summary>
    Public Property m_lOnBits()
        Get
            m_lOnBits = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property

    Public Property m_l2Power()
        Get
            m_l2Power = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property

    ''' <summary>
    ''' server_v1 through CSB_NoSqlHack_i all forward to the same ASPX_Inc_NoHack object; none of
    ''' these values is stored on the page.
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
    ''' This differs from the Shared BASE_64_CHARACTERS above: it is instance state on
    ''' ASPX_Inc_Base64 and can be changed through the setter, while the Shared property always
    ''' returns its literal.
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
    ''' The Return* subs hand their ByRef arguments straight on, so if the module method also takes
    ''' a parameter ByRef and changes it, the caller's own variable changes too.
    ''' </summary>
    Public Overloads Sub ReturnMsgBox(ByRef message, ByRef gourl)
        ASPX_Admin_Function.ReturnMsgBox(message, gourl)
    End Sub

    Public Overloads Sub ReturnNoBox(ByRef gourl)
        ASPX_Admin_Function.ReturnNoBox(gourl)
    End Sub

    Public Overloads Sub ReturnHtmlInfo(ByRef title, ByRef info, ByRef gourl)
        ASPX_Admin_Function.ReturnHtmlInfo(title, info, gourl)
    End Sub

    Public Overloads Sub ReturnHtmlInfo2(ByRef title, ByRef info)
        ASPX_Admin_Function.ReturnHtmlInfo2(title, info)
    End Sub

    Public Overloads Sub ReturnErrMessage(ByRef title, ByRef info)
        ASPX_Admin_Function.ReturnErrMessage(title, info)
    End Sub

    ''' <summary>
    ''' All seven round arguments are forwarded ByRef, so any argument the MD5 object updates in
    ''' place comes back to the caller's variables.
    ''' </summary>
    Public Overloads Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
    End Sub

    Public Overloads Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
    End Sub

    Public Overloads Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
    End Sub

    Public Overloads Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
    End Sub

    ''' <summary>
    ''' From here on, each function returns the callee's result unchanged, as an untyped Object.
    ''' </summary>
    Public Overloads Function CheckSytavexDomain()
        CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain()
    End Function

    Public Overloads Function SytavexDomainFree()
        SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree()
    End Function

    Public Overloads Function CheckFile(ByRef FilePath)
        CheckFile = ASPX_Admin_Function.CheckFile(FilePath)
    End Function

    Public Overloads Function ReadText(ByRef Fileurl, ByRef Charset)
        ReadText = ASPX_Admin_Function.ReadText(Fileurl, Charset)
    End Function

    Public Overloads Function IsObjInstalled(ByRef strClassString)
        IsObjInstalled = ASPX_Admin_Function.IsObjInstalled(strClassString)
    End Function

    Public Overloads Function CreateDir(ByRef sPATH)
        CreateDir = ASPX_Admin_Function.CreateDir(sPATH)
    End Function

    Public Overloads Function CreateFolder(ByRef sPATH)
        CreateFolder = ASPX_Admin_Function.CreateFolder(sPATH)
    End Function

    Public Overloads Function DelFile(ByRef fPath)
        DelFile = ASPX_Admin_Function.DelFile(fPath)
    End Function

    Public Overloads Function rannumkey(ByRef digits)
        rannumkey = ASPX_Admin_Function.rannumkey(digits)
    End Function

    Public Overloads Function FormatDate(ByRef sTime, ByRef Types)
        FormatDate = ASPX_Admin_Function.FormatDate(sTime, Types)
    End Function

    Public Overloads Function gotTopic(ByRef Sytavex_Net_Str, ByRef strlen)
        gotTopic = ASPX_Admin_Function.gotTopic(Sytavex_Net_Str, strlen)
    End Function

    Public Overloads Function getFileInfo(ByRef FileName)
        getFileInfo = ASPX_Admin_Function.getFileInfo(FileName)
    End Function

    Public Overloads Function getPathList(ByRef pathName)
        getPathList = ASPX_Admin_Function.getPathList(pathName)
    End Function

    Public Overloads Function getFileIcons(ByRef Sytavex_Net_Str)
        getFileIcons = ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
    End Function

    Public Overloads Function GetTotalSize(ByRef GetLocal, ByRef Sytavex_Net_GetType)
        GetTotalSize = ASPX_Admin_Function.GetTotalSize(GetLocal, Sytavex_Net_GetType)
    End Function

    Public Overloads Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
        DateToStr = ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function

    Public Overloads Function randomStr(ByRef intLength)
        randomStr = ASPX_Admin_Function.randomStr(intLength)
    End Function

    Public Overloads Function CopyFiles(ByRef TempSource, ByRef TempEnd)
        CopyFiles = ASPX_Admin_Function.CopyFiles(TempSource, TempEnd)
    End Function

    Public Overloads Function DeleteFiles(ByRef FilePath)
        DeleteFiles = ASPX_Admin_Function.DeleteFiles(FilePath)
    End Function

    Public Overloads Function FileExist(ByRef FilePath)
        FileExist = ASPX_Admin_Function.FileExist(FilePath)
    End Function

    Public Overloads Function DisI(ByRef b)
        DisI = ASPX_Admin_Function.DisI(b)
    End Function

    ''' <summary>
    ''' RD and Path take their argument ByVal, unlike most of their neighbours, so the callee can
    ''' never change the caller's variable through them.
    ''' </summary>
    Public Overloads Function RD(ByVal sPath)
        RD = ASPX_Admin_Function.RD(sPath)
    End Function

    Public Overloads Function Path(ByVal sPath)
        Path = ASPX_Admin_Function.Path(sPath)
    End Function

    ''' <summary>
    ''' bc and getcode are forwarded without any checking or conversion at the page level.
    ''' </summary>
    Public Overloads Function bc(ByRef t, ByRef s)
        bc = ASPX_Admin_Function.bc(t, s)
    End Function
    Public Overloads Function getcode()
        getcode = ASPX_Admin_Function.getcode()
    End Function

    ''' <summary>
    ''' All four mail arguments pass through ByRef, with no checking on the page.
    ''' </summary>
    Public Overloads Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
        SendMyMail = ASPX_Admin_Function.SendMyMail(mailsend, tomail, title, content)
    End Function

    ''' <summary>
    ''' The level string is forwarded as given; this page adds no rule of its own about levels.
    ''' </summary>
    Public Overloads Function PermitLevelIF(ByRef levelstr)
        PermitLevelIF = ASPX_Admin_Function.PermitLevelIF(levelstr)
    End Function

    Public Overloads Function LoadHtmlStr(ByRef sPath)
        LoadHtmlStr = ASPX_Admin_Function.LoadHtmlStr(sPath)
    End Function

    Public Overloads Function ReadFile(ByRef filePath, ByRef CharSet)
        ReadFile = ASPX_Admin_Function.ReadFile(filePath, CharSet)
    End Function

    Public Overloads Function showcount(ByRef datatable, ByRef wherestr)
        showcount = ASPX_Admin_Function.showcount(datatable, wherestr)
    End Function

    Public Overloads Function GetContent(ByRef Sytavex_Net_Str, ByRef start, ByRef last, ByRef n)
        GetContent = ASPX_Admin_Function.GetContent(Sytavex_Net_Str, start, last, n)
    End Function

    Public Overloads Function addzero(ByRef ID)
        addzero = ASPX_Admin_Function.addzero(ID)
    End Function

    Public Overloads Function CheckShowTimes(ByRef TheChar, ByRef TheString)
        CheckShowTimes = ASPX_Admin_Function.CheckShowTimes(TheChar, TheString)
    End Function

    Public Overloads Function CopyFolders(ByRef fromfile, ByRef tofile)
        CopyFolders = ASPX_Admin_Function.CopyFolders(fromfile, tofile)
    End Function

    Public Overloads Function SetArchiveBit(ByRef filepath)
        SetArchiveBit = ASPX_Admin_Function.SetArchiveBit(filepath)
    End Function

    Public Overloads Function ReplaceBadChar(ByRef strChar)
        ReplaceBadChar = ASPX_Admin_Function.ReplaceBadChar(strChar)
    End Function

    ''' <summary>
    ''' The shift, rotate, add and round-function helpers forward to the MD5 object, the same one
    ''' behind m_lOnBits and m_l2Power.
    ''' </summary>
    Public Overloads Function LShift(ByRef lValue, ByRef iShiftBits)
        LShift = ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
    End Function

    Public Overloads Function RShift(ByRef lValue, ByRef iShiftBits)
        RShift = ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
    End Function

    Public Overloads Function RotateLeft(ByRef lValue, ByRef iShiftBits)
        RotateLeft = ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
    End Function

    Public Overloads Function AddUnsigned(ByRef lX, ByRef lY)
        AddUnsigned = ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function

    Public Overloads Function md5_F(ByRef x, ByRef y, ByRef z)
        md5_F = ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x, y, z)
    End Function

    Public Overloads Function md5_G(ByRef x, ByRef y, ByRef z)
        md5_G = ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x, y, z)
    End Function

    Public Overloads Function md5_H(ByRef x, ByRef y, ByRef z)
        md5_H = ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x, y, z)
    End Function

    Public Overloads Function md5_I(ByRef x, ByRef y, ByRef z)
        md5_I = ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x, y, z)
    End Function

    Public Overloads Function ConvertToWordArray(ByRef sMessage)
        ConvertToWordArray = ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function

    Public Overloads Function WordToHex(ByRef lValue)
        WordToHex = ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function

    ''' <summary>
    ''' Both the message and stype are passed through ByRef to the MD5 object, and its result is
    ''' returned unchanged.
    ''' </summary>
    Public Overloads Function MD5(ByRef sMessage, ByRef stype)
        MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function

    ''' <summary>
    ''' The first eight ASPX_Inc_Function forwards take ByVal, so the caller's variables stay
    ''' untouched; from DiffDay onward the parameters are ByRef again.
    ''' </summary>
    Public Overloads Function InStrCheck(ByVal cValue, ByVal iValue)
        InStrCheck = ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function

    Public Overloads Function CheckRadio(ByVal sValue, ByVal cValue)
        CheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function

    Public Overloads Function MCheckRadio(ByVal sValue, ByVal cValue)
        MCheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function

    Public Overloads Function CheckSelect(ByVal sValue, ByVal cValue)
        CheckSelect = ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function

    Public Overloads Function CheckNull(ByVal sValue, ByVal cValue)
        CheckNull = ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function

    Public Overloads Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue)
        CheckIsNo = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function

    Public Overloads Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue)
        CheckIsValue = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function

    Public Overloads Function TitleSignIcon(ByVal tValue)
        TitleSignIcon = ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function

    Public Overloads Function DiffDay(ByRef sTime)
        DiffDay = ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function

    Public Overloads Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
        IsNewIcon = ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function

    Public Overloads Function MyState(ByRef s)
        MyState = ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
    End Function

    Public Overloads Function FilterBadWord(ByRef c, ByRef b)
        FilterBadWord = ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c, b)
    End Function

    Public Overloads Function StopBadWord(ByRef c, ByRef b)
        StopBadWord = ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c, b)
    End Function

    Public Overloads Function StopReg(ByRef c, ByRef b)
        StopReg = ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c, b)
    End Function

    Public Overloads Function htmlencode2(ByRef Sytavex_Net_Str)
        htmlencode2 = ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function

    Public Overloads Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        cutStr = ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function

    ''' <summary>
    ''' Base64Encode, Base64Decode, strUnicodeLen and strUnicode2Ansi take ByVal, while
    ''' strAnsi2Unicode takes its argument ByRef.
    ''' </summary>
    Public Overloads Function Base64Encode(ByVal asContents)
        Base64Encode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
    End Function

    Public Overloads Function Base64Decode(ByVal asContents)
        Base64Decode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
    End Function

    Public Overloads Function strUnicodeLen(ByVal asContents)
        strUnicodeLen = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
    End Function

    Public Overloads Function strUnicode2Ansi(ByVal asContents)
        strUnicode2Ansi = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
    End Function

    Public Overloads Function strAnsi2Unicode(ByRef asContents)
        strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function

    '会员级别: 列出各级别及其修改表单, 下面是添加表单; 都提交到 MemberLevelAdd.aspx
    Public Sub Sytavex_Net_Page_Init()
        ' Each module's page setup runs before anything is written, and the Conn property used for
        ' the query below reads ASPX_Conn.Conn only after these calls.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' The charset text comes from _Inc_Const.Charsetutf8, not from this page's own Shared
        ' Charsetutf8 property; the header row sets four columns that every data row must match.
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Member levels</title></head><body><table border=""1"">")
        Response.Write("<tr><th>ID</th><th>Name, order</th><th>Members</th><th></th></tr>")
        ' The correlated subquery counts members whose LevelID equals the level's ID, giving 0
        ' when none match, so empty levels are still listed. Sorting by Orders and then ID breaks
        ' ties: levels (ID 3, Orders 1), (ID 1, Orders 2) and (ID 2, Orders 1) come out as 2, 3,
        ' 1.
        sql = "select l.ID,l.LevelName,l.Orders,(select count(*) from Sytavex_Member m where m.LevelID=l.ID) as Members from Sytavex_MemberLevel l order by l.Orders,l.ID"
        ' rs is the page-level field, not a local, and it stays open until rs.Close after the
        ' loop.
        rs = Conn.Execute(sql)
        ' An empty level table skips the loop entirely, leaving only the header row and the add
        ' form.
        Do While Not rs.EOF
            ' The ID is read once into i because it is written three times: in the first cell, in
            ' the edit form's action and in the delete link.
            i = rs("ID")
            ' Appending an empty string turns a database null name into an empty string before
            ' HtmlEncode, and the encoding stops a quote in the name from ending the value
            ' attribute early; the &amp; in the action reaches the server as a plain & between
            ' Action and ID.
            Response.Write("<tr><td>" & i & "</td><td><form method=""post"" action=""MemberLevelAdd.aspx?Action=Edit&amp;ID=" & i & """><input type=""text"" name=""LevelName"" value=""" & Server.HtmlEncode(rs("LevelName") & "") & """ />")
            ' The form closes inside the second cell, so Orders posts together with LevelName, and
            ' only to this row's Edit URL.
            Response.Write(" <input type=""text"" name=""Orders"" size=""4"" value=""" & rs("Orders") & """ /> <input type=""submit"" value=""Save"" /></form></td><td>" & rs("Members") & "</td>")
            ' confirm returns false when the user cancels, and returning that from onclick stops
            ' the browser from following the Del link.
            Response.Write("<td><a href=""MemberLevelAdd.aspx?Action=Del&amp;ID=" & i & """ onclick=""return confirm('Delete this level?');"">Delete</a></td></tr>")
            ' Without MoveNext the loop would never reach EOF.
            rs.MoveNext()
        Loop
        ' Only the recordset is closed here; the connection held by ASPX_Conn stays as it is.
        rs.Close()
        ' The add form posts to Action=Add with no ID and pre-fills Orders with 0, so a level
        ' added without changing it sorts among the other Orders 0 levels by its ID.
        Response.Write("</table><form method=""post"" action=""MemberLevelAdd.aspx?Action=Add""><p>New level: <input type=""text"" name=""LevelName"" /> Order: <input type=""text"" name=""Orders"" size=""4"" value=""0"" /> <input type=""submit"" value=""Add"" /></p></form></body></html>")
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The host must be set before Sytavex_Net_InitIncludeFiles, because that is where each
        ' module is handed it. Swapping these two lines would give every module Nothing.
        Sytavex_Net_Host_Class_Object = Me
        Call Sytavex_Net_InitIncludeFiles()
        ' Page setup runs only after the modules exist, because its first lines call into all
        ' three.
        Call Sytavex_Net_Page_Init()
    End Sub

End Class
