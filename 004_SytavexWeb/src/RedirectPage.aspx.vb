' Looks up a catalog entry by the ID in the query string, works out the path of its generated
' static page, and redirects the browser there, or shows a message when no such page exists. The
' page builds four helper objects in Page_Load and passes itself to each as host. It then
' re-exposes members of those helpers, and of helpers nested inside ASPX_Admin_Function, as
' forwarding properties and methods. State lives in the helpers rather than on the page, so every
' instance getter and setter reads or writes a helper member and needs the helpers to exist.
' Control runs from Page_Load to Sytavex_Net_InitIncludeFiles, then Sytavex_Net_Page_Init, which
' queries the database, checks the file and redirects.
Option Explicit On
Option Strict Off
Imports System.Web.UI
Imports System.Web
Imports System.IO
Partial Public Class _Admin_RedirectPage
  Inherits System.Web.UI.Page
  ''' <summary>
  ''' Set to the page itself by Page_Load and handed to every helper in Sytavex_Net_InitIncludeFiles.
  ''' Under Option Strict Off, this and the other untyped fields and properties are Object and bound
  ''' late. Member errors on them surface only at run time.
  ''' </summary>
  Public Sytavex_Net_Host_Class_Object
  ''' <summary>
  ''' Set in Sytavex_Net_Page_Init from Val of the SID query value, so it holds a Double. A missing
  ''' or non-numeric value gives 0, and the catalog lookup then searches for ID 0 like any other ID.
  ''' </summary>
  Public SID
  ''' <summary>
  ''' Also set through Val. Only a value greater than 0 selects a content page, so 0, a negative
  ''' number or a missing PostID all lead to the catalog page itself.
  ''' </summary>
  Public PostID
  ''' <summary>
  ''' Receives the recordset returned by the ADODB command in Sytavex_Net_Page_Init. Its EOF flag
  ''' tells that method whether the catalog ID matched a row.
  ''' </summary>
  Public rs
  Public sql
  Public tablename
  ''' <summary>
  ''' Assigned only when the catalog row exists, and otherwise left as it was. It is then checked
  ''' with FileExist and used as the redirect target.
  ''' </summary>
  Public FNPath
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
  ''' These four helpers are created per page instance in Sytavex_Net_InitIncludeFiles. Every
  ''' forwarding property and method below dereferences one of them. Touching any of those members
  ''' before that call throws a NullReferenceException.
  ''' </summary>
  Public ASPX_Conn As _Conn
  Public ASPX_Admin_Admin As _Admin_Admin
  Public ASPX_Admin_Function As _Admin_Function
  Public ASPX_Inc_ConfigSetting As _Inc_ConfigSetting
  ''' <summary>
  ''' Builds the helpers in a fixed order: Conn, Admin_Admin, Admin_Function, then ConfigSetting.
  ''' Each one gets the host object before its own init call, so that init can already reach this
  ''' page. Swapping the two statements on a line would run the init before its host is assigned. A
  ''' new helper needs the same three steps here and a matching line in
  ''' Sytavex_Net_UnloadIncludeFiles.
  ''' </summary>
  Public Sub Sytavex_Net_InitIncludeFiles()
    ASPX_Conn = New _Conn
    ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object : ASPX_Conn.Sytavex_Net_InitIncludeFiles()
    ASPX_Admin_Admin = New _Admin_Admin
    ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object : ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
    ASPX_Admin_Function = New _Admin_Function
    ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object : ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
    ASPX_Inc_ConfigSetting = New _Inc_ConfigSetting
    ASPX_Inc_ConfigSetting.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object : ASPX_Inc_ConfigSetting.Sytavex_Net_InitIncludeFiles()
  End Sub
  ''' <summary>
  ''' Only valid after Sytavex_Net_InitIncludeFiles. Each helper is unloaded and then set to Nothing.
  ''' A second call, or a call before init, therefore fails on the first field. After this call,
  ''' every forwarding member of the page fails the same way.
  ''' </summary>
  Public Sub Sytavex_Net_UnloadIncludeFiles()
    ASPX_Conn.Sytavex_Net_UnloadIncludeFiles() : ASPX_Conn = Nothing
    ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles() : ASPX_Admin_Admin = Nothing
    ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles() : ASPX_Admin_Function = Nothing
    ASPX_Inc_ConfigSetting.Sytavex_Net_UnloadIncludeFiles() : ASPX_Inc_ConfigSetting = Nothing
  End Sub
  ''' <summary>
  ''' Sytavex_Net_Page_Init assigns this value to the command's ActiveConnection, so ASPX_Conn must
  ''' hold a usable connection by the time that method runs its query.
  ''' </summary>
  Public Property Conn
    Get
      Conn = ASPX_Conn.Conn
    End Get
    Set(ByVal value)
      ASPX_Conn.Conn = value
    End Set
  End Property
  Public Property ConnStr
    Get
      ConnStr = ASPX_Conn.ConnStr
    End Get
    Set(ByVal value)
      ASPX_Conn.ConnStr = value
    End Set
  End Property
  Public Property DB
    Get
      DB = ASPX_Conn.DB
    End Get
    Set(ByVal value)
      ASPX_Conn.DB = value
    End Set
  End Property
  Public Function CloseConn()
    CloseConn = ASPX_Conn.CloseConn()
  End Function
  Public Function CloseRs()
    CloseRs = ASPX_Conn.CloseRs()
  End Function
  ''' <summary>
  ''' The Shared members read from _Inc_Function directly rather than through a helper instance.
  ''' They therefore work before Sytavex_Net_InitIncludeFiles and are the same for every page
  ''' instance.
  ''' </summary>
  Public Shared ReadOnly Property CE_Conn
    Get
      CE_Conn = _Inc_Function._CE_Conn
    End Get
  End Property
  Public Shared ReadOnly Property CE_RS
    Get
      CE_RS = _Inc_Function._CE_RS
    End Get
  End Property
  Public Shared ReadOnly Property CE_FSO
    Get
      CE_FSO = _Inc_Function._CE_FSO
    End Get
  End Property
  Public Shared ReadOnly Property CE_HTTP
    Get
      CE_HTTP = _Inc_Function._CE_HTTP
    End Get
  End Property
  Public Shared ReadOnly Property Charsetutf8
    Get
      Charsetutf8 = _Inc_Function._Charsetutf8
    End Get
  End Property
  ''' <summary>
  ''' Unlike the shared properties above, this one and the next two return literals and do not read
  ''' _Inc_Function.
  ''' </summary>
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
  ''' <summary>
  ''' 32 is the product of the two constants above: 8 bits per byte times 4 bytes per word. All
  ''' three are plain literals, so changing one does not update the others.
  ''' </summary>
  Public Shared ReadOnly Property BITS_TO_A_WORD
    Get
      BITS_TO_A_WORD = 32
    End Get
  End Property
  Public Shared ReadOnly Property BASE_64_CHARACTERS
    Get
      BASE_64_CHARACTERS = _Inc_Function._BASE_64_CHARACTERS
    End Get
  End Property
  Public Property InstalledObjects
    Get
      InstalledObjects = ASPX_Admin_Function.InstalledObjects
    End Get
    Set(ByVal value)
      ASPX_Admin_Function.InstalledObjects = value
    End Set
  End Property
  Public Property o
    Get
      o = ASPX_Admin_Function.o
    End Get
    Set(ByVal value)
      ASPX_Admin_Function.o = value
    End Set
  End Property
  ''' <summary>
  ''' Goes one level deeper than the members above, to the ASPX_Inc_MD5 member of
  ''' ASPX_Admin_Function. Reads and writes land on that MD5 helper, so both ASPX_Admin_Function and
  ''' its ASPX_Inc_MD5 must be set, or the access throws.
  ''' </summary>
  Public Property m_lOnBits
    Get
      m_lOnBits = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
    End Get
    Set(ByVal value)
      ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
    End Set
  End Property
  Public Property m_l2Power
    Get
      m_l2Power = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
    End Get
    Set(ByVal value)
      ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
    End Set
  End Property
  ''' <summary>
  ''' Like the MD5 state above, these NoHack properties reach through ASPX_Admin_Function to its
  ''' ASPX_Inc_NoHack member. They fail if either link is Nothing.
  ''' </summary>
  Public Property server_v1
    Get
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
  ''' <summary>
  ''' Not the same member as the shared BASE_64_CHARACTERS. This one is read and written on
  ''' ASPX_Admin_Function's ASPX_Inc_Base64 instance and needs the helpers built. That one is
  ''' read-only, comes from _Inc_Function, and works without them.
  ''' </summary>
  Public Property sBASE_64_CHARACTERS
    Get
      sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
    End Get
    Set(ByVal value)
      ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
    End Set
  End Property
  ''' <summary>
  ''' Arguments are passed straight on ByRef. Any assignment the helper makes to a parameter
  ''' therefore reaches the caller's variable, while a literal argument goes in as a temporary and
  ''' the change is lost.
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
  ''' A Sub returns no value, so any result of this round step can come back only through its ByRef
  ''' arguments or through state on the MD5 helper. Forwarding ByRef keeps the caller's variables
  ''' linked to the helper's parameters.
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
  ''' From here on, each function hands its arguments to the helper and returns the helper's result
  ''' unchanged. With no declared return type under Option Strict Off, that result is typed Object
  ''' and bound late by callers.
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
  Public Function DisI(ByRef b)
    DisI = ASPX_Admin_Function.DisI(b)
  End Function
  ''' <summary>
  ''' RD and Path take their argument ByVal, unlike their ByRef neighbours. The helper can therefore
  ''' not reassign the caller's variable through them.
  ''' </summary>
  Public Function RD(ByVal sPath)
    RD = ASPX_Admin_Function.RD(sPath)
  End Function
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
  ''' <summary>
  ''' The bit-shift, add and round functions below all reach the ASPX_Inc_MD5 member of
  ''' ASPX_Admin_Function, so they share whatever state that one instance holds, including m_lOnBits
  ''' and m_l2Power above.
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
  ''' These go through ASPX_Admin_Function's ASPX_Inc_Function member rather than the shared
  ''' _Inc_Function members used by CE_Conn and the others. Unlike those, they throw if the helpers
  ''' have not been built.
  ''' </summary>
  Public Function InStrCheck(ByVal cValue, ByVal iValue)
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
  ''' Base64Encode, Base64Decode, strUnicodeLen and strUnicode2Ansi take their argument ByVal and
  ''' run on ASPX_Admin_Function's ASPX_Inc_Base64 instance.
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
  ''' <summary>
  ''' The only Base64 forwarder that passes its argument ByRef, so an assignment to it inside the
  ''' helper reaches the caller's variable.
  ''' </summary>
  Public Function strAnsi2Unicode(ByRef asContents)
    strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
  End Function
  ''' <summary>
  ''' Site settings are stored on ASPX_Inc_ConfigSetting, which Sytavex_Net_InitIncludeFiles creates
  ''' anew on every load. A value written through these setters is held by an object that does not
  ''' outlive the current page instance.
  ''' </summary>
  Public Property sqlsetting
    Get
      sqlsetting = ASPX_Inc_ConfigSetting.sqlsetting
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.sqlsetting = value
    End Set
  End Property
  Public Property rssetting
    Get
      rssetting = ASPX_Inc_ConfigSetting.rssetting
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.rssetting = value
    End Set
  End Property
  Public Property cachesysdata
    Get
      cachesysdata = ASPX_Inc_ConfigSetting.cachesysdata
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.cachesysdata = value
    End Set
  End Property
  Public Property TemplateHtml
    Get
      TemplateHtml = ASPX_Inc_ConfigSetting.TemplateHtml
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.TemplateHtml = value
    End Set
  End Property
  Public Property FName
    Get
      FName = ASPX_Inc_ConfigSetting.FName
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.FName = value
    End Set
  End Property
  Public Property MainMenuID
    Get
      MainMenuID = ASPX_Inc_ConfigSetting.MainMenuID
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.MainMenuID = value
    End Set
  End Property
  Public Property SiteName
    Get
      SiteName = ASPX_Inc_ConfigSetting.SiteName
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.SiteName = value
    End Set
  End Property
  Public Property SiteIsClose
    Get
      SiteIsClose = ASPX_Inc_ConfigSetting.SiteIsClose
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.SiteIsClose = value
    End Set
  End Property
  Public Property CloseIntro
    Get
      CloseIntro = ASPX_Inc_ConfigSetting.CloseIntro
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.CloseIntro = value
    End Set
  End Property
  Public Property CompanyName
    Get
      CompanyName = ASPX_Inc_ConfigSetting.CompanyName
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.CompanyName = value
    End Set
  End Property
  Public Property CreatTime
    Get
      CreatTime = ASPX_Inc_ConfigSetting.CreatTime
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.CreatTime = value
    End Set
  End Property
  Public Property SiteICP
    Get
      SiteICP = ASPX_Inc_ConfigSetting.SiteICP
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.SiteICP = value
    End Set
  End Property
  Public Property AdminMail
    Get
      AdminMail = ASPX_Inc_ConfigSetting.AdminMail
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.AdminMail = value
    End Set
  End Property
  ''' <summary>
  ''' Sytavex_Net_Page_Init places this value directly between a leading "/" and the catalog
  ''' filename and adds no separator. For example, "html/" with filename "news" gives "/html/news",
  ''' while "html" would give "/htmlnews". It should therefore end with "/" or be empty.
  ''' </summary>
  Public Property HtmlPath
    Get
      HtmlPath = ASPX_Inc_ConfigSetting.HtmlPath
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.HtmlPath = value
    End Set
  End Property
  ''' <summary>
  ''' Used for content pages only. Sytavex_Net_Page_Init adds the dot itself, so a value of "html"
  ''' yields "12.html", and a value of ".html" would yield "12..html".
  ''' </summary>
  Public Property FNExtName
    Get
      FNExtName = ASPX_Inc_ConfigSetting.FNExtName
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.FNExtName = value
    End Set
  End Property
  Public Property FNType
    Get
      FNType = ASPX_Inc_ConfigSetting.FNType
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.FNType = value
    End Set
  End Property
  Public Property ProFNType
    Get
      ProFNType = ASPX_Inc_ConfigSetting.ProFNType
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.ProFNType = value
    End Set
  End Property
  Public Property PerPageInfo
    Get
      PerPageInfo = ASPX_Inc_ConfigSetting.PerPageInfo
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.PerPageInfo = value
    End Set
  End Property
  Public Property PerPagePic
    Get
      PerPagePic = ASPX_Inc_ConfigSetting.PerPagePic
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.PerPagePic = value
    End Set
  End Property
  Public Property PerPagePro
    Get
      PerPagePro = ASPX_Inc_ConfigSetting.PerPagePro
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.PerPagePro = value
    End Set
  End Property
  Public Property PerPageShop
    Get
      PerPageShop = ASPX_Inc_ConfigSetting.PerPageShop
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.PerPageShop = value
    End Set
  End Property
  Public Property PerPageDown
    Get
      PerPageDown = ASPX_Inc_ConfigSetting.PerPageDown
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.PerPageDown = value
    End Set
  End Property
  Public Property PerPageJob
    Get
      PerPageJob = ASPX_Inc_ConfigSetting.PerPageJob
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.PerPageJob = value
    End Set
  End Property
  Public Property NewIsClose
    Get
      NewIsClose = ASPX_Inc_ConfigSetting.NewIsClose
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.NewIsClose = value
    End Set
  End Property
  Public Property NewDays
    Get
      NewDays = ASPX_Inc_ConfigSetting.NewDays
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.NewDays = value
    End Set
  End Property
  Public Property SysSkinID
    Get
      SysSkinID = ASPX_Inc_ConfigSetting.SysSkinID
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.SysSkinID = value
    End Set
  End Property
  Public Property CateJobID
    Get
      CateJobID = ASPX_Inc_ConfigSetting.CateJobID
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.CateJobID = value
    End Set
  End Property
  Public Property IndexTitle
    Get
      IndexTitle = ASPX_Inc_ConfigSetting.IndexTitle
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.IndexTitle = value
    End Set
  End Property
  Public Property IndexFileName
    Get
      IndexFileName = ASPX_Inc_ConfigSetting.IndexFileName
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.IndexFileName = value
    End Set
  End Property
  Public Property IndexKeywords
    Get
      IndexKeywords = ASPX_Inc_ConfigSetting.IndexKeywords
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.IndexKeywords = value
    End Set
  End Property
  Public Property IndexDescription
    Get
      IndexDescription = ASPX_Inc_ConfigSetting.IndexDescription
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.IndexDescription = value
    End Set
  End Property
  Public Property SplitText
    Get
      SplitText = ASPX_Inc_ConfigSetting.SplitText
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.SplitText = value
    End Set
  End Property
  Public Property rsskin
    Get
      rsskin = ASPX_Inc_ConfigSetting.rsskin
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.rsskin = value
    End Set
  End Property
  Public Property sqlskin
    Get
      sqlskin = ASPX_Inc_ConfigSetting.sqlskin
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.sqlskin = value
    End Set
  End Property
  Public Property show_indextemplate
    Get
      show_indextemplate = ASPX_Inc_ConfigSetting.show_indextemplate
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.show_indextemplate = value
    End Set
  End Property
  Public Property show_cssjs
    Get
      show_cssjs = ASPX_Inc_ConfigSetting.show_cssjs
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.show_cssjs = value
    End Set
  End Property
  Public Property show_header
    Get
      show_header = ASPX_Inc_ConfigSetting.show_header
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.show_header = value
    End Set
  End Property
  Public Property show_bottom
    Get
      show_bottom = ASPX_Inc_ConfigSetting.show_bottom
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.show_bottom = value
    End Set
  End Property
  Public Property show_searchtemplate
    Get
      show_searchtemplate = ASPX_Inc_ConfigSetting.show_searchtemplate
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.show_searchtemplate = value
    End Set
  End Property
  Public Property show_sitemaptemplate
    Get
      show_sitemaptemplate = ASPX_Inc_ConfigSetting.show_sitemaptemplate
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.show_sitemaptemplate = value
    End Set
  End Property
  Public Property dataskin
    Get
      dataskin = ASPX_Inc_ConfigSetting.dataskin
    End Get
    Set(ByVal value)
      ASPX_Inc_ConfigSetting.dataskin = value
    End Set
  End Property

  '预览生成的前台页面: SID 为栏目(sytavex_catalog)ID, PostID 为栏目内容 ID(为 0 则是栏目页本身);
  '页面在 HtmlPath 下: 栏目页 filename.filetype, 内容页 filename/PostID.FNExtName; 未生成则提示
  Public Sub Sytavex_Net_Page_Init()
    ' Runs each helper's own page-init in the order the helpers were built, before the query
    ' string is read. Conn, HtmlPath and FNExtName are read only after all four have had this
    ' step.
    ASPX_Conn.Sytavex_Net_Page_Init()
    ASPX_Admin_Admin.Sytavex_Net_Page_Init()
    ASPX_Admin_Function.Sytavex_Net_Page_Init()
    ASPX_Inc_ConfigSetting.Sytavex_Net_Page_Init()
    ' Val reads the leading number of the string and gives 0 when there is none.
    ' "SID=7&PostID=12x" gives SID 7 and PostID 12, and "PostID=abc" or no PostID gives 0, which
    ' selects the catalog page.
    SID = Val(Request.QueryString("SID")) : PostID = Val(Request.QueryString("PostID"))
    ' The command is created by ProgID and held as Object, so every member call on cmd and on the
    ' recordset it returns is late bound.
    Dim cmd = CreateObject("ADODB.Command")
    cmd.ActiveConnection = Conn
    cmd.CommandText = "select filename,filetype from sytavex_catalog where ID=?"
    ' ADO parameter type 3 is adInteger and direction 1 is adParamInput, with a size of 4 bytes.
    ' SID is bound to the "?" placeholder rather than written into the SQL text.
    cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, SID))
    ' When no catalog row has that ID, the returned recordset is at EOF straight away, and the
    ' next line leaves FNPath unassigned.
    rs = cmd.Execute()
    ' IIf evaluates both branches, so rs("filetype") is read even for a content page, which is
    ' fine once a row exists. Example: HtmlPath "html/", filename "news", PostID 12 and FNExtName
    ' "html" give "/html/news/12.html". With PostID 0 and filetype "htm", the same row gives
    ' "/html/news.htm".
    If Not rs.EOF Then FNPath = "/" & HtmlPath & rs("filename") & IIf(PostID > 0, "/" & PostID & "." & FNExtName, "." & rs("filetype"))
    ' OrElse stops at rs.EOF when no row matched, so FileExist is called only with a path built on
    ' the line above. An empty string is passed as the target URL of the message.
    If rs.EOF OrElse Not FileExist(FNPath) Then ReturnMsgBox("This page has not been generated yet.", "")
    ' FNPath is a site-root path, so the browser is sent to it on the same host. Response.Redirect
    ' with a single argument also ends the current response.
    Response.Redirect(FNPath)
  End Sub

  ''' <summary>
  ''' The order here matters. The host reference must be set before the helpers are built, because
  ''' each helper is handed it while being built. The helpers must exist before
  ''' Sytavex_Net_Page_Init, because any forwarding member used there dereferences them.
  ''' </summary>
  Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    Sytavex_Net_Host_Class_Object = Me
    Sytavex_Net_InitIncludeFiles()
    Sytavex_Net_Page_Init()
  End Sub
End Class
