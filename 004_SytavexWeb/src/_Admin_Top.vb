' Builds the top menu page of the admin frameset and serves as a thin front for three helper
' objects. On load the page stores itself as the host object, creates a connection helper, an
' admin helper and a function helper, hands each one the host and runs its init. It then runs each
' helper's page init and writes a fixed bar of links into the response. Almost every other member
' just forwards to one of those helpers, or to a member nested inside the function helper, so the
' page keeps no state of its own behind them. Every forwarding member needs its helper to exist,
' so it works only after the init has run and before the unload runs.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.IO

Partial Public Class _Admin_Top
    Inherits System.Web.UI.Page

    '以下变量为登陆验证区
    Public Sytavex_Net_Host_Class_Object, IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig, DataBaseName, ExtName, SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword
    ''' <summary>
    ''' These fields, like the ones declared on the line above, have no As clause, so they are typed
    ''' Object and start as Nothing. Nothing in this class assigns them except the host object
    ''' field, which Page_Load sets.
    ''' </summary>
    Public AdminCheckID, AdminCheckUserName, AdminCheckPassWord, AdminCheckIsAdmin, AdminCheckLoginState

    ''' <summary>
    ''' Each shared read-only property below has no As clause and returns Object. The value comes
    ''' from assigning to the property name inside Get. None of them reads any state, so every call
    ''' returns the same fixed value.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn()
        Get
            CE_Conn = ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS()
        Get
            CE_RS = ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO()
        Get
            CE_FSO = ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP()
        Get
            CE_HTTP = ""
        End Get
    End Property
    Public Shared ReadOnly Property Charsetutf8()
        Get
            Charsetutf8 = ""
        End Get
    End Property
    ''' <summary>
    ''' Bit and byte counts used as constants. BITS_TO_A_BYTE is 8 and BYTES_TO_A_WORD is 4.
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
    ''' <summary>
    ''' Written as the literal 32, which equals 8 × 4 from the two properties above. It is not
    ''' computed from them, so changing either one leaves this value unchanged.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_WORD()
        Get
            BITS_TO_A_WORD = 32
        End Get
    End Property
    Public Shared ReadOnly Property BASE_64_CHARACTERS()
        Get
            BASE_64_CHARACTERS = ""
        End Get
    End Property

    ''' <summary>
    ''' The three helpers every forwarding member relies on. They stay Nothing until
    ''' Sytavex_Net_InitIncludeFiles assigns them, and the unload clears them again.
    ''' </summary>
    Public ASPX_Conn As _Conn
    Public ASPX_Admin_Admin As _Admin_Admin
    Public ASPX_Admin_Function As _Admin_Function

    ''' <summary>
    ''' Creates the helpers in a fixed order: connection, then admin, then function. Calling this a
    ''' second time replaces all three with new instances without unloading the previous ones.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()
        ' The test 0 = 0 is constant true, so each of these blocks always runs. The If serves only
        ' to group one helper's setup.
        If 0 = 0 Then
            ASPX_Conn = New _Conn
            '赋值给类与断的ASPX处理 - 连接类
            ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
            ' The host is assigned on the line above, before this call, so the helper's own init
            ' can already reach the page through it.
            ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        End If

        '它是创建ADMIN对象
        If 0 = 0 Then
            ASPX_Admin_Admin = New _Admin_Admin
            '赋值给类与断的ASPX处理 - 管理员
            ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
            ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
        End If
        If 0 = 0 Then
            ' This is created last, so the forwarding members that go through it, including the
            ' MD5, NoHack, Base64 and Function members nested inside it, work only once all three
            ' blocks have finished.
            ASPX_Admin_Function = New _Admin_Function
            '赋值给类与断的ASPX处理 - 函数类
            ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
            ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
        End If
    End Sub
    ''' <summary>
    ''' Precondition: Sytavex_Net_InitIncludeFiles has run. Each helper is unloaded before its field
    ''' is cleared. If a helper is already Nothing, the call on it throws, so this cannot run twice.
    ''' It stops at the first missing helper and leaves the ones after it loaded.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        If 0 = 0 Then
            ' The helper is unloaded before the field is cleared. Clearing the field first would
            ' make this call throw on Nothing.
            ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
            ASPX_Conn = Nothing
        End If
        '销毁ADMIN对象
        If 0 = 0 Then
            ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
            ASPX_Admin_Admin = Nothing
        End If
        If 0 = 0 Then
            ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
            ASPX_Admin_Function = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Conn, ConnStr and DB keep no value here. Get reads from ASPX_Conn and Set writes into it, so
    ''' any other code holding that same helper sees the change.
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
    ''' Returns whatever the connection helper's CloseConn returns. This class adds no cleanup of
    ''' its own.
    ''' </summary>
    Public Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn()
    End Function
    Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs()
    End Function

#Region "只是为了调试需要,不可以删除,完全是为了配合关于属性里的变量使用 开始"
    ''' <summary>
    ''' Each property in this region reads and writes straight through to a member of
    ''' ASPX_Admin_Function or one of its nested objects. No copy is kept on the page.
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
    Public Property m_lOnBits()
        Get
            ' Goes two levels down, through ASPX_Admin_Function and then its ASPX_Inc_MD5 member,
            ' so both of those must be set or the access throws.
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
    Public Property server_v1()
        Get
            ' Forwards to the ASPX_Inc_NoHack object inside the function helper. The
            ' CSB_NoSqlHack_* properties below go through the same path.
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
    Public Property sBASE_64_CHARACTERS()
        Get
            ' Forwards to the Base64 object nested in the function helper. It is separate from
            ' this class's shared BASE_64_CHARACTERS property, which stays fixed whatever is set
            ' here.
            sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' The arguments are ByRef, so they are passed on by reference. If the helper's matching
    ''' parameter is also ByRef, any change the helper makes reaches the caller's own variable.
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
    ''' These are Subs and return nothing. Any result of md5_FF through md5_II can only come back
    ''' through the ByRef arguments, so callers must pass variables rather than expressions if they
    ''' want to see the result.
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
    ''' From here on, each function returns the helper's result unchanged. The wrapper does no
    ''' conversion or checking, and its return type is Object.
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
    ''' <summary>
    ''' DelFile, DeleteFiles, CopyFiles, CopyFolders and the other file members all go to the same
    ''' function helper. Any errors they raise pass straight through to the caller.
    ''' </summary>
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
    ''' RD and Path leave their parameter without ByRef. VB defaults to ByVal, so unlike their ByRef
    ''' neighbours, changes the helper makes to sPath do not reach the caller.
    ''' </summary>
    Public Function RD(sPath)
        RD = ASPX_Admin_Function.RD(sPath)
    End Function
    Public Function Path(sPath)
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
    ''' <summary>
    ''' Like the other forwarding functions, this passes both arguments through to the helper
    ''' unchanged.
    ''' </summary>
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
    ''' LShift through MD5 call into the MD5 object nested in the function helper. MD5 takes an
    ''' extra stype argument, which is passed along unchanged.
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
    Public Function MD5(ByRef sMessage, ByRef stype)
        MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function
    ''' <summary>
    ''' The parameters here have no ByRef, so they are passed ByVal by default. These calls forward
    ''' to the ASPX_Inc_Function object nested in the function helper.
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
    ''' The Base64 wrappers declare ByVal explicitly, except strAnsi2Unicode below, which is ByRef.
    ''' Only there can a change the helper makes to asContents reach the caller.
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

    '后台顶部菜单:链接到已有的后台页面,工作区为框架 main
    Public Sub Sytavex_Net_Page_Init()
        ' Runs each helper's page init in the same order they were created. Any output those calls
        ' write to Response appears before the menu markup below.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' The head text comes from _Inc_Const.Charsetutf8, not from this class's own Charsetutf8
        ' property.
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Menu</title></head><body>")
        ' Every link is root-relative under /Admin/, so it resolves against the site root whatever
        ' the current page's path is. Each one opens in the frame named main, leaving this menu in
        ' place.
        Response.Write("<a href=""/Admin/AdminList.aspx"" target=""main"">Administrators</a> | ")
        Response.Write("<a href=""/Admin/AdminAdd.aspx"" target=""main"">Add administrator</a> | ")
        Response.Write("<a href=""/Admin/AdminEditPW.aspx"" target=""main"">Change password</a> | ")
        ' Catalogs
        Response.Write("<a href=""/Admin/CatalogList.aspx"" target=""main"">Catalogs</a> | ")
        Response.Write("<a href=""/Admin/CatalogAdd.aspx"" target=""main"">Add catalog</a> | ")
        ' Articles, products, jobs
        Response.Write("<a href=""/Admin/InfoList.aspx"" target=""main"">Articles</a> | ")
        Response.Write("<a href=""/Admin/InfoAdd.aspx"" target=""main"">Add article</a> | ")
        Response.Write("<a href=""/Admin/ProShowList.aspx"" target=""main"">Products</a> | ")
        Response.Write("<a href=""/Admin/ProShowAdd.aspx"" target=""main"">Add product</a> | ")
        Response.Write("<a href=""/Admin/JobList.aspx"" target=""main"">Job openings</a> | ")
        Response.Write("<a href=""/Admin/JobAdd.aspx"" target=""main"">Add job opening</a> | ")
        Response.Write("<a href=""/Admin/JobApplyList.aspx"" target=""main"">Job applications</a> | ")
        ' Links, ads, polls, feedback, mailing list
        Response.Write("<a href=""/Admin/LinkList.aspx"" target=""main"">Links</a> | ")
        Response.Write("<a href=""/Admin/LinkClass.aspx"" target=""main"">Link classes</a> | ")
        Response.Write("<a href=""/Admin/ADItem.aspx"" target=""main"">Ads</a> | ")
        Response.Write("<a href=""/Admin/Vote.aspx"" target=""main"">Polls</a> | ")
        Response.Write("<a href=""/Admin/FeedClassList.aspx"" target=""main"">Feedback forms</a> | ")
        Response.Write("<a href=""/Admin/FeedInfoList.aspx"" target=""main"">Received feedback</a> | ")
        Response.Write("<a href=""/Admin/CommentDel.aspx"" target=""main"">Comments</a> | ")
        Response.Write("<a href=""/Admin/MailList.aspx"" target=""main"">Mailing list</a> | ")
        Response.Write("<a href=""/Admin/MailListClass.aspx"" target=""main"">Mailing-list classes</a> | ")
        ' Members and orders
        Response.Write("<a href=""/Admin/MemberList.aspx"" target=""main"">Members</a> | ")
        Response.Write("<a href=""/Admin/MemberAdd.aspx"" target=""main"">Add member</a> | ")
        Response.Write("<a href=""/Admin/MemberLevel.aspx"" target=""main"">Member levels</a> | ")
        Response.Write("<a href=""/Admin/MemberConfig.aspx"" target=""main"">Member settings</a> | ")
        Response.Write("<a href=""/Admin/MemberMail.aspx"" target=""main"">Mail to members</a> | ")
        Response.Write("<a href=""/Admin/MemberMessageList.aspx"" target=""main"">Messages to members</a> | ")
        Response.Write("<a href=""/Admin/OrderList.aspx"" target=""main"">Orders</a> | ")
        ' Skins, settings and database
        Response.Write("<a href=""/Admin/SkinList.aspx"" target=""main"">Skins and templates</a> | ")
        Response.Write("<a href=""/Admin/SkinClassAdd.aspx"" target=""main"">Add skin</a> | ")
        Response.Write("<a href=""/Admin/Css.aspx"" target=""main"">Style sheet</a> | ")
        Response.Write("<a href=""/Admin/ShowClass.aspx"" target=""main"">Display classes</a> | ")
        Response.Write("<a href=""/Admin/ExtClass.aspx"" target=""main"">Extension classes</a> | ")
        Response.Write("<a href=""/Admin/Keyword.aspx"" target=""main"">Keyword links</a> | ")
        Response.Write("<a href=""/Admin/SysLanguage.aspx"" target=""main"">Language</a> | ")
        Response.Write("<a href=""/Admin/SysMail.aspx"" target=""main"">Mail settings</a> | ")
        Response.Write("<a href=""/Admin/SysBadStr.aspx"" target=""main"">Filter lists</a> | ")
        Response.Write("<a href=""/Admin/ServiceQQ.aspx"" target=""main"">Service QQ</a> | ")
        Response.Write("<a href=""/Admin/DBConfig.aspx"" target=""main"">Database settings</a> | ")
        Response.Write("<a href=""/Admin/DBManage.aspx"" target=""main"">Back up and compact</a> | ")
        Response.Write("<a href=""/Admin/DBUpdate.aspx"" target=""main"">Database upgrade</a> | ")
        ' This is the one link that targets _top, so signing out replaces the whole window, frames
        ' included. It is also the only link without a trailing separator.
        Response.Write("<a href=""/Admin/LoginOut.aspx"" target=""_top"">Sign out</a>")
        Response.Write("</body></html>")
    End Sub

    ''' <summary>
    ''' Nothing in this handler releases the helpers; Sytavex_Net_UnloadIncludeFiles has to be called
    ''' separately once the page is done with them.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If 0 = 0 Then
            ' This must run before Sytavex_Net_InitIncludeFiles, which hands this field to every
            ' helper. If it moved later, each helper would be given Nothing instead of this page.
            ' The If 0 = 0 test is always true, so the assignment always runs.
            Sytavex_Net_Host_Class_Object = Me
        End If
        ' The helpers are created before Sytavex_Net_Page_Init so that anything it reaches through
        ' the pass-through members finds them set. Every pass-through member throws
        ' NullReferenceException while its helper field is Nothing.
        Sytavex_Net_InitIncludeFiles()
        ' Last step of the load: helper page inits followed by the menu. Its output makes up the
        ' page's whole body.
        Sytavex_Net_Page_Init()
    End Sub

End Class
