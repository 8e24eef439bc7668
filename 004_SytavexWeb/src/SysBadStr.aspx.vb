' Serves an admin page for editing four filter lists: names barred from registering, bad words,
' blocked user names and blocked IP addresses, each stored as one column of Sytavex_Filter with
' entries separated by "|". On each load the page sets itself as the host object, builds the
' ASPX_Conn, ASPX_Admin_Admin and ASPX_Admin_Function modules, and then runs
' Sytavex_Net_Page_Init. When the query string has Action=Save, the four posted fields are written
' back to the table first. The page then reads the columns and renders them HTML-encoded in a form
' that posts back to itself. Nearly all other members forward to the modules, so they only work
' after init.
Imports System.Web.UI.Page, System.Web.HttpContext, System.Web.HttpServerUtility, System.Web.HttpApplicationState, System.Web.HttpResponse, System.Web.HttpRequest, System.Web.UI.Control
Partial Public Class _Admin_SysBadStr
    Inherits System.Web.UI.Page
''' <summary>
''' Fields declared without a type are Object and late-bound. Sytavex_Net_Host_Class_Object is set
''' to the page in Page_Load and copied into each module during init. sql and rs hold the filter
''' query and its recordset inside Sytavex_Net_Page_Init.
''' </summary>
Public Sytavex_Net_Host_Class_Object, sql, rs, IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig, DataBaseName, ExtName, SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword, AdminCheckID, AdminCheckUserName, AdminCheckPassWord, AdminCheckIsAdmin, AdminCheckLoginState
''' <summary>
''' These three stay Nothing until Sytavex_Net_InitIncludeFiles runs. Every forwarding member below
''' dereferences one of them, so calling it earlier throws NullReferenceException.
''' </summary>
Public ASPX_Conn As _Conn
Public ASPX_Admin_Admin As _Admin_Admin
Public ASPX_Admin_Function As _Admin_Function
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Builds the modules in a fixed order: ASPX_Conn, then ASPX_Admin_Admin, then
    ''' ASPX_Admin_Function. Each module is given the host reference before its own
    ''' Sytavex_Net_InitIncludeFiles call, so anything that module's init reads from the host is
    ''' already set.
    ''' </summary>
    Sub Sytavex_Net_InitIncludeFiles()
        ASPX_Conn = New _Conn()
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Admin = New _Admin_Admin()
        ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Function = New _Admin_Function()
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
    End Sub
    ''' <summary>
    ''' Only valid after Sytavex_Net_InitIncludeFiles. A call before init, or a second call, hits a
    ''' Nothing field and throws. Each module is unloaded before its reference is dropped.
    ''' </summary>
    Sub Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing
    End Sub
''' <summary>
''' The page stores nothing itself; each get and set goes straight to ASPX_Conn.
''' Sytavex_Net_Page_Init relies on this property for both the update command and the select query.
''' </summary>
Property Conn()
    Get
        Return ASPX_Conn.Conn
    End Get
    Set
        ASPX_Conn.Conn = Value
    End Set
End Property

Property ConnStr()
    Get
        Return ASPX_Conn.ConnStr
    End Get
    Set
        ASPX_Conn.ConnStr = Value
    End Set
End Property

''' <summary>
''' The brackets make DB an escaped identifier. Like Conn and ConnStr, it only passes through to
''' ASPX_Conn.
''' </summary>
Property [DB]()
    Get
        Return ASPX_Conn.[DB]
    End Get
    Set
        ASPX_Conn.[DB] = Value
    End Set
End Property

''' <summary>
''' Returns whatever ASPX_Conn.CloseConn returns, typed as Object, by assigning to the function
''' name. CloseRs below works the same way.
''' </summary>
Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn()
End Function
Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs()
End Function
'公用函数集
Public Shared ReadOnly Property CE_Conn()
    Get
        ' Shared read-only properties need no instance and no init, unlike the forwarding members.
        ' Each get returns the same fixed literal.
        Return ""
    End Get
End Property

Public Shared ReadOnly Property CE_RS()
    Get
        Return ""
    End Get
End Property

Public Shared ReadOnly Property CE_FSO()
    Get
        Return ""
    End Get
End Property

Public Shared ReadOnly Property CE_HTTP()
    Get
        Return ""
    End Get
End Property

'系统配置
Public Shared ReadOnly Property Charsetutf8()
    Get
        Return ""
    End Get
End Property

'MD5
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

''' <summary>
''' Keeps the relation BITS_TO_A_WORD = BITS_TO_A_BYTE × BYTES_TO_A_WORD, that is 8 × 4 = 32.
''' Changing one of the three values without the others breaks that relation.
''' </summary>
Public Shared ReadOnly Property BITS_TO_A_WORD()
    Get
        Return 32
    End Get
End Property

'BASE_64_CHARACTERS
Public Shared ReadOnly Property BASE_64_CHARACTERS()
    Get
        Return ""
    End Get
End Property

''' <summary>
''' A pass-through to ASPX_Admin_Function. The same holds for o below.
''' </summary>
Property InstalledObjects()
    Get
        Return ASPX_Admin_Function.InstalledObjects
    End Get
    Set
        ASPX_Admin_Function.InstalledObjects = Value
    End Set
End Property

Property o()
    Get
        Return ASPX_Admin_Function.o
    End Get
    Set
        ASPX_Admin_Function.o = Value
    End Set
End Property

''' <summary>
''' Reaches two levels down, through ASPX_Admin_Function to its ASPX_Inc_MD5 member. That inner
''' member must also be non-Nothing, not just ASPX_Admin_Function. m_l2Power follows the same path.
''' </summary>
Property m_lOnBits()
    Get
        Return ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
    End Get
    Set
        ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = Value
    End Set
End Property

Property m_l2Power()
    Get
        Return ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
    End Get
    Set
        ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = Value
    End Set
End Property

''' <summary>
''' This property and the CSB_NoSqlHack properties after it read and write
''' ASPX_Admin_Function.ASPX_Inc_NoHack directly. The page keeps no copy, so a value set here is not
''' cached and every get asks the module again.
''' </summary>
Property server_v1()
    Get
        Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
    End Get
    Set
        ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = Value
    End Set
End Property

Property server_v2()
    Get
        Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
    End Get
    Set
        ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = Value
    End Set
End Property

Property CSB_NoSqlHack_AllStr()
    Get
        Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
    End Get
    Set
        ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = Value
    End Set
End Property

Property CSB_NoSqlHack_Str()
    Get
        Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
    End Get
    Set
        ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = Value
    End Set
End Property

Property CSB_NoSqlHack_ComeUrlGet()
    Get
        Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
    End Get
    Set
        ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = Value
    End Set
End Property

Property CSB_NoSqlHack_ComeUrlPost()
    Get
        Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
    End Get
    Set
        ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = Value
    End Set
End Property

Property CSB_NoSqlHack_Get()
    Get
        Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
    End Get
    Set
        ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = Value
    End Set
End Property

Property CSB_NoSqlHack_Post()
    Get
        Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
    End Get
    Set
        ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = Value
    End Set
End Property

Property CSB_NoSqlHack_i()
    Get
        Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
    End Get
    Set
        ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = Value
    End Set
End Property

''' <summary>
''' Unlike the shared BASE_64_CHARACTERS on this page, which returns a fixed literal, this instance
''' property reads and writes the ASPX_Inc_Base64 module's own value.
''' </summary>
Property sBASE_64_CHARACTERS()
    Get
        Return ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
    End Get
    Set
        ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = Value
    End Set
End Property

''' <summary>
''' Arguments are declared ByRef and handed on unchanged. The page adds no checks or defaults, so
''' message and gourl reach ASPX_Admin_Function exactly as the caller gave them.
''' </summary>
Sub ReturnMsgBox(ByRef message, ByRef gourl)
        ASPX_Admin_Function.ReturnMsgBox(message, gourl)
End Sub
Sub ReturnNoBox(ByRef gourl)
        ASPX_Admin_Function.ReturnNoBox(gourl)
End Sub
Sub ReturnHtmlInfo(ByRef title, ByRef info, ByRef gourl)
        ASPX_Admin_Function.ReturnHtmlInfo(title, info, gourl)
End Sub
Sub ReturnHtmlInfo2(ByRef title, ByRef info)
        ASPX_Admin_Function.ReturnHtmlInfo2(title, info)
End Sub
Sub ReturnErrMessage(ByRef title, ByRef info)
        ASPX_Admin_Function.ReturnErrMessage(title, info)
End Sub
''' <summary>
''' A Sub returns no value, so any result from these four MD5 helpers can only reach the caller
''' through its arguments or through the module's state.
''' </summary>
Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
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
''' <summary>
''' Like every Function that follows, this returns the module's result as Object by assigning it to
''' the function name.
''' </summary>
Function CheckSytavexDomain()
        CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain()
End Function
Function SytavexDomainFree()
        SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree()
End Function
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
    ''' RD and Path take their argument ByVal, so the forwarder gets its own copy of the caller's
    ''' value, unlike the ByRef neighbours around them.
    ''' </summary>
    Function RD(Byval sPath)
        RD = ASPX_Admin_Function.RD(sPath)
    End Function
    Function Path(Byval sPath)
        Path = ASPX_Admin_Function.Path(sPath)
    End Function
    Function bc(ByRef t, ByRef s)
        bc = ASPX_Admin_Function.bc(t, s)
    End Function
    Function getcode()
        getcode = ASPX_Admin_Function.getcode()
    End Function
    ''' <summary>
    ''' Forwards all four mail arguments in the same order. Any sending work and any failure
    ''' handling happen in ASPX_Admin_Function.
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
    ''' datatable and wherestr are passed on as given, so the page does no quoting of its own before
    ''' they reach the module.
    ''' </summary>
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
    ''' <summary>
    ''' From here down to MD5, each helper goes through ASPX_Admin_Function.ASPX_Inc_MD5, the same
    ''' nested member used by the m_lOnBits and m_l2Power properties.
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
    Function ConvertToWordArray(ByRef sMessage)
        ConvertToWordArray = ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    Function WordToHex(ByRef lValue)
        WordToHex = ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function
    Function MD5(ByRef sMessage, ByRef stype)
        MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function
    ''' <summary>
    ''' This group reaches ASPX_Admin_Function.ASPX_Inc_Function, a third nested member. All of its
    ''' arguments are ByVal, while the DiffDay through cutStr forwarders take theirs ByRef.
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
    ''' <summary>
    ''' This group goes through ASPX_Admin_Function.ASPX_Inc_Base64. Only strAnsi2Unicode takes its
    ''' argument ByRef; the others take theirs ByVal.
    ''' </summary>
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
    Function strAnsi2Unicode(ByRef asContents)
        strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function
    ''' <summary>
    ''' Load fires on every request, postbacks included, so the modules are rebuilt each time. The
    ''' order matters: the host reference must be set before init hands it to the modules, and
    ''' Sytavex_Net_Page_Init runs last so every forwarding member it uses has a live module behind
    ''' it.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        Sytavex_Net_Host_Class_Object = Me
        Sytavex_Net_InitIncludeFiles()
        Call Sytavex_Net_Page_Init()
    End Sub
    '过滤设置: 禁止注册的用户名、过滤的不良词语、禁止的用户与IP, 各以 | 分隔; Action=Save 保存
    Public Sub Sytavex_Net_Page_Init()
        ' The modules' page init runs in the same order they were built, and before this page
        ' reads the request or touches the connection.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' An absent Action compares unequal to "Save", so a plain visit skips the update and only
        ' renders the form.
        If Request.QueryString("Action") = "Save" Then
            ' Creates the ADO Command by ProgID through late-bound COM, so the ADODB classes must
            ' be registered on the server for this branch to run.
            Dim cmd = Interaction.CreateObject("ADODB.Command")
            ' Uses the same connection object that ASPX_Conn exposes through the Conn property.
            cmd.ActiveConnection = Conn
            ' The statement has no WHERE clause, so every row in Sytavex_Filter receives the same
            ' four values. The form below shows only the first row returned.
            cmd.CommandText = "update Sytavex_Filter set Nostr=?,Badstr=?,LimitUser=?,LimitIP=?"
            ' ADO binds the "?" markers by position in append order, so this array must match the
            ' SET list. Nostr fills the first marker and LimitIP the fourth. Reordering either
            ' side writes the values into the wrong columns.
            For Each name In New String() {"Nostr", "Badstr", "LimitUser", "LimitIP"}
                ' Trim removes surrounding spaces, and a missing form field arrives as Nothing,
                ' which Trim turns into an empty string. Passing the value as a parameter rather
                ' than joining it into the SQL text keeps quotes and "|" as literal data.
                cmd.Parameters.Append(cmd.CreateParameter(name, 203, 1, 10000, Trim(Request.Form(name))))
            Next
            cmd.Execute()
            ReturnMsgBox("Saved.", "SysBadStr.aspx")
        End If
        ' Reads the current row of the recordset, which is the first row the query returns. The
        ' field reads below expect at least one row, because reading a field while the recordset
        ' is at EOF raises an ADO error.
        sql = "select Nostr,Badstr,LimitUser,LimitIP from Sytavex_Filter"
        rs = Conn.Execute(sql)
        ' The textarea names match the form keys read in the save branch, and the form action adds
        ' Action=Save. Submitting the form therefore posts the same four fields straight back to
        ' the update.
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Filter lists</title></head><body><h3>Filter lists (entries separated by |)</h3><form method=""post"" action=""SysBadStr.aspx?Action=Save"">")
        ' Appending "" turns a DBNull column into an empty string before encoding. HtmlEncode
        ' keeps stored text from breaking the textarea: "a<b|c" is written as "a&lt;b|c", the
        ' browser shows "a<b|c", and the original text posts back.
        Response.Write("<p>Names that may not register:<br /><textarea name=""Nostr"" rows=""4"" cols=""80"">" & Server.HtmlEncode(rs("Nostr") & "") & "</textarea></p>")
        Response.Write("<p>Bad words:<br /><textarea name=""Badstr"" rows=""4"" cols=""80"">" & Server.HtmlEncode(rs("Badstr") & "") & "</textarea></p>")
        Response.Write("<p>Blocked user names:<br /><textarea name=""LimitUser"" rows=""4"" cols=""80"">" & Server.HtmlEncode(rs("LimitUser") & "") & "</textarea></p>")
        Response.Write("<p>Blocked IP addresses:<br /><textarea name=""LimitIP"" rows=""4"" cols=""80"">" & Server.HtmlEncode(rs("LimitIP") & "") & "</textarea></p>")
        Response.Write("<p><input type=""submit"" value=""Save"" /></p></form></body></html>")
        ' Closes only the recordset. The connection belongs to ASPX_Conn and is not closed here.
        rs.Close()
    End Sub

End Class
