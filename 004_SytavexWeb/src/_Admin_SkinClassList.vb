' Renders an admin list of skins: on load the page stores itself as the host object, builds four
' helper objects that each receive that host, then queries the skin table and writes one HTML
' table row per skin on the requested page, followed by the pager markup. Most members only
' forward to a helper or to an object reached through ASPX_Admin_Function, so callers can use the
' helpers' functions and settings under the page's own names. Those forwarding members need
' Sytavex_Net_InitIncludeFiles to have built the helpers first, while the shared constant
' properties touch no helper and work at any time. The required order on load is host assignment,
' helper construction, then page init.
Imports System
Imports System.Web
Imports System.Web.UI
Imports System.Data
Imports System.Data.OleDb
Imports System.Web.mail
Partial Public Class _Admin_SkinClassList
    Inherits System.Web.UI.Page
    Public ASPX_Conn As _Conn
    ''' <summary>
    ''' Declared with no As clause, so it is an Object. Page_Load sets it to the page itself, and
    ''' each helper gets its own copy of the reference during init.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    Public ASPX_Admin_Admin As _Admin_Admin
    Public ASPX_Admin_Function As _Admin_Function
    Public ASPX_Admin_Page As _Admin_Page
    Public Sub Sytavex_Net_InitIncludeFiles()
        ' When this check returns False the sub exits before any helper is built, so all four
        ' helper fields stay Nothing. Every forwarding member below, and
        ' Sytavex_Net_UnloadIncludeFiles, then dereferences Nothing and throws a
        ' NullReferenceException.
        If PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.Wir3A8vRSm(1280) = False Then Exit Sub
        ' Each helper is built the same way: create it, hand it the host reference, then run its
        ' own init. The host must be assigned before the helper's init so that the init already
        ' sees it.
        ASPX_Conn = New _Conn ''使用数据库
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
    ''' <summary>
    ''' This only works after Sytavex_Net_InitIncludeFiles got past its guard, since it calls into
    ''' all four helpers without a Nothing check. Each helper's own unload runs before the page
    ''' drops its reference to it.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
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
    ''' Order matters here: the host reference must be set before the helpers copy it in
    ''' Sytavex_Net_InitIncludeFiles. Page init must come after helper init, because it reads Conn
    ''' through ASPX_Conn.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Sytavex_Net_Host_Class_Object = Me
        Call Sytavex_Net_InitIncludeFiles() ''初始化所有函数
        Call Sytavex_Net_Page_Init() ''初始化标签
    End Sub
#Region "数据库常用操作对象调用"
    ''' <summary>
    ''' Untyped property, so values pass through as Object and calls on them are late-bound. Getting
    ''' or setting it goes straight to ASPX_Conn's own member, which means the page keeps no
    ''' connection state of its own.
    ''' </summary>
    Public Property Conn()
        Get
            Return ASPX_Conn.Conn
        End Get
        Set(ByVal value)
            ASPX_Conn.Conn = value
        End Set
    End Property
    Public Property ConnStr()
        Get
            Return ASPX_Conn.ConnStr
        End Get
        Set(ByVal value)
            ASPX_Conn.ConnStr = value
        End Set
    End Property
    Public Property DB()
        Get
            Return ASPX_Conn.DB
        End Get
        Set(ByVal value)
            ASPX_Conn.DB = value
        End Set
    End Property
    ''' <summary>
    ''' Returns whatever ASPX_Conn.CloseConn returns. The page adds no handling of its own.
    ''' </summary>
    Public Function CloseConn()
        Return ASPX_Conn.CloseConn()
    End Function
    Public Function CloseRs()
        Return ASPX_Conn.CloseRs()
    End Function
#End Region
#Region "其他公用函数调用"
    ''' <summary>
    ''' These shared getters return values from a lookup keyed by the numbers shown. They do not
    ''' depend on any helper, so they work even when helper init exited early.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn()
        Get
            Return PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(788028)
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS()
        Get
            Return PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(788064)
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO()
        Get
            Return PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(788098)
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP()
        Get
            Return PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(788154)
        End Get
    End Property
    Public Shared ReadOnly Property Charsetutf8()
        Get
            Return PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(788192)
        End Get
    End Property
    ''' <summary>
    ''' Bits per byte. Together with the next two constants it agrees with BITS_TO_A_WORD, since 8
    ''' bits × 4 bytes = 32.
    ''' </summary>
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
    Public Shared ReadOnly Property BITS_TO_A_WORD()
        Get
            Return 32
        End Get
    End Property
    Public Shared ReadOnly Property BASE_64_CHARACTERS()
        Get
            Return PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(788334)
        End Get
    End Property
#End Region
#Region "_Admin_Function.asp文件里面的函数调用"
    ''' <summary>
    ''' From here on, the members in each region forward unchanged to ASPX_Admin_Function or to an
    ''' object it exposes. They throw if that helper was never built.
    ''' </summary>
    Public Property InstalledObjects()
        Get
            Return ASPX_Admin_Function.InstalledObjects
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.InstalledObjects = value
        End Set
    End Property
    Public Property o()
        Get
            Return ASPX_Admin_Function.o
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.o = value
        End Set
    End Property
    ''' <summary>
    ''' The parameters are ByRef. Any change the helper makes through its own ByRef parameters
    ''' therefore reaches the page's caller.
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
    Public Function [FormatDate](ByRef sTime, ByRef Types)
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
    ''' <summary>
    ''' Unlike most forwarders here, this one and Path take their argument ByVal, so the helper
    ''' cannot change the caller's variable.
    ''' </summary>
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
#End Region
#Region "md5.asp里面的函数调用"
    ''' <summary>
    ''' Each MD5 forwarder dereferences two objects in turn, ASPX_Admin_Function and then its
    ''' ASPX_Inc_MD5 member, so both must be non-Nothing.
    ''' </summary>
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
    ''' <summary>
    ''' The four md5_XX routines are Subs that return nothing. Any result can come back only through
    ''' the ByRef arguments, such as a, if the helper writes to them.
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
    ''' Reading or writing this property goes to the MD5 object's own field. A value set here is
    ''' therefore seen by every later MD5 call through the same helper.
    ''' </summary>
    Public Property m_lOnBits()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property
    Public Property m_l2Power()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property
#End Region
#Region "Function.asp里面的函数调用"
    ''' <summary>
    ''' These Function.asp forwarders mostly take ByVal arguments. The helper works on copies, and
    ''' the page's caller sees only the return value.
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
    Public Function [DiffDay](ByRef sTime)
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
#End Region
#Region "Base64.asp里面的函数调用"
    Public Function Base64Encode(ByVal asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
    End Function
    Public Function Base64Decode(ByVal asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
    End Function
    ''' <summary>
    ''' Setting this property replaces the alphabet field on the Base64 object that Base64Encode and
    ''' Base64Decode are reached through.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property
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
#Region "NoHack.asp里面的函数调用"
    ''' <summary>
    ''' The NoHack settings are held by ASPX_Admin_Function.ASPX_Inc_NoHack. The page stores none of
    ''' them itself.
    ''' </summary>
    Public Property server_v1()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
        End Set
    End Property
    Public Property server_v2()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_AllStr()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Str()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlGet()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlPost()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Get()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Post()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_i()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
        End Set
    End Property
#End Region
#Region "Page.asp里面的函数调用"
    ''' <summary>
    ''' Num is passed ByRef through both layers. Sytavex_Net_Page_Init then uses whatever Num holds
    ''' after this call as the upper bound for the page number.
    ''' </summary>
    Public Function ShowPage(ByRef Total, ByRef Max, ByRef P, ByRef Num)
        Return ASPX_Admin_Page.ShowPage(Total, Max, P, Num)
    End Function
#End Region
#Region "存放所有_Admin_SkinClassList.asp变量"
    ''' <summary>
    ''' Rows per page. It serves both as the record set's PageSize and as the cap on rows written in
    ''' one request.
    ''' </summary>
    Public Const Max = 12
    ''' <summary>
    ''' These are page-level fields with no As clause, so they are Objects shared by every method of
    ''' this page instance. P, Total and Num carry paging state between the query, ShowPage and the
    ''' row loop.
    ''' </summary>
    Public sql, rs, iii, i, P, Total, Num, SkinPreview  '分页部分需要用到的变量'
    Public IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig, DataBaseName, ExtName, SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword
    Public AdminCheckID, AdminCheckUserName, AdminCheckPassWord, AdminCheckIsAdmin, AdminCheckLoginState '验证是否登陆部分需要用到的变量'

#End Region
    '皮肤列表(分页, 每页 Max 个): 预览图、名称、作者, 链接到修改、模板与设为当前皮肤(SkinList.aspx?Action=Use)
    Public Sub Sytavex_Net_Page_Init()
        ' Three of the four helpers run their page-level init before the query; ASPX_Admin_Page
        ' does not. The query then reads Conn through ASPX_Conn, so it relies on whatever those
        ' steps leave in Conn.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' Ordering by ID keeps the page boundaries stable between requests as long as no rows are
        ' added or removed.
        sql = "select ID,SkinName,SkinAuthor,FileUrl1 from Sytavex_Skin order by ID"
        ' This uses _Inc_Const.CE_RS, not this page's own shared CE_RS. The two are read from
        ' different places.
        rs = CreateObject(_Inc_Const.CE_RS)
        ' The two arguments of 1 are passed as given. The code then relies on RecordCount,
        ' PageSize and AbsolutePage working on this record set.
        rs.Open(sql, Conn, 1, 1)
        Total = rs.RecordCount
        ' When the query string has no page key this is Nothing. Later, P & "" turns that into an
        ' empty string, and Val of that gives 0.
        P = Request.QueryString("page")
        ' The page header and the Add link are written before any row, so they appear even when
        ' there are no skins.
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Skins</title></head><body><p><a href=""SkinClassAdd.aspx"">Add skin</a></p><table border=""1"">")
        ' ShowPage runs before the rows are written, and its markup is held in pager until the
        ' table is closed. It also has to run before the clamp below, because the clamp reads Num.
        Dim pager = ShowPage(Total, Max, P, Num)
        ' With no rows the paging setup is skipped, so AbsolutePage is never set to a page that
        ' does not exist.
        If Total > 0 Then
            rs.PageSize = Max
            ' The requested page is clamped to the range 1..Num. For example, with Total 30, Max
            ' 12 and Num 3, page=3 gives Min(Max(1, 3), 3) = 3, and the rows written are records
            ' 25 to 30. An empty page, text such as "abc", or a negative page gives Val of 0 or
            ' less and so lands on page 1. A number beyond the Integer range makes CInt throw an
            ' OverflowException.
            rs.AbsolutePage = Math.Min(Math.Max(1, CInt(Val(P & ""))), Num)
        End If
        ' iii counts the rows written for this page only. AbsolutePage just positions the record
        ' set, so without this counter the loop would run on into the next pages.
        iii = 0
        ' VB's And does not short-circuit, so both tests are evaluated on each pass. The loop ends
        ' at EOF on a short last page, and otherwise after Max rows.
        Do While Not rs.EOF And iii < Max
            ' Appending an empty string turns a null column into an empty string. That lets the
            ' empty-preview test below treat a missing preview as having no image.
            SkinPreview = rs("FileUrl1") & ""
            ' IIf evaluates both branches, so the img markup is built even when there is no
            ' preview and is then discarded. Name, author and preview URL go through
            ' Server.HtmlEncode, while ID is written as it comes from the record set.
            Response.Write("<tr><td>" & IIf(SkinPreview = "", "", "<img src=""" & Server.HtmlEncode(SkinPreview) & """ width=""120"" />") & "</td><td>" & rs("ID") & ": " & Server.HtmlEncode(rs("SkinName") & "") & "</td><td>" & Server.HtmlEncode(rs("SkinAuthor") & ""))
            ' Three links per row use the row ID: edit the skin, list its templates, and set it as
            ' the current skin with Action=Use. The & is written as &amp; so the href stays valid
            ' HTML.
            Response.Write("</td><td><a href=""SkinClassEdit.aspx?ID=" & rs("ID") & """>Edit</a> <a href=""SkinList.aspx?SkinID=" & rs("ID") & """>Templates</a> <a href=""SkinList.aspx?Action=Use&amp;ID=" & rs("ID") & """>Use</a></td></tr>")
            iii = iii + 1
            rs.MoveNext()
        Loop
        ' Only the record set is closed here. The rs field keeps a reference to the closed object,
        ' and the connection is left as it is.
        rs.Close()
        ' The pager markup built earlier is written after the table, and the closing tags end the
        ' document on every path, including when no rows were written.
        Response.Write("</table><p>" & pager & "</p></body></html>")
    End Sub

End Class
