' Runs an admin page that backs up, restores and compacts the site's database file and lists the
' backups kept beside it. Page_Load stores the page as the host object, builds three helper
' modules that each copy that host, runs their init, and then runs this page's own
' Sytavex_Net_Page_Init. That init acts on the Action query value and then writes the HTML
' listing. Most public members are thin pass-throughs to those modules or to modules nested inside
' _Admin_Function, so the page offers one flat surface while the state lives in the modules. Any
' member used before Page_Load has built the modules hits a Nothing field.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Security.Cryptography
Imports System.Web
Imports adodb
Partial Public Class _Admin_DBManage
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' The CE_* properties each return a fixed component class string. Being typed As Object under
    ''' Option Strict Off, the value reaches callers late-bound, with no compile-time type.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn as object
 Get        
        return "adodb.connection"
 End Get
End Property
Public Shared ReadOnly Property CE_RS as object
 Get        
        return "adodb.recordset"
 End Get
End Property
Public Shared ReadOnly Property CE_FSO as object
 Get        
        return "scripting.filesystemobject"
 End Get
End Property
Public Shared ReadOnly Property CE_HTTP as object
 Get        
        return "Msxml2.ServerXMLHTTP"
 End Get
End Property
Public Shared ReadOnly Property Charsetutf8 as object
 Get        
        return "utf-8"
 End Get
End Property
''' <summary>
''' These three word-size constants agree with each other: 8 bits per byte times 4 bytes per word
''' gives the 32 returned by BITS_TO_A_WORD.
''' </summary>
Public Shared ReadOnly Property BITS_TO_A_BYTE as object
 Get        
        return 8
 End Get
End Property
Public Shared ReadOnly Property BYTES_TO_A_WORD as object
 Get        
        return 4
 End Get
End Property
Public Shared ReadOnly Property BITS_TO_A_WORD as object
 Get        
        return 32
 End Get
End Property
Public Shared ReadOnly Property BASE_64_CHARACTERS as object
 Get        
        return "0123456789"
 End Get
End Property
''' <summary>
''' After Page_Load this holds the page itself, and each module keeps a copy of it. These fields are
''' declared without As, so under Option Strict Off they are Object and every member access on them
''' is late-bound.
''' </summary>
Public Sytavex_Net_Host_Class_Object
Public AccessFSO
Public AccessEngine
''' <summary>
''' Physical path of the live database file, set in Sytavex_Net_Page_Init from DB. Backup, restore,
''' compact and the page header all read or write this path.
''' </summary>
Public AccessSource
''' <summary>
''' Physical path of the backup folder under data/backup. Page_Init creates the folder before any
''' copy or listing uses it.
''' </summary>
Public BackUpFiles
''' <summary>
''' Holds only a bare file name in the BackUp case, but a full path in the Restore case, so its
''' meaning depends on which branch last set it.
''' </summary>
Public BackUpFile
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
''' These three stay Nothing until Sytavex_Net_InitIncludeFiles runs and go back to Nothing after
''' unload. Every forwarding member below dereferences one of them.
''' </summary>
Public ASPX_Conn As _Conn
Public ASPX_Admin_Admin As _Admin_Admin
Public ASPX_Admin_Function As _Admin_Function
''' <summary>
''' Each module gets the host object assigned before its own Sytavex_Net_InitIncludeFiles call, so
''' that init can already reach back to this page.
''' </summary>
Public Sub Sytavex_Net_InitIncludeFiles()
 ' Because the modules are created in this order, ASPX_Admin_Function is still Nothing on the host
 ' while _Conn and _Admin_Admin run their init. Any call those inits make through the host into
 ' the function helpers would therefore fail.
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
''' This only works after Sytavex_Net_InitIncludeFiles has run. Called before that, or a second time,
''' the first field is Nothing and the call throws NullReferenceException. Each module is unloaded
''' before its field is cleared, because clearing first would lose the reference.
''' </summary>
Public Sub Sytavex_Net_UnloadIncludeFiles()
 ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
 ASPX_Conn = Nothing
 ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
 ASPX_Admin_Admin = Nothing
 ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
 ASPX_Admin_Function = Nothing
End Sub
''' <summary>
''' Both the getter and the setter go straight to ASPX_Conn. Page_Init uses this object for the
''' VACUUM statement, so it must already be open by the time the Compact case runs.
''' </summary>
Public Property Conn As Object
 Get        
        return ASPX_Conn.Conn
 End Get
 Set(Byval value as object)
        ASPX_Conn.Conn = value
 End Set
End Property
Public Property ConnStr As Object
 Get        
        return ASPX_Conn.ConnStr
 End Get
 Set(Byval value as object)
        ASPX_Conn.ConnStr = value
 End Set
End Property
''' <summary>
''' Page_Init maps this value under the application root with "~/", so it is treated as a
''' site-relative path to the database file. It is also shown, HTML-encoded, in the page heading.
''' </summary>
Public Property DB As Object
 Get        
        return ASPX_Conn.DB
 End Get
 Set(Byval value as object)
        ASPX_Conn.DB = value
 End Set
End Property
''' <summary>
''' Page_Init calls this just before a restore overwrites the database file, so the page's own
''' connection is not holding the file while the copy runs.
''' </summary>
Public Function CloseConn()
 CloseConn = ASPX_Conn.CloseConn()
End Function
Public Function CloseRs()
 CloseRs = ASPX_Conn.CloseRs()
End Function
Public Property InstalledObjects As Object
 Get        
        return ASPX_Admin_Function.InstalledObjects
 End Get
 Set(Byval value as object)
        ASPX_Admin_Function.InstalledObjects = value
 End Set
End Property
Public Property o As Object
 Get        
        return ASPX_Admin_Function.o
 End Get
 Set(Byval value as object)
        ASPX_Admin_Function.o = value
 End Set
End Property
''' <summary>
''' These reach two levels down, into the MD5 module owned by _Admin_Function. They work only once
''' that module has been set up by _Admin_Function's own init.
''' </summary>
Public Property m_lOnBits As Object
 Get        
        return ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
 End Get
 Set(Byval value as object)
        ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
 End Set
End Property
Public Property m_l2Power As Object
 Get        
        return ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
 End Get
 Set(Byval value as object)
        ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
 End Set
End Property
''' <summary>
''' Each NoHack property reads and writes the nested module's state directly, so a value set here is
''' the same value the module itself sees.
''' </summary>
Public Property server_v1 As Object
 Get        
        return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
 End Get
 Set(Byval value as object)
        ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
 End Set
End Property
Public Property server_v2 As Object
 Get        
        return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
 End Get
 Set(Byval value as object)
        ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
 End Set
End Property
Public Property CSB_NoSqlHack_AllStr As Object
 Get        
        return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
 End Get
 Set(Byval value as object)
        ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
 End Set
End Property
Public Property CSB_NoSqlHack_Str As Object
 Get        
        return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
 End Get
 Set(Byval value as object)
        ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
 End Set
End Property
Public Property CSB_NoSqlHack_ComeUrlGet As Object
 Get        
        return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
 End Get
 Set(Byval value as object)
        ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
 End Set
End Property
Public Property CSB_NoSqlHack_ComeUrlPost As Object
 Get        
        return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
 End Get
 Set(Byval value as object)
        ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
 End Set
End Property
Public Property CSB_NoSqlHack_Get As Object
 Get        
        return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
 End Get
 Set(Byval value as object)
        ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
 End Set
End Property
Public Property CSB_NoSqlHack_Post As Object
 Get        
        return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
 End Get
 Set(Byval value as object)
        ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
 End Set
End Property
Public Property CSB_NoSqlHack_i As Object
 Get        
        return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
 End Get
 Set(Byval value as object)
        ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
 End Set
End Property
Public Property sBASE_64_CHARACTERS As Object
 Get        
        return ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
 End Get
 Set(Byval value as object)
        ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
 End Set
End Property
''' <summary>
''' The arguments are ByRef, so any change the module makes to message or gourl flows back to a
''' caller's variable. When a literal is passed, such a change is simply discarded.
''' </summary>
Public Sub ReturnMsgBox(Byref message, Byref gourl)
Call ASPX_Admin_Function.ReturnMsgBox(message, gourl)
End Sub
Public Sub ReturnNoBox(Byref gourl)
Call ASPX_Admin_Function.ReturnNoBox(gourl)
End Sub
Public Sub ReturnHtmlInfo(Byref title, Byref info, Byref gourl)
Call ASPX_Admin_Function.ReturnHtmlInfo(title, info, gourl)
End Sub
Public Sub ReturnHtmlInfo2(Byref title, Byref info)
Call ASPX_Admin_Function.ReturnHtmlInfo2(title, info)
End Sub
Public Sub ReturnErrMessage(Byref title, Byref info)
Call ASPX_Admin_Function.ReturnErrMessage(title, info)
End Sub
''' <summary>
''' a is passed ByRef at both levels, so the value the module's round writes into a reaches the
''' caller's own variable, as a chained MD5 step needs.
''' </summary>
Public Sub md5_FF(Byref a, Byref b, Byref c, Byref d, Byref x, Byref s, Byref ac)
Call ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
End Sub
Public Sub md5_GG(Byref a, Byref b, Byref c, Byref d, Byref x, Byref s, Byref ac)
Call ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
End Sub
Public Sub md5_HH(Byref a, Byref b, Byref c, Byref d, Byref x, Byref s, Byref ac)
Call ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
End Sub
Public Sub md5_II(Byref a, Byref b, Byref c, Byref d, Byref x, Byref s, Byref ac)
Call ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
End Sub
''' <summary>
''' Sytavex_Net_Host_Class_Object must be set before the modules are created, because each one copies
''' it at creation and would otherwise receive Nothing. The modules must also be ready before the
''' page's own init runs, since nearly every member below forwards to them.
''' </summary>
Protected Sub Page_Load(sender as Object, e As EventArgs) Handles Me.Load
    ' This must come first: InitIncludeFiles copies this field into each module as it creates it.
    Sytavex_Net_Host_Class_Object = Me
    Call Sytavex_Net_InitIncludeFiles()
    Call Sytavex_Net_Page_Init()
End Sub
''' <summary>
''' Assigning to the function name, as here, returns the same value as the Return statements used by
''' the forwards below.
''' </summary>
Public Function CheckSytavexDomain()
 CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain()
End Function
Public Function SytavexDomainFree()
 SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree()
End Function
''' <summary>
''' Every forward keeps the passing mode of its parameters, ByRef or ByVal, so the module sees the
''' argument exactly as the caller handed it over.
''' </summary>
Public Function CheckFile(Byref FilePath)
 Return ASPX_Admin_Function.CheckFile(FilePath)
End Function
Public Function ReadText(Byref Fileurl, Byref Charset)
 Return ASPX_Admin_Function.ReadText(Fileurl, Charset)
End Function
Public Function IsObjInstalled(Byref strClassString)
 Return ASPX_Admin_Function.IsObjInstalled(strClassString)
End Function
Public Function CreateDir(Byref sPATH)
 Return ASPX_Admin_Function.CreateDir(sPATH)
End Function
Public Function CreateFolder(Byref sPATH)
 Return ASPX_Admin_Function.CreateFolder(sPATH)
End Function
Public Function DelFile(Byref fPath)
 Return ASPX_Admin_Function.DelFile(fPath)
End Function
Public Function rannumkey(Byref digits)
 Return ASPX_Admin_Function.rannumkey(digits)
End Function
Public Function FormatDate(Byref sTime, Byref Types)
 Return ASPX_Admin_Function.FormatDate(sTime, Types)
End Function
Public Function gotTopic(Byref Sytavex_Net_Str, Byref strlen)
 Return ASPX_Admin_Function.gotTopic(Sytavex_Net_Str, strlen)
End Function
Public Function getFileInfo(Byref FileName)
 Return ASPX_Admin_Function.getFileInfo(FileName)
End Function
Public Function getPathList(Byref pathName)
 Return ASPX_Admin_Function.getPathList(pathName)
End Function
Public Function getFileIcons(Byref Sytavex_Net_Str)
 Return ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
End Function
Public Function GetTotalSize(Byref GetLocal, Byref Sytavex_Net_GetType)
 Return ASPX_Admin_Function.GetTotalSize(GetLocal, Sytavex_Net_GetType)
End Function
Public Function DateToStr(Byref Sytavex_Net_DateTime, Byref ShowType)
 Return ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
End Function
Public Function randomStr(Byref intLength)
 Return ASPX_Admin_Function.randomStr(intLength)
End Function
Public Function CopyFiles(Byref TempSource, Byref TempEnd)
 Return ASPX_Admin_Function.CopyFiles(TempSource, TempEnd)
End Function
Public Function DeleteFiles(Byref FilePath)
 Return ASPX_Admin_Function.DeleteFiles(FilePath)
End Function
Public Function FileExist(Byref FilePath)
 Return ASPX_Admin_Function.FileExist(FilePath)
End Function
Public Function DisI(Byref b)
 Return ASPX_Admin_Function.DisI(b)
End Function
''' <summary>
''' RD and Path give no passing keyword, and VB.NET then defaults to ByVal, so the module cannot
''' change the caller's variable.
''' </summary>
Public Function RD(sPath)
 Return ASPX_Admin_Function.RD(sPath)
End Function
Public Function Path(sPath)
 Return ASPX_Admin_Function.Path(sPath)
End Function
Public Function bc(Byref t, Byref s)
 Return ASPX_Admin_Function.bc(t, s)
End Function
Public Function getcode()
 getcode = ASPX_Admin_Function.getcode()
End Function
Public Function SendMyMail(Byref mailsend, Byref tomail, Byref title, Byref content)
 Return ASPX_Admin_Function.SendMyMail(mailsend, tomail, title, content)
End Function
Public Function PermitLevelIF(Byref levelstr)
 Return ASPX_Admin_Function.PermitLevelIF(levelstr)
End Function
Public Function LoadHtmlStr(Byref sPath)
 Return ASPX_Admin_Function.LoadHtmlStr(sPath)
End Function
Public Function ReadFile(Byref filePath, Byref CharSet)
 Return ASPX_Admin_Function.ReadFile(filePath, CharSet)
End Function
Public Function showcount(Byref datatable,Byref wherestr)
 Return ASPX_Admin_Function.showcount(datatable, wherestr)
End Function
Public Function GetContent(Byref Sytavex_Net_Str, Byref start, Byref last, Byref n)
 Return ASPX_Admin_Function.GetContent(Sytavex_Net_Str, start, last, n)
End Function
Public Function addzero(Byref ID)
 Return ASPX_Admin_Function.addzero(ID)
End Function
Public Function CheckShowTimes(Byref TheChar, Byref TheString)
 Return ASPX_Admin_Function.CheckShowTimes(TheChar, TheString)
End Function
Public Function CopyFolders(Byref fromfile, Byref tofile)
 Return ASPX_Admin_Function.CopyFolders(fromfile, tofile)
End Function
Public Function SetArchiveBit(Byref filepath)
 Return ASPX_Admin_Function.SetArchiveBit(filepath)
End Function
Public Function ReplaceBadChar(Byref strChar)
 Return ASPX_Admin_Function.ReplaceBadChar(strChar)
End Function
''' <summary>
''' The shift, rotate and unsigned-add helpers all belong to the nested MD5 module. They go through
''' ASPX_Admin_Function, so they need the same init order as m_lOnBits.
''' </summary>
Public Function LShift(Byref lValue, Byref iShiftBits)
 Return ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
End Function
Public Function RShift(Byref lValue, Byref iShiftBits)
 Return ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
End Function
Public Function RotateLeft(Byref lValue, Byref iShiftBits)
 Return ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
End Function
Public Function AddUnsigned(Byref lX, Byref lY)
 Return ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
End Function
Public Function md5_F(Byref x, Byref y, Byref z)
 Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x, y, z)
End Function
Public Function md5_G(Byref x, Byref y, Byref z)
 Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x, y, z)
End Function
Public Function md5_H(Byref x, Byref y, Byref z)
 Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x, y, z)
End Function
Public Function md5_I(Byref x, Byref y, Byref z)
 Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x, y, z)
End Function
Public Function ConvertToWordArray(Byref sMessage)
 Return ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
End Function
Public Function WordToHex(Byref lValue)
 Return ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
End Function
''' <summary>
''' The whole digest comes from the nested module. stype is passed through untouched, and how it
''' shapes the result is decided there.
''' </summary>
Public Function MD5(Byref sMessage, Byref stype)
 Return ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
End Function
''' <summary>
''' The ASPX_Inc_Function helpers take ByVal parameters, so nothing they assign reaches the caller's
''' variables.
''' </summary>
Public Function InStrCheck(Byval cValue, Byval iValue)
 Return ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
End Function
Public Function CheckRadio(Byval sValue, Byval cValue)
 Return ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
End Function
Public Function MCheckRadio(Byval sValue, Byval cValue)
 Return ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
End Function
Public Function CheckSelect(Byval sValue, Byval cValue)
 Return ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
End Function
Public Function CheckNull(Byval sValue, Byval cValue)
 Return ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
End Function
Public Function CheckIsNo(Byval sValue, Byval isValue, Byval noValue)
 Return ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
End Function
Public Function CheckIsValue(Byval cValue, Byval tValue, Byval isValue)
 Return ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
End Function
Public Function TitleSignIcon(Byval tValue)
 Return ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
End Function
Public Function DiffDay(Byref sTime)
 Return ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
End Function
Public Function IsNewIcon(Byref sTime, Byref sShow, Byref sDay)
 Return ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
End Function
Public Function MyState(Byref s)
 Return ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
End Function
Public Function FilterBadWord(Byref c, Byref b)
 Return ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c, b)
End Function
Public Function StopBadWord(Byref c, Byref b)
 Return ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c, b)
End Function
Public Function StopReg(Byref c, Byref b)
 Return ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c, b)
End Function
Public Function htmlencode2(Byref Sytavex_Net_Str)
 Return ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
End Function
Public Function cutStr(Byref Sytavex_Net_Str, Byref strlen)
 Return ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
End Function
''' <summary>
''' The Base64 helpers, like the rest, reach their module through ASPX_Admin_Function.
''' </summary>
Public Function Base64Encode(Byval asContents)
 Return ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
End Function
Public Function Base64Decode(Byval asContents)
 Return ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
End Function
Public Function strUnicodeLen(Byval asContents)
 Return ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
End Function
Public Function strUnicode2Ansi(Byval asContents)
 Return ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
End Function
Public Function strAnsi2Unicode(Byref asContents)
 Return ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
End Function
'数据库维护: Action=BackUp 复制数据库文件到 data/backup/, Action=Restore&File= 把备份复制回来, Action=Compact 压缩(VACUUM); 页面列出备份文件
Public Sub Sytavex_Net_Page_Init()
    ' The modules' page init runs first, so DB and Conn are ready before AccessSource is derived
    ' from DB on the following lines.
    ASPX_Conn.Sytavex_Net_Page_Init()
    ASPX_Admin_Admin.Sytavex_Net_Page_Init()
    ASPX_Admin_Function.Sytavex_Net_Page_Init()
    AccessSource = Server.MapPath("~/" & DB)
    BackUpFiles = Server.MapPath("~/data/backup")
    ' CreateDirectory does nothing when the folder already exists. Calling it on every request
    ' ensures both the BackUp copy and the listing loop find the folder.
    System.IO.Directory.CreateDirectory(BackUpFiles)
    ' When Action is absent or matches no case, nothing runs here and only the listing is written.
    ' The comparison is case-sensitive under the default Option Compare Binary, so "backup" does
    ' not match.
    Select Case Request.QueryString("Action")
        Case "BackUp"
            ' The yyyyMMddHHmmss pattern yields 14 digits, so the names sort in time order as
            ' plain strings. Two backups taken in the same second get the same name.
            BackUpFile = "Sytavex_" & Now.ToString("yyyyMMddHHmmss") & ".db"
            ' The overwrite flag True lets a same-second backup replace the earlier file instead
            ' of throwing an IOException.
            System.IO.File.Copy(AccessSource, System.IO.Path.Combine(BackUpFiles, BackUpFile), True)
            ReturnMsgBox("Backed up as " & BackUpFile & ".", "DBManage.aspx")
        Case "Restore"
            ' Appending "" turns a missing File value into an empty string. GetFileName keeps only
            ' the last path segment, so a value like "../x.db" becomes "x.db" and resolves inside
            ' the backup folder. An empty value combines to the folder itself, for which
            ' File.Exists returns False.
            BackUpFile = System.IO.Path.Combine(BackUpFiles, System.IO.Path.GetFileName(Request.QueryString("File") & ""))
            If Not System.IO.File.Exists(BackUpFile) Then ReturnMsgBox("No such backup.", "DBManage.aspx")
            ' The database connection is closed before its file is overwritten by the backup copy.
            CloseConn()
            System.IO.File.Copy(BackUpFile, AccessSource, True)
            ReturnMsgBox("Restored.", "DBManage.aspx")
        Case "Compact"
            ' The size is read before the statement, so the message can compare the two values.
            ' For example, 2,097,152 bytes before and 1,572,864 after means 524,288 bytes were
            ' freed.
            Dim before = New System.IO.FileInfo(AccessSource).Length
            ' VACUUM is sent through the shared connection and rebuilds the database file in
            ' place, which is what changes its length on disk.
            Conn.Execute("VACUUM")
            ' A new FileInfo is created for the "after" value. The earlier one captured its length
            ' at first read and would repeat the old size.
            ReturnMsgBox("Compacted: " & before & " bytes before, " & New System.IO.FileInfo(AccessSource).Length & " bytes after.", "DBManage.aspx")
    End Select
    ' The size is read afresh here, so after a Compact or Restore the heading shows the file's
    ' current length.
    Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Database</title></head><body><h3>Database " & Server.HtmlEncode(DB) & " (" & New System.IO.FileInfo(AccessSource).Length & " bytes)</h3>")
    Response.Write("<p><a href=""DBManage.aspx?Action=BackUp"">Back up</a> | <a href=""DBManage.aspx?Action=Compact"">Compact</a></p><table border=""1""><tr><th>Backup</th><th>Size</th><th></th></tr>")
    ' Only *.db files are listed, which matches the extension the BackUp case writes. Each row's
    ' link sends the name back to the Restore case, where GetFileName reduces it to a bare name
    ' again.
    For Each f In New System.IO.DirectoryInfo(BackUpFiles).GetFiles("*.db")
        ' The onclick handler returns the confirm result, so the browser follows the Restore link
        ' only when the user accepts the dialog.
        Response.Write("<tr><td>" & f.Name & "</td><td>" & f.Length & "</td><td><a href=""DBManage.aspx?Action=Restore&amp;File=" & f.Name & """ onclick=""return confirm('Restore this backup?')"">Restore</a></td></tr>")
    Next
    ' These closing tags pair with the html, body and table tags opened in the earlier writes,
    ' whichever Action branch ran.
    Response.Write("</table></body></html>")
End Sub

End Class
