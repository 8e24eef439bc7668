Partial Public Class _Admin_FeedClassAdd
	Inherits System.Web.UI.Page

  '-------------------------------
  Public Sytavex_Net_Host_Class_Object
  ''' <summary>
  ''' Nothing until Sytavex_Net_InitIncludeFiles runs, so any forwarding member below used before
  ''' Page_Load throws a NullReferenceException.
  ''' </summary>
  Public ASPX_Conn As _Conn
  ''' <summary>
  ''' Declared without As, so each of these fields is typed Object and any member access through
  ''' them is late-bound. The file therefore compiles only with Option Strict Off.
  ''' </summary>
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
  ''' <summary>
  ''' Both fields start as Nothing and are filled by Sytavex_Net_InitIncludeFiles, so every
  ''' forwarding member that names them has the same before-Page_Load limit as ASPX_Conn.
  ''' </summary>
  Public ASPX_Admin_Admin As _Admin_Admin
  Public ASPX_Admin_Function As _Admin_Function

  ''' <summary>
  ''' Public and Object-typed, so any code holding the host reference can read or replace them, and
  ''' no type check applies to what is stored.
  ''' </summary>
  Public AdminCheckID
  Public AdminCheckUserName
  Public AdminCheckPassWord
  Public AdminCheckIsAdmin
  Public AdminCheckLoginState

  Public Const CE_Conn = ""
  Public Const CE_RS = ""
  Public Const CE_FSO = ""
  Public Const CE_HTTP = ""
  Public Const Charsetutf8 = ""
  ''' <summary>
  ''' BITS_TO_A_WORD is BITS_TO_A_BYTE times BYTES_TO_A_WORD: 8 × 4 = 32.
  ''' </summary>
  Public Const BITS_TO_A_BYTE = 8
  Public Const BYTES_TO_A_WORD = 4
  Public Const BITS_TO_A_WORD = 32
  Public Const BASE_64_CHARACTERS = ""

  ''' <summary>
  ''' Creates the three modules in a fixed order: connection, admin login, then helper functions.
  ''' Each module gets the host reference before its own InitIncludeFiles call, so that setup
  ''' already has it. Calling this twice replaces the modules without unloading the old ones.
  ''' </summary>
  Public Sub Sytavex_Net_InitIncludeFiles()
    ASPX_Conn = New _Conn
    ' The current value of the field is copied here, so Sytavex_Net_Host_Class_Object must already
    ' be set. If it is assigned later, this module keeps Nothing.
    ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
    ' Runs the connection module's own setup once the host reference is in place. The two later
    ' modules are created only after this call returns.
    ASPX_Conn.Sytavex_Net_InitIncludeFiles()

    ' Built only after ASPX_Conn has finished its setup. While this module's setup runs, the
    ' page's Conn, ConnStr, DB, CloseConn and CloseRs members already reach a live connection
    ' module.
    ASPX_Admin_Admin = New _Admin_Admin
    ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
    ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()

    ' Created last, so its setup runs with both earlier modules in place. Every member from
    ' InstalledObjects down forwards here, so all of them throw until this line has run.
    ASPX_Admin_Function = New _Admin_Function
    ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
    ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
  End Sub

  ''' <summary>
  ''' Unloads in the same order as setup and then drops each reference. Running it before
  ''' Sytavex_Net_InitIncludeFiles, or running it twice, throws a NullReferenceException at the first
  ''' call, because the fields are then Nothing.
  ''' </summary>
  Public Sub Sytavex_Net_UnloadIncludeFiles()
    ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
    ' Dropping the reference after unloading makes a later forwarding call fail with a
    ' NullReferenceException instead of reaching a module that has already been unloaded.
    ASPX_Conn = Nothing

    ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
    ASPX_Admin_Admin = Nothing

    ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
    ASPX_Admin_Function = Nothing
  End Sub

  '添加反馈表单, 提交到 FeedUpdate.aspx?Action=AddClass
  Public Sub Sytavex_Net_Page_Init()
    ' Module page setup runs in the order the modules were built and before this page writes
    ' anything. Any output those calls send to Response therefore comes ahead of the html tag
    ' written below.
    ASPX_Conn.Sytavex_Net_Page_Init()
    ASPX_Admin_Admin.Sytavex_Net_Page_Init()
    ASPX_Admin_Function.Sytavex_Net_Page_Init()
    ' Qualified with _Inc_Const, so the head takes that class's Charsetutf8, not the constant of
    ' the same name declared on this page.
    Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Add feedback form</title></head><body>")
    ' The form posts to another page. Action=AddClass travels in the query string and the three
    ' fields below travel in the request body, so this page never receives the submitted values
    ' itself.
    Response.Write("<form method=""post"" action=""FeedUpdate.aspx?Action=AddClass""><table>")
    ' The name attributes are the keys the receiving page sees. Renaming ClassName, Intro or
    ' OrderID changes the posted keys and breaks any reader that looks up the old name.
    Response.Write("<tr><td>Name</td><td><input type=""text"" name=""ClassName"" /></td></tr>")
    ' rows and cols set only the visible size of the box. The browser posts whatever length the
    ' user types.
    Response.Write("<tr><td>Introduction</td><td><textarea name=""Intro"" rows=""4"" cols=""50""></textarea></td></tr>")
    ' Starts as 0 on a fresh form. size limits only the visible width, not the length or kind of
    ' text, so any string, not just a number, can arrive as OrderID.
    Response.Write("<tr><td>Order</td><td><input type=""text"" name=""OrderID"" value=""0"" size=""4"" /></td></tr>")
    ' The submit button has no name attribute, so its caption is not included in the posted data.
    ' Only the three named fields are sent.
    Response.Write("</table><p><input type=""submit"" value=""Add form"" /></p></form></body></html>")
  End Sub
  ''' <summary>
  ''' Runs on every request, postbacks included, since nothing here checks IsPostBack. Each request
  ''' gets a new page instance, so a new set of modules is built each time.
  ''' </summary>
  Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    ' Must come before Sytavex_Net_InitIncludeFiles, which copies this reference into every module.
    Sytavex_Net_Host_Class_Object = Me
    Call Sytavex_Net_InitIncludeFiles()
    ' Called only after all three modules exist, so page setup can use the forwarding members
    ' below. Moving it above the include step would reach Nothing fields.
    Call Sytavex_Net_Page_Init()
  End Sub

  '********************************************* For ASPX_Conn *********************************************
  Public Property Conn
    Get
      ' Assigning to the property name inside Get sets the return value; it does not call the
      ' setter. The value is read from ASPX_Conn on each access, so the page keeps no copy of its
      ' own.
      Conn = ASPX_Conn.Conn
    End Get
    Set(ByVal value)
      ' Writes straight into the connection module, so the module's own code sees a value set here
      ' at once, and the page and module never hold different values.
      ASPX_Conn.Conn = value
    End Set
  End Property
  Public Property ConnStr
    Get
      ' Same pattern as Conn: ConnStr lives only in ASPX_Conn and is read through on every access,
      ' as is DB below.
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
  ''' <summary>
  ''' Declared without As, so the result comes back as Object, holding whatever the module's
  ''' CloseConn returns. This page adds no handling of its own.
  ''' </summary>
  Public Function CloseConn()
    CloseConn = ASPX_Conn.CloseConn()
  End Function
  Public Function CloseRs()
    CloseRs = ASPX_Conn.CloseRs()
  End Function

  ''' <summary>
  ''' From here on, state is read from and written to the helper module. The MD5, NoHack and Base64
  ''' properties reach into modules that ASPX_Admin_Function holds, so they fail if that module
  ''' leaves them Nothing.
  ''' </summary>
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
      ' Get and set for o go to ASPX_Admin_Function's member of the same name, and this page keeps
      ' no value for it.
      o = ASPX_Admin_Function.o
    End Get
    Set(ByVal value)
      ASPX_Admin_Function.o = value
    End Set
  End Property
  Public Property m_lOnBits
    Get
      ' Two references are followed on every access, ASPX_Admin_Function and then its
      ' ASPX_Inc_MD5. If the function module swaps in a different MD5 module, these properties
      ' follow the new one.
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
  Public Property server_v1
    Get
      ' Same two-step route, through ASPX_Inc_NoHack. Every property from here down to
      ' CSB_NoSqlHack_i reads and writes that module's member of the same name.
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
  Public Property sBASE_64_CHARACTERS
    Get
      ' Goes through ASPX_Inc_Base64, the same module the Base64 functions at the end of the class
      ' use, and not through the BASE_64_CHARACTERS constant declared on this page.
      sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
    End Get
    Set(ByVal value)
      ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
    End Set
  End Property

  ''' <summary>
  ''' Parameters in these wrappers are ByRef. If the module's own parameter is also ByRef and it
  ''' changes the value, the caller's variable changes too.
  ''' </summary>
  Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
    ASPX_Admin_Function.ReturnMsgBox(message, gourl)
  End Sub
  ''' <summary>
  ''' These forwarders are Subs, so nothing comes back to the caller. Whatever they do happens
  ''' inside ASPX_Admin_Function.
  ''' </summary>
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

  '********************************************* For SytavexDomainFree *********************************************
  Public Function CheckSytavexDomain()
    ' The result is returned as Object and passed back unchanged, so callers see exactly what
    ' ASPX_Admin_Function's CheckSytavexDomain returns.
    CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain()
  End Function
  Public Function SytavexDomainFree()
    SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree()
  End Function

  '********************************************* For ASPX_Inc_Function *********************************************
  Public Function CheckFile(ByRef FilePath)
    ' Despite the section title, these calls go to members of ASPX_Admin_Function itself. The
    ' later section with the same title goes one level deeper, to
    ' ASPX_Admin_Function.ASPX_Inc_Function.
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
  ''' <summary>
  ''' Passing a literal or expression to a ByRef parameter is allowed. VB then passes a temporary,
  ''' so only a variable argument can be changed by the module.
  ''' </summary>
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
  ''' No passing mode is given, so VB.NET passes sPath ByVal here, unlike the ByRef wrappers around
  ''' it.
  ''' </summary>
  Public Function RD(sPath)
    RD = ASPX_Admin_Function.RD(sPath)
  End Function
  Public Function Path(sPath)
    ' Like RD, sPath has no passing mode and is ByVal, so a change the module makes to it never
    ' reaches the caller.
    Path = ASPX_Admin_Function.Path(sPath)
  End Function
  Public Function bc(ByRef t, ByRef s)
    bc = ASPX_Admin_Function.bc(t, s)
  End Function
  ''' <summary>
  ''' Takes no arguments, so its result depends only on the function module's own state and whatever
  ''' that module reaches.
  ''' </summary>
  Public Function getcode()
    getcode = ASPX_Admin_Function.getcode()
  End Function
  ''' <summary>
  ''' All four arguments are ByRef. If the function module's parameters are ByRef too, it can change
  ''' the caller's mailsend, tomail, title or content variables.
  ''' </summary>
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
  ''' datatable and wherestr are handed over untouched. This wrapper does no checking, so the module
  ''' alone decides what is built from them.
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

  '********************************************* For ASPX_Inc_MD5 *********************************************
  Public Function LShift(ByRef lValue, ByRef iShiftBits)
    ' Each MD5 wrapper follows two references per call and none caches the module, so Page_Load
    ' must have built the chain before any of them runs.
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
  ''' <summary>
  ''' md5_F through md5_I are Functions returning the module's result. md5_FF through md5_II below
  ''' are Subs that return nothing and act only through their ByRef arguments.
  ''' </summary>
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
  ''' <summary>
  ''' a, b, c and d are ByRef, so any update the module makes to them reaches the caller's
  ''' variables. Callers running several rounds in a row depend on that.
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
  ''' The result is passed through as Object. The word array it holds is whatever the MD5 module
  ''' builds from sMessage.
  ''' </summary>
  Public Function ConvertToWordArray(ByRef sMessage)
    ConvertToWordArray = ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
  End Function
  Public Function WordToHex(ByRef lValue)
    WordToHex = ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
  End Function
  ''' <summary>
  ''' Only forwards the call. The result and the meaning of stype are decided entirely by the MD5
  ''' module.
  ''' </summary>
  Public Function MD5(ByRef sMessage, ByRef stype)
    MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
  End Function



  '********************************************* For ASPX_Inc_Function *********************************************
  Public Function InStrCheck(ByVal cValue, ByVal iValue)
    ' This second section reaches ASPX_Admin_Function.ASPX_Inc_Function. Its first eight wrappers
    ' take explicit ByVal parameters, so the module can never change the caller's variables
    ' through them.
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
  ''' <summary>
  ''' From here to cutStr the parameters switch back to ByRef, so changes the module makes to them
  ''' can reach the caller.
  ''' </summary>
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

  '********************************************* For ASPX_Inc_Base64 *********************************************
  Public Function Base64Encode(ByVal asContents)
    ' Base64Encode, Base64Decode, strUnicodeLen and strUnicode2Ansi take asContents ByVal. The
    ' last wrapper in the class is the only one in this section that passes it ByRef.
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
  ''' ByRef, unlike the four wrappers above. If the module's parameter is also ByRef and it changes
  ''' asContents, the caller's variable changes with it.
  ''' </summary>
  Public Function strAnsi2Unicode(ByRef asContents)
    strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
  End Function
End Class
