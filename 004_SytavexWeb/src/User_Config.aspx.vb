' Shows a read-only report of the site's database settings, and hands most other work to three
' helper objects. On load, the page stores itself as the shared host object and builds three
' helpers, one each for connection, admin and function work. Each helper gets that host before its
' own init runs. Sytavex_Net_Page_Init then runs each helper's page init and writes the whole HTML
' response. Nearly every other property and method only forwards to a helper, or to one of the
' MD5, NoHack, Function or Base64 objects inside ASPX_Admin_Function. All of them therefore work
' only between Sytavex_Net_InitIncludeFiles and Sytavex_Net_UnloadIncludeFiles.
Partial Public Class _Admin_DBConfig
    Inherits System.Web.UI.Page
    '****************************************************
    '参数定义
    '****************************************************

    Public Sytavex_Net_Host_Class_Object As Object
    ''' <summary>
    ''' These fields have no As clause, so each holds an Object bound late. Of this group,
    ''' IsSqlDataBase and DataBaseName are filled in Sytavex_Net_Page_Init.
    ''' </summary>
    Public IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig, DataBaseName '站点配置
    ''' <summary>
    ''' Like the fields above, these are untyped Object fields, so any value can be stored without
    ''' conversion.
    ''' </summary>
    Public ExtName, SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword         '数据库配置
    Public AdminCheckID, AdminCheckUserName, AdminCheckPassWord, AdminCheckIsAdmin, AdminCheckLoginState '登录查询
    ''' <summary>
    ''' Declared Shadows, so any inherited member with the same name is hidden. This reference is
    ''' Nothing until Sytavex_Net_InitIncludeFiles runs, and again after unload. Every Conn,
    ''' ConnStr, DB and Close forwarder below dereferences it directly.
    ''' </summary>
    Public Shadows ASPX_Conn As Sytavex.Web._Conn
    ''' <summary>
    ''' Set and cleared together with ASPX_Conn, so both are Nothing or both are live, unless an
    ''' unload fails partway.
    ''' </summary>
    Public Shadows ASPX_Admin_Admin As Sytavex.Web._Admin_Admin
    ''' <summary>
    ''' Most forwarders in the class, including the nested MD5, NoHack, Function and Base64 calls,
    ''' go through this single reference.
    ''' </summary>
    Public Shadows ASPX_Admin_Function As Sytavex.Web._Admin_Function

    '&&&&&&&&&&_Inc_公共函数&&&&&&&&&&
    '****************************************************
    ' '定义开始 
    '****************************************************

    '自动加载头文件，创建自动申明对象，将变量全部赋值，用于include类加载
    Public Sub Sytavex_Net_InitIncludeFiles()

        ' The helpers are built in a fixed order: connection, then admin, then function. Each
        ' one's host field is set before its own init call, so the init can already see the page.
        ASPX_Conn = New Sytavex.Web._Conn
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        Call ASPX_Conn.Sytavex_Net_InitIncludeFiles()

        ' Gets the same host object as ASPX_Conn, so all three helpers point at one shared page
        ' instance.
        ASPX_Admin_Admin = New Sytavex.Web._Admin_Admin
        ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        Call ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()

        ' Created last, so if an earlier helper's init throws, this reference stays Nothing and
        ' every forwarder through it fails.
        ASPX_Admin_Function = New Sytavex.Web._Admin_Function
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        Call ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()

    End Sub
    '自动卸载头文件，释放自动申明对象
    Public Sub Sytavex_Net_UnloadIncludeFiles()

        ' This is only valid after Sytavex_Net_InitIncludeFiles. If ASPX_Conn is still Nothing,
        ' this call throws before any helper is unloaded.
        Call ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ' Clearing the reference after unloading means a later forwarder fails with a
        ' NullReferenceException, not by calling into an unloaded helper.
        ASPX_Conn = Nothing

        ' Unloads run in creation order. If one throws, the helpers after it keep their references
        ' and are never unloaded.
        Call ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing

        Call ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing

    End Sub
    '定义结束 
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This must be set before the next call, because Sytavex_Net_InitIncludeFiles copies this
        ' field into each helper. If it is left unset, every helper is given Nothing as its host.
        Sytavex_Net_Host_Class_Object = Me
        ' Must come before the next call, because Sytavex_Net_Page_Init dereferences all three
        ' helper fields.
        Call Sytavex_Net_InitIncludeFiles() '初始化对象
        ' Produces the entire response body, so nothing else in this handler writes output.
        Call Sytavex_Net_Page_Init()

    End Sub

  
    '&&&&&&&&&&_Inc_数据库连接&&&&&&&&&&
    '链接配置=======================================================================
    '通用数据库连接语句,自建类，调用时，set $conn.conn
    Public Property Conn
        Get
            ' Assigning to the property name sets the Get result, as in a function. The value is
            ' whatever ASPX_Conn holds, with no copy kept on the page.
            Conn = ASPX_Conn.Conn
        End Get
        Set(ByVal value)
            ' Writes through to ASPX_Conn, so a new connection set here is seen by every other
            ' caller of the helper.
            ASPX_Conn.Conn = value
        End Set
    End Property
    Public Property ConnStr
        Get
            ' A pure pass-through. Reading and writing here is the same as using ASPX_Conn.ConnStr
            ' directly.
            ConnStr = ASPX_Conn.ConnStr
        End Get
        Set(ByVal value)
            ASPX_Conn.ConnStr = value
        End Set
    End Property
    Public Property DB
        Get
            ' Sytavex_Net_Page_Init reads this to get the database file name, so it depends on
            ' what ASPX_Conn stores in DB.
            DB = ASPX_Conn.DB
        End Get
        Set(ByVal value)
            ASPX_Conn.DB = value
        End Set
    End Property
    '关闭连接
    Public Function CloseConn()
        ' Called without parentheses, which late binding allows. The result is whatever
        ' ASPX_Conn.CloseConn returns.
        CloseConn = ASPX_Conn.CloseConn
    End Function
    Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs
    End Function

    '&&&&&&&&&&_Inc_公共函数&&&&&&&&&&
    '****************************************************
    ' '定义公共常量
    '****************************************************
    Public Shared ReadOnly Property CE_Conn
        Get
            ' These constant properties are Shared and compute their values in place. Unlike the
            ' forwarders, they need no instance and work before Sytavex_Net_InitIncludeFiles has
            ' run.
            CE_Conn = ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS
        Get
            CE_RS = ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO
        Get
            CE_FSO = ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP
        Get
            CE_HTTP = ""
        End Get
    End Property
    Public Shared ReadOnly Property Charsetutf8
        Get
            Charsetutf8 = ""
        End Get
    End Property
    Public Shared ReadOnly Property BITS_TO_A_BYTE
        Get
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
            ' Consistent with the two constants above: 8 bits per byte times 4 bytes per word
            ' gives 32.
            BITS_TO_A_WORD = 32
        End Get
    End Property
    Public Shared ReadOnly Property BASE_64_CHARACTERS
        Get
            ' Holds 64 characters, so positions 0 to 63 each map to one character in order;
            ' position 26, for example, is lowercase a. sBASE_64_CHARACTERS below is a separate,
            ' writable value on the Base64 helper and is not read from here.
            BASE_64_CHARACTERS = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/"
        End Get
    End Property
    '****************************************************
    ' '定义end
    '****************************************************

    '****************************************************
    ' '定义部分Aspx_Inc_function类的参数
    '****************************************************

    Public Property InstalledObjects
        Get
            ' Forwarded to ASPX_Admin_Function, so it is only usable after
            ' Sytavex_Net_InitIncludeFiles has run.
            InstalledObjects = ASPX_Admin_Function.InstalledObjects
        End Get
        Set(ByVal value)
            ' Stores straight into the helper, so the page keeps no copy and a later read returns
            ' the helper's current value.
            ASPX_Admin_Function.InstalledObjects = value
        End Set
    End Property
    Public Property o
        Get
            ' Takes its value from ASPX_Admin_Function; the property holds no state of its own.
            o = ASPX_Admin_Function.o
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.o = value
        End Set
    End Property
    Public Property m_lOnBits
        Get
            ' Goes through two hops, so both ASPX_Admin_Function and its ASPX_Inc_MD5 member must
            ' be non-Nothing.
            m_lOnBits = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property
    Public Property m_l2Power
        Get
            ' Like m_lOnBits, it reads and writes the MD5 object's own field, so a change here
            ' affects every later MD5 call made through the helper.
            m_l2Power = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property
    Public Property server_v1
        Get
            ' Reaches the NoHack object inside ASPX_Admin_Function, and fails if that inner object
            ' is Nothing.
            server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
        End Set
    End Property
    Public Property server_v2
        Get
            server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
        End Set
    End Property
    ''' <summary>
    ''' This and the six CSB_NoSqlHack properties after it map one-to-one onto fields of the NoHack
    ''' object, so setting any of them changes that object's state for all its users.
    ''' </summary>
    Public Property CSB_NoSqlHack_AllStr
        Get
            CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Str
        Get
            CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlGet
        Get
            CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlPost
        Get
            CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Get
        Get
            CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Post
        Get
            CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_i
        Get
            CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
        End Set
    End Property
    Public Property sBASE_64_CHARACTERS
        Get
            ' Reads the Base64 helper's own alphabet field, not the Shared BASE_64_CHARACTERS
            ' constant above.
            sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property
    ''' <summary>
    ''' The arguments pass ByRef all the way through, so if the helper assigns to message or gourl,
    ''' the caller's own variables change.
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
    ''' Each of the four round subs passes a through ac ByRef. Any value the MD5 object writes back
    ''' to a parameter, such as a, lands in the caller's variable.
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
        ' No arguments are passed, so the result depends only on the state of ASPX_Admin_Function.
        CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain
    End Function
    Public Function SytavexDomainFree()
        SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree
    End Function
    Public Function CheckFile(ByRef FilePath)
        ' Every function from here to ReplaceBadChar returns the helper's result unchanged. The
        ' return type is Object because no As clause is given.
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
        ' The result depends entirely on ASPX_Admin_Function.rannumkey; no checking of digits
        ' happens here.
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
    ''' Takes sPath ByVal, so unlike most forwarders here, the caller's variable cannot be changed
    ''' by the helper.
    ''' </summary>
    Public Function RD(ByVal sPath)
        RD = ASPX_Admin_Function.RD(sPath)
    End Function
    Public Function Path(ByVal sPath)
        ' Also ByVal, so a caller passing a variable keeps its original value whatever the helper
        ' does with sPath.
        Path = ASPX_Admin_Function.Path(sPath)
    End Function
    Public Function bc(ByRef t, ByRef s)
        bc = ASPX_Admin_Function.bc(t, s)
    End Function
    Public Function getcode()
        getcode = ASPX_Admin_Function.getcode
    End Function
    Public Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
        ' All four mail arguments are forwarded ByRef exactly as received; no address or content
        ' checks happen on the page.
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
        ' datatable and wherestr reach the helper unchanged; this wrapper does no filtering of its
        ' own.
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
    '' Algorithm Implementation ****************************************************
    Public Function LShift(ByRef lValue, ByRef iShiftBits)
        ' These bit and word helpers, down to MD5, all call the same ASPX_Inc_MD5 object whose
        ' fields m_lOnBits and m_l2Power are exposed above.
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
    Public Function MD5(ByRef sMessage, ByRef stype)
        ' Passes sMessage and stype straight through, so the output form chosen by stype is
        ' decided inside the MD5 object.
        MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function
    Public Function InStrCheck(ByVal cValue, ByVal iValue)
        ' The ASPX_Inc_Function forwarders take their values ByVal, so these checks cannot write
        ' back into the caller's variables.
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
        ' Uses ByRef again, unlike the ByVal checks above, so a write to sTime inside the helper
        ' would reach the caller.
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
    Public Function Base64Encode(ByVal asContents)
        ' Base64Encode and Base64Decode use the alphabet in the Base64 object's
        ' sBASE_64_CHARACTERS field, reached through ASPX_Admin_Function.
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
        ' Unlike the other three Base64 forwarders, this one takes its argument ByRef.
        strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function
    '数据库设置: 数据库类型、文件、大小与修改时间(只读)
    Public Sub Sytavex_Net_Page_Init()
        ' Helper page inits run in the same order the helpers were created: connection, admin,
        ' then function.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' Fixed to 0 just before use, so the IIf below always picks the file database label.
        IsSqlDataBase = 0
        ' Read through the DB property, so it gets ASPX_Conn.DB after the connection helper's page
        ' init has run.
        DataBaseName = DB
        ' The name is taken as relative to the application root. For example, a DB value of
        ' data/site.mdb maps to the data folder under the site's physical root.
        Dim file = New System.IO.FileInfo(Server.MapPath("~/" & DataBaseName))
        ' The charset text comes from _Inc_Const, not from this class's own Charsetutf8 property.
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Database settings</title></head><body><h3>Database settings</h3><table border=""1"">")
        ' IIf evaluates both branches, which is harmless here because both are string literals.
        Response.Write("<tr><td>Database type</td><td>" & IIf(IsSqlDataBase = 1, "SQL Server", "File database (Access SQL through ADODB, kept in SQLite)") & "</td></tr>")
        ' Encoded so that characters such as < or & in the file name show as text rather than
        ' markup.
        Response.Write("<tr><td>Database file</td><td>" & Server.HtmlEncode(DataBaseName) & "</td></tr>")
        ' FileInfo.Length throws FileNotFoundException when the file does not exist, after the
        ' earlier rows have already been written to the response.
        Response.Write("<tr><td>Size</td><td>" & file.Length & " bytes</td></tr>")
        ' The custom format gives zero-padded fields and a 24-hour clock in the server's local
        ' time.
        Response.Write("<tr><td>Last changed</td><td>" & file.LastWriteTime.ToString("yyyy-MM-dd HH:mm:ss") & "</td></tr>")
        ' The link is relative, so DBManage.aspx is resolved against the folder of this page.
        Response.Write("</table><p><a href=""DBManage.aspx"">Back up, restore or compact the database</a></p></body></html>")
    End Sub

End Class
