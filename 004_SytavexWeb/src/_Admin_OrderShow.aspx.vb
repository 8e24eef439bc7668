' Renders an admin page for one order. Page_Load points the host object at the page and creates
' the connection, admin and helper modules. Sytavex_Net_Page_Init then looks up the order by the
' ID query value with a parameterised ADO command and writes its header fields. It lists the item
' rows with subtotals and a total it adds up itself, then ends with a state form and a delete
' link, both aimed at OrderUpdate.aspx. Most other members forward to the three module objects or
' their nested helpers, so they only work once Sytavex_Net_InitIncludeFiles has filled those
' fields.
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Math
Imports System.Web
Imports System.Web.Mail
Imports System.Web.HttpServerUtility
Public Class _Admin_OrderShow
    Inherits System.Web.UI.Page
#Region "IncludeFiles"
    ''' <summary>
    ''' Page_Load sets this to the page itself (Me), and Sytavex_Net_InitIncludeFiles copies it into
    ''' each module before that module initialises.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    ''' <summary>
    ''' Holds the SQL text of whichever query is running; Sytavex_Net_Page_Init overwrites it for
    ''' the order query and again for the item query.
    ''' </summary>
    Public sql
    ''' <summary>
    ''' Holds the recordset returned by cmd.Execute; it is closed and then reassigned for the second
    ''' query, so only one recordset is open at a time.
    ''' </summary>
    Public rs
    ''' <summary>
    ''' This field and the ones after it through AdminCheckLoginState are declared without a type,
    ''' so they are Object; no code in this class assigns them.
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
    Public AdminCheckID
    Public AdminCheckUserName
    Public AdminCheckPassWord
    Public AdminCheckIsAdmin
    Public AdminCheckLoginState
    ''' <summary>
    ''' Stays Nothing until Sytavex_Net_InitIncludeFiles runs. Every connection property and
    ''' CloseConn/CloseRs reads through it and fails before that.
    ''' </summary>
    Public ASPX_Conn As _Conn
#End Region

#Region "Const加密函数变量默认值"
    ''' <summary>
    ''' Each CE_ property joins two string literals that share the same second part; they are
    ''' Shared, so they can be read without a page instance.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn()
        Get
            Return "qxp91200" & "b8i29dip21"
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS()
        Get
            Return "qxp89149" & "b8i29dip21"
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO()
        Get
            Return "qxp2585075" & "b8i29dip21"
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP()
        Get
            Return "qxp86676688" & "b8i29dip21"
        End Get
    End Property
    ''' <summary>
    ''' The head markup in Sytavex_Net_Page_Init takes Charsetutf8 from _Inc_Const, not from this
    ''' property.
    ''' </summary>
    Public Shared ReadOnly Property Charsetutf8()
        Get
            Return "qxp78117" & "b8i29dip21"
        End Get
    End Property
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
    ''' Equals BITS_TO_A_BYTE times BYTES_TO_A_WORD, that is 8 × 4 = 32.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_WORD()
        Get
            Return 32
        End Get
    End Property
    ''' <summary>
    ''' The standard Base64 alphabet: index 0 is "A", 25 is "Z", 26 is "a", 52 is "0" and 63 is "/".
    ''' </summary>
    Public Shared ReadOnly Property BASE_64_CHARACTERS()
        Get
            Return "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/"
        End Get
    End Property
#End Region

#Region "Public Property"
    ''' <summary>
    ''' Conn is the connection that the ADODB.Command in Sytavex_Net_Page_Init binds to, so both
    ''' order queries run on it.
    ''' </summary>
    Public Property Conn()
        Get
            Return ASPX_Conn.Conn
        End Get
        Set(ByVal Value)
            ASPX_Conn.Conn = Value
        End Set
    End Property
    Public Property ConnStr()
        Get
            Return ASPX_Conn.ConnStr
        End Get
        Set(ByVal Value)
            ASPX_Conn.ConnStr = Value
        End Set
    End Property
    Public Property DB()
        Get
            Return ASPX_Conn.DB
        End Get
        Set(ByVal Value)
            ASPX_Conn.DB = Value
        End Set
    End Property
    ''' <summary>
    ''' Both fields are Nothing until Sytavex_Net_InitIncludeFiles runs, like ASPX_Conn.
    ''' </summary>
    Public ASPX_Admin_Admin As _Admin_Admin
    Public ASPX_Admin_Function As _Admin_Function
    ''' <summary>
    ''' From here on, each property reads and writes the member of the helper module directly, so
    ''' the page and the module share one stored value.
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
    ''' This property and m_l2Power reach two levels down, through ASPX_Admin_Function into its
    ''' ASPX_Inc_MD5 object.
    ''' </summary>
    Public Property m_lOnBits()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = Value
        End Set
    End Property
    Public Property m_l2Power()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = Value
        End Set
    End Property
    ''' <summary>
    ''' The server_v and CSB_NoSqlHack_ properties forward to the ASPX_Inc_NoHack object inside
    ''' ASPX_Admin_Function.
    ''' </summary>
    Public Property server_v1()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = Value
        End Set
    End Property
    Public Property server_v2()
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
    ''' <summary>
    ''' This forwards to ASPX_Inc_Base64, which holds its own sBASE_64_CHARACTERS apart from the
    ''' Shared BASE_64_CHARACTERS above.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = Value
        End Set
    End Property
#End Region

#Region "Public Function"
    ''' <summary>
    ''' The forwarding routines take their arguments ByRef, so if the target reassigns a parameter,
    ''' the caller's variable changes too. RD, Path and the ASPX_Inc_Function wrappers are the
    ''' exceptions, since they pass ByVal.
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
    ''' This and CloseRs return whatever ASPX_Conn's methods return, untyped.
    ''' </summary>
    Public Function CloseConn()
        Return ASPX_Conn.CloseConn()
    End Function
    Public Function CloseRs()
        Return ASPX_Conn.CloseRs()
    End Function
    ''' <summary>
    ''' Because a, b, c and d are passed ByRef, any update the MD5 module makes to them reaches the
    ''' caller's variables.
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
        Return ASPX_Admin_Function.CheckSytavexDomain()
    End Function
    Public Function SytavexDomainFree()
        Return ASPX_Admin_Function.SytavexDomainFree()
    End Function
    Public Function CheckFile(ByRef FilePath)
        Return ASPX_Admin_Function.CheckFile(FilePath)
    End Function
    Public Function ReadText(ByRef Fileurl, ByRef Charset)
        Return ASPX_Admin_Function.ReadText(Fileurl, Charset)
    End Function
    Public Function IsObjInstalled(ByRef strClassString)
        Return ASPX_Admin_Function.IsObjInstalled(strClassString)
    End Function
    Public Function CreateDir(ByRef sPATH)
        Return ASPX_Admin_Function.CreateDir(sPATH)
    End Function
    Public Function CreateFolder(ByRef sPATH)
        Return ASPX_Admin_Function.CreateFolder(sPATH)
    End Function
    Public Function DelFile(ByRef fPath)
        Return ASPX_Admin_Function.DelFile(fPath)
    End Function
    Public Function rannumkey(ByRef digits)
        Return ASPX_Admin_Function.rannumkey(digits)
    End Function
    Public Function FormatDate(ByRef sTime, ByRef Types)
        Return ASPX_Admin_Function.FormatDate(sTime, Types)
    End Function
    Public Function gotTopic(ByRef Sytavex_Net_Str, ByRef strlen)
        Return ASPX_Admin_Function.gotTopic(Sytavex_Net_Str, strlen)
    End Function
    Public Function getFileInfo(ByRef FileName)
        Return ASPX_Admin_Function.getFileInfo(FileName)
    End Function
    Public Function getPathList(ByRef pathName)
        Return ASPX_Admin_Function.getPathList(pathName)
    End Function
    Public Function getFileIcons(ByRef Sytavex_Net_Str)
        Return ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
    End Function
    Public Function GetTotalSize(ByRef GetLocal, ByRef Sytavex_Net_GetType)
        Return ASPX_Admin_Function.GetTotalSize(GetLocal, Sytavex_Net_GetType)
    End Function
    Public Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
        Return ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function
    Public Function randomStr(ByRef intLength)
        Return ASPX_Admin_Function.randomStr(intLength)
    End Function
    Public Function CopyFiles(ByRef TempSource, ByRef TempEnd)
        Return ASPX_Admin_Function.CopyFiles(TempSource, TempEnd)
    End Function
    Public Function DeleteFiles(ByRef FilePath)
        Return ASPX_Admin_Function.DeleteFiles(FilePath)
    End Function
    Public Function FileExist(ByRef FilePath)
        Return ASPX_Admin_Function.FileExist(FilePath)
    End Function
    Public Function DisI(ByRef b)
        Return ASPX_Admin_Function.DisI(b)
    End Function
    Public Function RD(ByVal sPath)
        Return ASPX_Admin_Function.RD(sPath)
    End Function
    Public Function Path(ByVal sPath)
        Return ASPX_Admin_Function.Path(sPath)
    End Function
    Public Function bc(ByRef t, ByRef s)
        Return ASPX_Admin_Function.bc(t, s)
    End Function
    Public Function getcode()
        Return ASPX_Admin_Function.getcode()
    End Function
    Public Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
        Return ASPX_Admin_Function.SendMyMail(mailsend, tomail, title, content)
    End Function
    Public Function PermitLevelIF(ByRef levelstr)
        Return ASPX_Admin_Function.PermitLevelIF(levelstr)
    End Function
    Public Function LoadHtmlStr(ByRef sPath)
        Return ASPX_Admin_Function.LoadHtmlStr(sPath)
    End Function
    Public Function ReadFile(ByRef filePath, ByRef CharSet)
        Return ASPX_Admin_Function.ReadFile(filePath, CharSet)
    End Function
    Public Function showcount(ByRef datatable, ByRef wherestr)
        Return ASPX_Admin_Function.showcount(datatable, wherestr)
    End Function
    Public Function GetContent(ByRef Sytavex_Net_Str, ByRef start, ByRef last, ByRef n)
        Return ASPX_Admin_Function.GetContent(Sytavex_Net_Str, start, last, n)
    End Function
    Public Function addzero(ByRef ID)
        Return ASPX_Admin_Function.addzero(ID)
    End Function
    Public Function CheckShowTimes(ByRef TheChar, ByRef TheString)
        Return ASPX_Admin_Function.CheckShowTimes(TheChar, TheString)
    End Function
    Public Function CopyFolders(ByRef fromfile, ByRef tofile)
        Return ASPX_Admin_Function.CopyFolders(fromfile, tofile)
    End Function
    Public Function SetArchiveBit(ByRef filepath)
        Return ASPX_Admin_Function.SetArchiveBit(filepath)
    End Function
    Public Function ReplaceBadChar(ByRef strChar)
        Return ASPX_Admin_Function.ReplaceBadChar(strChar)
    End Function
    Public Function LShift(ByRef lValue, ByRef iShiftBits)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
    End Function
    Public Function RShift(ByRef lValue, ByRef iShiftBits)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
    End Function
    Public Function RotateLeft(ByRef lValue, ByRef iShiftBits)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
    End Function
    Public Function AddUnsigned(ByRef lX, ByRef lY)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function
    Public Function md5_F(ByRef x, ByRef y, ByRef z)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x, y, z)
    End Function
    Public Function md5_G(ByRef x, ByRef y, ByRef z)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x, y, z)
    End Function
    Public Function md5_H(ByRef x, ByRef y, ByRef z)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x, y, z)
    End Function
    Public Function md5_I(ByRef x, ByRef y, ByRef z)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x, y, z)
    End Function
    Public Function ConvertToWordArray(ByRef sMessage)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    Public Function WordToHex(ByRef lValue)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function
    Public Function MD5(ByRef sMessage, ByRef stype)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function
    ''' <summary>
    ''' This group forwards to ASPX_Inc_Function, one level below ASPX_Admin_Function; CheckSelect
    ''' is used by the state drop-down later in this page.
    ''' </summary>
    Public Function InStrCheck(ByVal cValue, ByVal iValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function
    Public Function CheckRadio(ByVal sValue, ByVal cValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function
    Public Function MCheckRadio(ByVal sValue, ByVal cValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function
    Public Function CheckSelect(ByVal sValue, ByVal cValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function
    Public Function CheckNull(ByVal sValue, ByVal cValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function
    Public Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function
    Public Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function
    Public Function TitleSignIcon(ByVal tValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function
    Public Function DiffDay(ByRef sTime)
        Return ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function
    Public Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
        Return ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function
    Public Function MyState(ByRef s)
        Return ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
    End Function
    Public Function FilterBadWord(ByRef c, ByRef b)
        Return ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c, b)
    End Function
    Public Function StopBadWord(ByRef c, ByRef b)
        Return ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c, b)
    End Function
    Public Function StopReg(ByRef c, ByRef b)
        Return ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c, b)
    End Function
    Public Function htmlencode2(ByRef Sytavex_Net_Str)
        Return ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function
    Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        Return ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function
    ''' <summary>
    ''' The Base64 and Unicode/ANSI routines forward to ASPX_Inc_Base64; strAnsi2Unicode alone takes
    ''' its argument ByRef.
    ''' </summary>
    Public Function Base64Encode(ByVal asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
    End Function
    Public Function Base64Decode(ByVal asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
    End Function
    Public Function strUnicodeLen(ByVal asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
    End Function
    Public Function strUnicode2Ansi(ByVal asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
    End Function
    Public Function strAnsi2Unicode(ByRef asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function
#End Region

#Region "Page_Sub"
    ''' <summary>
    ''' Each module gets the host object before its own Sytavex_Net_InitIncludeFiles call, so the
    ''' page is already set while that module initialises. The modules are created in this order:
    ''' connection, admin check, then helper functions.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()
        ASPX_Conn = New _Conn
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
    ''' This reverses Sytavex_Net_InitIncludeFiles module by module, and each field is set to
    ''' Nothing after its unload. It needs all three fields set, and nothing in this class's
    ''' Page_Load calls it.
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
    ''' The order of the three steps matters: the host must be assigned before
    ''' Sytavex_Net_InitIncludeFiles copies it into the modules, or they would get Nothing.
    ''' Page_Init needs the modules to exist.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Sytavex_Net_Host_Class_Object = Me
        Call Sytavex_Net_InitIncludeFiles()
        Call Sytavex_Net_Page_Init()
    End Sub
    ''' <summary>
    ''' Runs only after Sytavex_Net_InitIncludeFiles, since it calls into all three module fields.
    ''' </summary>
    Sub Sytavex_Net_Page_Init()
        ' While this is active, a failure inside any of the three module Page_Init calls is
        ' skipped and execution goes on to the next line.
        ON ERROR RESUME NEXT
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' 以下出错时照常报错, 不再跳过
        On Error GoTo 0
        '订单详情: 订单信息、各订货行及小计、总计; 下面是改状态的表单(提交到 OrderUpdate.aspx?Action=State&ID=)和删除
        Dim States = Split("New|Confirmed|Shipped|Finished|Cancelled", "|"), ID = Val(Request.QueryString("ID") & ""), Sum = 0.0
        ' The ADO Command is created late-bound through COM, so its members are resolved at run
        ' time.
        Dim cmd = Interaction.CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        ' The left join keeps the order even when no member row matches; UserName is then Null,
        ' and the & "" below turns it into an empty string.
        sql = "select o.*,m.UserName from Sytavex_Order o left join Sytavex_Member m on o.MemberID=m.ID where o.ID=?"
        cmd.CommandText = sql
        ' In ADO, type 3 is an integer, direction 1 is input and 4 is its size. The parameter is
        ' bound by position to the single ? placeholder, with the numeric ID as its value.
        cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, ID))
        rs = cmd.Execute()
        ' EOF here means no order has that ID; this also covers ID 0 when the query value was
        ' missing or non-numeric.
        If rs.EOF Then ReturnMsgBox("No such order.", "OrderList.aspx")
        ' Each field has "" appended, so a Null becomes an empty string before Server.HtmlEncode
        ' escapes it into the markup.
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Order " & Server.HtmlEncode(rs("OrderNo") & "") & "</title></head><body><table border=""1"">")
        Response.Write("<tr><th>Order no.</th><td>" & Server.HtmlEncode(rs("OrderNo") & "") & "</td></tr><tr><th>Member</th><td>" & Server.HtmlEncode(rs("UserName") & "") & "</td></tr>")
        Response.Write("<tr><th>Name</th><td>" & Server.HtmlEncode(rs("TrueName") & "") & "</td></tr><tr><th>E-mail</th><td>" & Server.HtmlEncode(rs("Email") & "") & "</td></tr><tr><th>Telephone</th><td>" & Server.HtmlEncode(rs("Tel") & "") & "</td></tr>")
        Response.Write("<tr><th>Address</th><td>" & Server.HtmlEncode(rs("Address") & "") & " " & Server.HtmlEncode(rs("PostCode") & "") & "</td></tr><tr><th>Remark</th><td>" & Server.HtmlEncode(rs("Remark") & "") & "</td></tr>")
        ' The State number picks its label from States, so a stored "2" shows as Shipped; only
        ' values 0 to 4 have a label.
        Response.Write("<tr><th>Date</th><td>" & rs("AddTime") & "</td></tr><tr><th>State</th><td>" & States(Val(rs("State") & "")) & "</td></tr></table>")
        ' The state is kept before rs.Close because the same rs variable is reused for the items,
        ' and the state drop-down needs it afterwards.
        Dim State = Val(rs("State") & "")
        rs.Close()
        ' The same cmd is run again with only its text changed. The "id" parameter already
        ' appended stays bound, so OrderID is compared with the same ID without adding a second
        ' parameter.
        sql = "select ProductID,ProductName,Price,Amount from Sytavex_OrderItem where OrderID=? order by ID"
        cmd.CommandText = sql
        rs = cmd.Execute()
        Response.Write("<table border=""1""><tr><th>Product</th><th>Price</th><th>Quantity</th><th>Subtotal</th></tr>")
        ' When an order has no items, only the header row is written and the total shows 0.00.
        Do While Not rs.EOF
            ' FormatNumber gives two decimals with digit grouping off. For example, Price 2.5 and
            ' Amount 3 show as 2.50, 3 and 7.50, and 1234.5 shows as 1234.50 with no thousands
            ' separator.
            Response.Write("<tr><td>" & Server.HtmlEncode(rs("ProductName") & "") & " (" & rs("ProductID") & ")</td><td>" & FormatNumber(Val(rs("Price") & ""), 2, , , TriState.False) & "</td><td>" & rs("Amount") & "</td><td>" & FormatNumber(Val(rs("Price") & "") * Val(rs("Amount") & ""), 2, , , TriState.False) & "</td></tr>")
            ' The total is rebuilt here from Price × Amount of each row rather than read from the
            ' order record; with rows 7.50 and 12.00, Sum ends at 19.5.
            Sum = Sum + Val(rs("Price") & "") * Val(rs("Amount") & "")
            rs.MoveNext()
        Loop
        rs.Close()
        Response.Write("<tr><th colspan=""3"">Total</th><td>" & FormatNumber(Sum, 2, , , TriState.False) & "</td></tr></table>")
        ' The action URL carries the parsed numeric ID, not the raw query text, and uses &amp;
        ' because it sits inside an HTML attribute.
        Response.Write("<form method=""post"" action=""OrderUpdate.aspx?Action=State&amp;ID=" & ID & """><p>State: <select name=""State"">")
        ' One option is written per States entry, from 0 to UBound(States), so there are five. Its
        ' value is the index, which is what OrderUpdate.aspx receives as State.
        For i = 0 To UBound(States)
            ' Each option index and the order's state are passed to CheckSelect as strings, and
            ' its result is written inside the option tag.
            Response.Write("<option value=""" & i & """" & CheckSelect(i & "", State & "") & ">" & States(i) & "</option>")
        Next
        Response.Write("</select> <input type=""submit"" value=""Change"" /></p></form>")
        ' The delete link runs a browser confirm first; if the user cancels, the handler returns
        ' false and the link is not followed.
        Response.Write("<p><a href=""OrderUpdate.aspx?Action=Del&amp;ID=" & ID & """ onclick=""return confirm('Delete this order?');"">Delete order</a> | <a href=""OrderList.aspx"">Orders</a></p></body></html>")
    End Sub
#End Region
End Class
