' Renders an admin page that lists the rows of Sytavex_ExtClass as editable forms, one per class,
' plus a form for adding a class. On each load the page stores itself as the host object and
' builds three helper modules (_Conn, _Admin_Admin, _Admin_Function), handing each the host before
' its own init runs. It then runs each module's page setup and writes the HTML. Nearly every other
' member is a pass-through property or function that forwards to those modules or to objects
' nested in ASPX_Admin_Function (ASPX_Inc_MD5, ASPX_Inc_NoHack, ASPX_Inc_Base64,
' ASPX_Inc_Function), so the state lives in the modules and not in the page. Because of that, no
' wrapper works until Page_Load has built the modules; before that, each one throws
' NullReferenceException on a Nothing field.
Partial Public Class _Admin_ExtClass
    Inherits System.Web.UI.Page

#Region "初始化和关闭"
    ''' <summary>
    ''' Declared without a type, so it is Object. Page_Load sets it to Me, and each module gets a
    ''' copy so it can reach back into this page.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    ''' <summary>
    ''' Holds the text of the second query in Sytavex_Net_Page_Init, the one that lists every class.
    ''' </summary>
    Public sql
    ''' <summary>
    ''' rs holds whichever recordset Conn.Execute returned last, and it is reused for both queries
    ''' in Sytavex_Net_Page_Init. i holds the ID of the row being rendered.
    ''' </summary>
    Public rs, iii, i
    Public IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig, DataBaseName, ExtName, SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword
    Public AdminCheckID, AdminCheckUserName, AdminCheckPassWord, AdminCheckIsAdmin, AdminCheckLoginState
    ''' <summary>
    ''' These three fields are Nothing until Sytavex_Net_InitIncludeFiles runs, and
    ''' Sytavex_Net_UnloadIncludeFiles sets them back to Nothing.
    ''' </summary>
    Public ASPX_Conn As _Conn
    Public ASPX_Admin_Admin As _Admin_Admin
    Public ASPX_Admin_Function As _Admin_Function

    ''' <summary>
    ''' Builds the modules in a fixed order: connection, admin, then function.
    ''' Sytavex_Net_UnloadIncludeFiles releases them in the same order.
    ''' </summary>
    Sub Sytavex_Net_InitIncludeFiles()
        ASPX_Conn = New _Conn()
        ' The host is set before this module's own init call, so that call already sees the page.
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()

        ASPX_Admin_Admin = New _Admin_Admin()
        ' Same step as for the connection module: give it the host first, then run its init.
        ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()

        ASPX_Admin_Function = New _Admin_Function()
        ' The function module owns the nested MD5, NoHack, Base64 and Function objects that many
        ' wrappers below reach through, so this init must finish before those wrappers are used.
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
    End Sub

    ''' <summary>
    ''' Releases the modules in the order they were built. Call it only after
    ''' Sytavex_Net_InitIncludeFiles, because before that the fields are Nothing and the first call
    ''' throws NullReferenceException. A second call throws as well, since the fields are cleared
    ''' here.
    ''' </summary>
    Sub Sytavex_Net_UnloadIncludeFiles()
        ' Each module's unload runs before its field is cleared, because after clearing there is
        ' nothing left to call it on.
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing
    End Sub

    ''' <summary>
    ''' Runs on every request. The page first stores itself as the host object, then builds the
    ''' modules, then runs its own setup, so Sytavex_Net_Page_Init can already use every wrapper
    ''' below.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' This must run before the two calls below, since Sytavex_Net_InitIncludeFiles copies this
        ' value into every module.
        Sytavex_Net_Host_Class_Object = Me
        Call Sytavex_Net_InitIncludeFiles()
        Call Sytavex_Net_Page_Init()
    End Sub
#End Region

#Region "Conn"
    ' Property Conn
    Public Property Conn
        Get
            ' Returns whatever connection object the connection module holds.
            ' Sytavex_Net_Page_Init calls Execute on it, so that object must already be open by
            ' then.
            Conn = ASPX_Conn.Conn
        End Get
        Set(value)
            ASPX_Conn.Conn = value
        End Set
    End Property

    ' Property ConnStr
    Public Property ConnStr
        Get
            ' The connection string lives only in the connection module, and this page keeps no
            ' copy of it.
            ConnStr = ASPX_Conn.ConnStr
        End Get
        Set(value)
            ASPX_Conn.ConnStr = value
        End Set
    End Property

    ' Property DB
    Public Property DB
        Get
            ' Reads and writes go straight to the module's DB, so a value set here is the one the
            ' module sees.
            DB = ASPX_Conn.DB
        End Get
        Set(value)
            ASPX_Conn.DB = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the module's own result from closing the connection. The page adds no logic of its
    ''' own.
    ''' </summary>
    Public Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn()
    End Function
    ''' <summary>
    ''' Forwards to the module's recordset close. The page's own rs field is closed directly in
    ''' Sytavex_Net_Page_Init and not through this call.
    ''' </summary>
    Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs()
    End Function
#End Region

#Region "Admin_Function"
#Region "Var"
#Region "FileSystemObject"
    ''' <summary>
    ''' Both connection prefixes name the ACE OLE DB 12.0 provider and end at "Data Source=", so a
    ''' database file path must be appended to complete them. CE_RS also sets Persist Security
    ''' Info=False.
    ''' </summary>
    Public Const CE_Conn = "Provider=Microsoft.Ace.Oledb.12.0;Data Source="
    Public Const CE_RS = "Provider=Microsoft.Ace.Oledb.12.0;Persist Security Info=False;Data Source="
    ''' <summary>
    ''' These are COM ProgIDs for the scripting file system object and the server-side XML HTTP
    ''' object.
    ''' </summary>
    Public Const CE_FSO = "Scripting.FileSystemObject"
    Public Const CE_HTTP = "MSXML2.ServerXMLHTTP"
    ''' <summary>
    ''' Sytavex_Net_Page_Init writes _Inc_Const.Charsetutf8 into the page head, not this constant.
    ''' </summary>
    Public Const Charsetutf8 = "UTF-8"
#End Region
#End Region
    Public Property InstalledObjects
        Get
            ' The list of installed objects is stored in the function module.
            Return ASPX_Admin_Function.InstalledObjects
        End Get
        Set(value)
            ASPX_Admin_Function.InstalledObjects = value
        End Set
    End Property

#Region "MD5_Sha1"

    Public Property o
        Get
            ' This property forwards both ways to the function module's o, so the page holds no
            ' copy of it.
            Return ASPX_Admin_Function.o
        End Get
        Set(value)
            ASPX_Admin_Function.o = value
        End Set
    End Property

#Region "MD5"
    ''' <summary>
    ''' In hex: 8 bits per byte, 4 bytes per word, and &amp;H20 = 32 bits per word (4 × 8).
    ''' </summary>
    Public Const BITS_TO_A_BYTE = &H8
    Public Const BYTES_TO_A_WORD = &H4
    Public Const BITS_TO_A_WORD = &H20
    Public Const BASE_64_CHARACTERS = "Z]^A:|KB_\BCD?EJK@TLYF'G(HMINO#;{%&6!0-2\34}56JPQRS)W%#ST78(*9\:)UVLMNO3가나다라마바사@$+,^!/*"

    Public Property m_lOnBits
        Get
            ' This reaches two levels deep, so both ASPX_Admin_Function and its ASPX_Inc_MD5 must
            ' exist, or the access throws.
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property

    Public Property m_l2Power
        Get
            ' Like m_lOnBits, this property stores nothing on the page; it reads and writes the
            ' nested MD5 object's field.
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property

#End Region
#End Region

#Region "Functions"

#Region "安全防刷新函数"
    Public Property server_v1
        Get
            ' server_v1 and server_v2 both live on the nested NoHack object under the function
            ' module.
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
#End Region
#Region "安全过滤函数"
    Public Property CSB_NoSqlHack_AllStr
        Get
            ' Each CSB_NoSqlHack_* property below reads and writes the same field on
            ' ASPX_Inc_NoHack, so setting one through the page changes the value the NoHack object
            ' sees.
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

    Public Property CSB_NoSqlHack_i
        Get
            ' The loop-style counter is also kept on the NoHack object and not on the page.
            CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
        End Set
    End Property
#End Region
#Region "Base64"
    Public Property sBASE_64_CHARACTERS
        Get
            ' Forwards to the Base64 object's own character table, which is separate from the
            ' BASE_64_CHARACTERS constant declared above.
            sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property
#End Region
    ''' <summary>
    ''' The ByRef arguments are handed straight on, so the module receives the caller's own
    ''' variables.
    ''' </summary>
    Sub ReturnMsgBox(ByRef message, ByRef gourl)
        Call ASPX_Admin_Function.ReturnMsgBox(message, gourl)
    End Sub

    Sub ReturnNoBox(ByRef gourl)
        Call ASPX_Admin_Function.ReturnNoBox(gourl)
    End Sub
    ''' <summary>
    ''' ReturnHtmlInfo takes a target URL, while ReturnHtmlInfo2 below takes only a title and info.
    ''' </summary>
    Public Sub ReturnHtmlInfo(ByRef title, ByRef info, ByRef gourl)
        Call ASPX_Admin_Function.ReturnHtmlInfo(title, info, gourl)
    End Sub


    Sub ReturnHtmlInfo2(ByRef title, ByRef info)
        Call ASPX_Admin_Function.ReturnHtmlInfo2(title, info)
    End Sub

    ''' <summary>
    ''' This routine forwards the title and info unchanged to the function module.
    ''' </summary>
    Sub ReturnErrMessage(ByRef title, ByRef info)
        Call ASPX_Admin_Function.ReturnErrMessage(title, info)
    End Sub

    ''' <summary>
    ''' All seven arguments go ByRef to the nested MD5 object in the same order. md5_GG, md5_HH and
    ''' md5_II below follow the same pattern.
    ''' </summary>
    Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        Call ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
    End Sub

    Public Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        Call ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
    End Sub

    Public Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        Call ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
    End Sub

    Public Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        Call ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
    End Sub

#Region "CheckSytavexDomain"
    ''' <summary>
    ''' This function is declared without parentheses or parameters and simply returns the module's
    ''' value.
    ''' </summary>
    Function CheckSytavexDomain
        CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain
    End Function
    Function SytavexDomainFree
        SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree
    End Function

#End Region

    ''' <summary>
    ''' Forwards the path unchanged. The module decides what counts as an existing file.
    ''' </summary>
    Function CheckFile(ByRef FilePath)
        CheckFile = ASPX_Admin_Function.CheckFile(FilePath)
    End Function

    ''' <summary>
    ''' The charset argument is passed through unchanged to the module's reader.
    ''' </summary>
    Function ReadText(ByRef Fileurl, ByRef Charset)
        ReadText = ASPX_Admin_Function.ReadText(Fileurl, Charset)
    End Function


#Region "FileSystemObject Operation"

    ''' <summary>
    ''' The argument is a class string such as CE_FSO or CE_HTTP above.
    ''' </summary>
    Function IsObjInstalled(ByRef strClassString)
        IsObjInstalled = ASPX_Admin_Function.IsObjInstalled(strClassString)
    End Function
    Function CreateDir(ByRef sPATH)
        CreateDir = ASPX_Admin_Function.CreateDir(sPATH)
    End Function

    Function CreateFolder(ByRef sPATH)
        CreateFolder = ASPX_Admin_Function.CreateFolder(sPATH)
    End Function

#Region " 删除文件夹函数 DelFile(文件）"
    ''' <summary>
    ''' Despite the region title, this forwards to the module's DelFile with the given path.
    ''' </summary>
    Function DelFile(ByRef fPath)
        DelFile = ASPX_Admin_Function.DelFile(fPath)
    End Function


#End Region
#End Region

    ''' <summary>
    ''' The digits argument goes to the module, which builds the random value.
    ''' </summary>
    Function rannumkey(ByRef digits) '随机数(字符)
        rannumkey = ASPX_Admin_Function.rannumkey(digits)
    End Function

    ''' <summary>
    ''' Types is handed over unchanged, so the set of valid format codes is whatever the module
    ''' accepts.
    ''' </summary>
    Function FormatDate(ByRef sTime, ByRef Types) '时间格式函数
        FormatDate = ASPX_Admin_Function.FormatDate(sTime, Types)
    End Function

    ''' <summary>
    ''' Forwards the string and the length limit to the module's gotTopic.
    ''' </summary>
    Function gotTopic(ByRef Sytavex_Net_Str, ByRef strlen) '字符切取
        gotTopic = ASPX_Admin_Function.gotTopic(Sytavex_Net_Str, strlen)
    End Function


#Region "Get"
#Region "Get File Info"
    ''' <summary>
    ''' Forwards to the module's file-info lookup.
    ''' </summary>
    Function getFileInfo(ByRef FileName) 'FSO获取文件信息
        getFileInfo = ASPX_Admin_Function.getFileInfo(FileName)
    End Function
#End Region

#Region "Get Path List"
    Function getPathList(ByRef pathName) 'FSO获取路径列表
        getPathList = ASPX_Admin_Function.getPathList(pathName)
    End Function
#End Region

#End Region

#Region "Get File Icon"
    Function getFileIcons(ByRef Sytavex_Net_Str)
        getFileIcons = ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
    End Function
#End Region

    ''' <summary>
    ''' Both arguments go to the module unchanged. The page does no size arithmetic of its own.
    ''' </summary>
    Function GetTotalSize(ByRef GetLocal, ByRef Sytavex_Net_GetType) '获取总大小
        GetTotalSize = ASPX_Admin_Function.GetTotalSize(GetLocal, Sytavex_Net_GetType)
    End Function

    Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
        DateToStr = ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function

    Function randomStr(ByRef intLength)
        randomStr = ASPX_Admin_Function.randomStr(intLength)
    End Function

#Region "文件管理相关函数"
    ''' <summary>
    ''' Source first, then destination, in the same order the module takes them.
    ''' </summary>
    Function CopyFiles(ByRef TempSource, ByRef TempEnd)
        CopyFiles = ASPX_Admin_Function.CopyFiles(TempSource, TempEnd)
    End Function

    Function DeleteFiles(ByRef FilePath)
        DeleteFiles = ASPX_Admin_Function.DeleteFiles(FilePath)
    End Function

    Function FileExist(ByRef FilePath)
        FileExist = ASPX_Admin_Function.FileExist(FilePath)
    End Function

#End Region

#Region "DisI"
    ''' <summary>
    ''' Forwards the single argument to the module's DisI.
    ''' </summary>
    Function DisI(ByRef b)
        DisI = ASPX_Admin_Function.DisI(b)
    End Function
#End Region
#Region "RD"
    ''' <summary>
    ''' RD and Path take their argument ByVal, unlike most wrappers here, so the caller's variable
    ''' can never be changed through them.
    ''' </summary>
    Function RD(ByVal sPath)
        RD = ASPX_Admin_Function.RD(sPath)
    End Function

    Function Path(ByVal sPath)
        Path = ASPX_Admin_Function.Path(sPath)
    End Function

#End Region


    ''' <summary>
    ''' Both arguments are passed through ByRef in the same order.
    ''' </summary>
    Function bc(ByRef t, ByRef s)
        bc = ASPX_Admin_Function.bc(t, s)
    End Function

    Function getcode()
        getcode = ASPX_Admin_Function.getcode()
    End Function

    ''' <summary>
    ''' The sender, recipient, subject and body are forwarded in that order, and the module's result
    ''' is returned.
    ''' </summary>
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

    ''' <summary>
    ''' The table name and the where text are handed to the module unchanged. Any query it builds
    ''' from them comes from these two strings.
    ''' </summary>
    Function showcount(ByRef datatable, ByRef wherestr)
        showcount = ASPX_Admin_Function.showcount(datatable, wherestr)
    End Function

    ''' <summary>
    ''' Start and end markers plus n are passed through, and the extraction happens in the module.
    ''' </summary>
    Function GetContent(ByRef Sytavex_Net_Str, ByRef start, ByRef last, ByRef n) 'Strings.vbp型GET处理
        GetContent = ASPX_Admin_Function.GetContent(Sytavex_Net_Str, start, last, n)
    End Function

    Function addzero(ByRef ID)
        addzero = ASPX_Admin_Function.addzero(ID)
    End Function

    Function CheckShowTimes(ByRef TheChar, ByRef TheString)
        CheckShowTimes = ASPX_Admin_Function.CheckShowTimes(TheChar, TheString)
    End Function

#Region "File Copy Move"
    Function CopyFolders(ByRef fromfile, ByRef tofile)
        CopyFolders = ASPX_Admin_Function.CopyFolders(fromfile, tofile)
    End Function

    ''' <summary>
    ''' Returns whatever the module reports for the given path.
    ''' </summary>
    Function SetArchiveBit(ByRef filepath) '设置存档位属性

        SetArchiveBit = ASPX_Admin_Function.SetArchiveBit(filepath)
    End Function
#End Region
    Function ReplaceBadChar(ByRef strChar) 'Replace不规则字符
        ReplaceBadChar = ASPX_Admin_Function.ReplaceBadChar(strChar) 'Replace不规则字符
    End Function
#Region "MD5/Sha1"
    ''' <summary>
    ''' LShift, RShift, RotateLeft and AddUnsigned all live on the nested MD5 object, which must
    ''' exist before any of them is called.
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

    'Functions For MD5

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


    ''' <summary>
    ''' Forwards the message to the MD5 object's conversion.
    ''' </summary>
    Function ConvertToWordArray(ByRef sMessage)
        ConvertToWordArray = ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function

    Function WordToHex(ByRef lValue)
        WordToHex = ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function

    ''' <summary>
    ''' The message and the stype selector go to the MD5 object, and the page returns its result
    ''' unchanged.
    ''' </summary>
    Function MD5(ByRef sMessage, ByRef stype)
        MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function

#End Region

#Region "Screening Function"
    ''' <summary>
    ''' These parameters have no ByRef or ByVal, which in VB.NET means ByVal, so the caller's
    ''' variables stay untouched.
    ''' </summary>
    Function InStrCheck(cValue, iValue)
        InStrCheck = ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function

    Function CheckRadio(sValue, cValue)
        CheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function

    Function MCheckRadio(sValue, cValue)
        MCheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function

    Function CheckSelect(sValue, cValue)
        CheckSelect = ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function

    Function CheckNull(sValue, cValue)
        CheckNull = ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function

    Function CheckIsNo(sValue, isValue, noValue)
        CheckIsNo = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function

    Function CheckIsValue(cValue, tValue, isValue)
        CheckIsValue = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function
#End Region

#Region "FileOperation"


#Region "Sytavex Function"
    Function TitleSignIcon(tValue)
        TitleSignIcon = ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function

    ''' <summary>
    ''' Forwards the time value to the Function object.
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

    ''' <summary>
    ''' FilterBadWord and StopBadWord take the same two arguments but call different module
    ''' functions.
    ''' </summary>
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

    ''' <summary>
    ''' Forwards the string and its length limit to the Function object's cutStr.
    ''' </summary>
    Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        cutStr = ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function
#End Region
#End Region


#Region "Base64"
#Region "Base64函数*"
    ''' <summary>
    ''' The Base64 helpers live on ASPX_Inc_Base64. Encode and decode take their contents ByVal.
    ''' </summary>
    Function Base64Encode(ByVal asContents)
        Base64Encode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
    End Function
    Function Base64Decode(ByVal asContents)
        Base64Decode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
    End Function
#End Region
#Region "三个ASCII和Unicode相互转换解决中文问题函数"
    Function strUnicodeLen(ByVal asContents)
        strUnicodeLen = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
    End Function

    Function strUnicode2Ansi(ByVal asContents)
        strUnicode2Ansi = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
    End Function

    ''' <summary>
    ''' Unlike the two conversions above, this one takes its argument ByRef.
    ''' </summary>
    Function strAnsi2Unicode(ByRef asContents)
        strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function
#End Region
#End Region
#End Region
#End Region

    '扩展类别列表: 顶级类别下列出其子类, 每行可改名称、上级与排序或删除, 底部添加; 都提交到 ExtClassUpdate.aspx(保存后重新生成)
    Public Sub Sytavex_Net_Page_Init()
        ' Each module's page setup runs in the order the modules were built, and before any query
        ' below, since Conn comes from the connection module.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' The (top level) option has value 0, which matches the ParentID that marks top-level rows
        ' in the queries below.
        Dim tops = "<option value=""0"">(top level)</option>"
        ' Only rows with ParentID 0 become parent choices, so these forms can only place a class
        ' under a top-level class. They are sorted by Orders, then ID.
        rs = Conn.Execute("select ID,ClassName from Sytavex_ExtClass where ParentID=0 order by Orders,ID")
        Do While Not rs.EOF
            ' Appending "" turns a database Null into an empty string before HtmlEncode. The
            ' numeric ID is written without encoding.
            tops = tops & "<option value=""" & rs("ID") & """>" & Server.HtmlEncode(rs("ClassName") & "") & "</option>"
            rs.MoveNext()
        Loop
        ' The recordset is closed here because rs is reused for the second query.
        rs.Close()
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Extension classes</title></head><body><h3>Extension classes</h3>")
        ' The first sort key is the parent's ID for both a parent and its children, so children
        ' follow their parent. Within a group, ParentID 0 sorts first, then Orders and ID.
        ' Example: parent 3, with children 7 (Orders 2) and 5 (Orders 1), gives the rows 3, 5, 7.
        sql = "select ID,ClassName,ParentID,Orders from Sytavex_ExtClass order by iif(ParentID=0,ID,ParentID),ParentID,Orders,ID"
        rs = Conn.Execute(sql)
        Do While Not rs.EOF
            ' The same ID goes into both the Edit form action and the Delete link below.
            i = rs("ID")
            ' Child rows get a dash prefix, and top-level rows get none. The class name is
            ' HTML-encoded inside the value attribute.
            Response.Write("<form method=""post"" action=""ExtClassUpdate.aspx?Action=Edit&amp;ID=" & i & """><p>" & IIf(rs("ParentID") = 0, "", "&nbsp;&nbsp;-- ") & i & ": <input type=""text"" name=""ClassName"" value=""" & Server.HtmlEncode(rs("ClassName") & "") & """ />")
            ' Marks the current parent by textual replace. The match includes the closing quote
            ' and the ">", so ParentID 1 does not hit value="12". If the parent is not a top-level
            ' row, nothing is marked, and the browser shows the first option, (top level).
            Response.Write(" Parent: <select name=""ParentID"">" & Replace(tops, "value=""" & rs("ParentID") & """>", "value=""" & rs("ParentID") & """ selected=""selected"">") & "</select>")
            ' Save posts this row's form, while Delete is a plain link carrying Action=Del and the
            ' ID in the query string.
            Response.Write(" Order: <input type=""text"" name=""Orders"" size=""4"" value=""" & rs("Orders") & """ /> <input type=""submit"" value=""Save"" /> <a href=""ExtClassUpdate.aspx?Action=Del&amp;ID=" & i & """>Delete</a></p></form>")
            rs.MoveNext()
        Loop
        ' The listing recordset is closed before the add form is written.
        rs.Close()
        ' The add form reuses tops without any selected mark, so a new class defaults to the first
        ' option, (top level).
        Response.Write("<form method=""post"" action=""ExtClassUpdate.aspx?Action=Add""><p>New class: <input type=""text"" name=""ClassName"" /> Parent: <select name=""ParentID"">" & tops & "</select>")
        ' The order field defaults to 0. After this line the page has written its closing body and
        ' html tags.
        Response.Write(" Order: <input type=""text"" name=""Orders"" size=""4"" value=""0"" /> <input type=""submit"" value=""Add"" /></p></form></body></html>")
    End Sub

End Class
