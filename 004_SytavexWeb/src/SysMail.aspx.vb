' Shows and edits the site's outgoing mail settings, which are stored in Sytavex_MailConfig, as an
' HTML form that posts back to this same page. Page_Load makes the page its own host object,
' builds three helper objects that each receive that host reference, and only then runs
' Sytavex_Net_Page_Init. Nearly every other member is a one-line pass-through to one of those
' helpers or to objects nested inside ASPX_Admin_Function, so none of them can be used before
' Sytavex_Net_InitIncludeFiles has run. A request with Action=Save first writes the five posted
' values; then every request reads the stored values back and renders the form.
Imports Microsoft.VisualBasic

Partial Public Class _Admin_SysMail : Inherits System.Web.UI.Page
''' <summary>
''' These fields have no As clause, so they are Object and used late-bound. Because they are Public,
''' any object holding the page reference handed out in Sytavex_Net_InitIncludeFiles can read or
''' replace them. Sytavex_Net_Host_Class_Object is set in Page_Load, and sql and rs are filled in
''' Sytavex_Net_Page_Init.
''' </summary>
Public Sytavex_Net_Host_Class_Object,sql,rs,IsSqlDataBase,HttpUrl,SytavexCopyRight,SytavexXMLConfig,DataBaseName,ExtName,SqlLocalName,SqlDatabaseName,SqlUsername,SqlPassword
Public AdminCheckID,AdminCheckUserName,AdminCheckPassWord,AdminCheckIsAdmin,AdminCheckLoginState
''' <summary>
''' The three helpers are Nothing until Sytavex_Net_InitIncludeFiles runs, and again after
''' Sytavex_Net_UnloadIncludeFiles. Every forwarding member below dereferences one of them, so any
''' call outside that window throws a NullReferenceException.
''' </summary>
Public ASPX_Conn As _Conn
Public ASPX_Admin_Admin As _Admin_Admin
Public ASPX_Admin_Function As _Admin_Function

    ''' <summary>
    ''' All setup happens in Page_Load rather than here, so right after construction the helper
    ''' fields are still Nothing.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' For each helper, the current Sytavex_Net_Host_Class_Object is assigned before the helper's
    ''' own init is called, so the reference is already in place during that call. The value is
    ''' copied at this moment: if the host field is still Nothing here, every helper keeps Nothing.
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
    ''' Must follow Sytavex_Net_InitIncludeFiles. If any helper is still Nothing, the matching unload
    ''' call throws. Each helper is unloaded before its field is cleared, in the same order they
    ''' were created.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn=Nothing
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin=Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function=Nothing
    End Sub

    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' This must come before Sytavex_Net_InitIncludeFiles. That call copies this field into
        ' each helper, so swapping the two lines would hand every helper Nothing.
        Sytavex_Net_Host_Class_Object=Me
        Call Sytavex_Net_InitIncludeFiles()
        ' This runs only after the helpers exist, because Sytavex_Net_Page_Init calls into all
        ' three and reaches Conn through ASPX_Conn.
        Call Sytavex_Net_Page_Init()
    End Sub

    ''' <summary>
    ''' Conn, ConnStr and DB keep no state of their own. Reads and writes go straight to ASPX_Conn,
    ''' so the page and that helper always see the same value.
    ''' </summary>
    Public Property Conn As Object
        Get
            Return ASPX_Conn.Conn
        End Get
        Set(value As Object)
            ASPX_Conn.Conn = value
        End Set
    End Property

    Public Property ConnStr As Object
        Get
            Return ASPX_Conn.ConnStr
        End Get
        Set(value As Object)
            ASPX_Conn.ConnStr = value
        End Set
    End Property

    Public Property DB As Object
        Get
            Return ASPX_Conn.DB
        End Get
        Set(value As Object)
            ASPX_Conn.DB = value
        End Set
    End Property

    ''' <summary>
    ''' CloseConn and CloseRs pass back whatever the ASPX_Conn methods return, unchanged.
    ''' </summary>
    Public Function CloseConn() As Object
        Return ASPX_Conn.CloseConn()
    End Function

    Public Function CloseRs() As Object
        Return ASPX_Conn.CloseRs()
    End Function

    ''' <summary>
    ''' These shared read-only values need no instance or helper, so they work even before
    ''' Page_Load. The markup written at the end of Sytavex_Net_Page_Init reads
    ''' _Inc_Const.Charsetutf8, not this class's Charsetutf8, so changing the value here does not
    ''' alter that output.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn As Object
        Get
            Return ""
        End Get
    End Property

    Public Shared ReadOnly Property CE_RS As Object
        Get
            Return ""
        End Get
    End Property

    Public Shared ReadOnly Property CE_FSO As Object
        Get
            Return ""
        End Get
    End Property

    Public Shared ReadOnly Property CE_HTTP As Object
        Get
            Return ""
        End Get
    End Property

    Public Shared ReadOnly Property Charsetutf8 As Object
        Get
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' The three size constants agree with each other: BYTES_TO_A_WORD 4 times BITS_TO_A_BYTE 8
    ''' gives BITS_TO_A_WORD 32. Changing one without the others breaks that relation.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_BYTE As Object
        Get
            Return 8
        End Get
    End Property

    Public Shared ReadOnly Property BYTES_TO_A_WORD As Object
        Get
            Return 4
        End Get
    End Property

    Public Shared ReadOnly Property BITS_TO_A_WORD As Object
        Get
            Return 32
        End Get
    End Property

    Public Shared ReadOnly Property BASE_64_CHARACTERS As Object
        Get
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' From here on, properties forward to ASPX_Admin_Function or to objects it holds, and store
    ''' nothing locally. A value set through the page is therefore the helper's value, and the
    ''' reverse is also true.
    ''' </summary>
    Public Property InstalledObjects As Object
        Get
            Return ASPX_Admin_Function.InstalledObjects
        End Get
        Set(value As Object)
            ASPX_Admin_Function.InstalledObjects = value
        End Set
    End Property

    Public Property o As Object
        Get
            Return ASPX_Admin_Function.o
        End Get
        Set(value As Object)
            ASPX_Admin_Function.o = value
        End Set
    End Property

    ''' <summary>
    ''' These properties reach two levels deep, through ASPX_Admin_Function.ASPX_Inc_MD5, so both
    ''' objects must exist. If the nested member is Nothing, the access throws even after init.
    ''' </summary>
    Public Property m_lOnBits As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property

    Public Property m_l2Power As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property

    ''' <summary>
    ''' These use the same two-level forwarding, through ASPX_Inc_NoHack. The server_ and
    ''' CSB_NoSqlHack_ values read here are the helper's current ones, not snapshots taken at init.
    ''' </summary>
    Public Property server_v1 As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
        End Set
    End Property

    Public Property server_v2 As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
        End Set
    End Property

    Public Property CSB_NoSqlHack_AllStr As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
        End Set
    End Property

    Public Property CSB_NoSqlHack_Str As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
        End Set
    End Property

    Public Property CSB_NoSqlHack_ComeUrlGet As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
        End Set
    End Property

    Public Property CSB_NoSqlHack_ComeUrlPost As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
        End Set
    End Property

    Public Property CSB_NoSqlHack_Get As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
        End Set
    End Property

    Public Property CSB_NoSqlHack_Post As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
        End Set
    End Property

    Public Property CSB_NoSqlHack_i As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
        End Set
    End Property

    ''' <summary>
    ''' This also forwards two levels deep, through ASPX_Inc_Base64, with the same requirement that
    ''' the nested object exists.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property

    ''' <summary>
    ''' Parameters are ByRef at both layers, so if the helper assigns to message or gourl, the new
    ''' value reaches the caller's variable. When a literal is passed, as Sytavex_Net_Page_Init
    ''' does, VB passes a temporary and any change is dropped.
    ''' </summary>
    Public Sub ReturnMsgBox(ByRef message As Object, ByRef gourl As Object)
        ASPX_Admin_Function.ReturnMsgBox(message, gourl)
    End Sub

    Public Sub ReturnNoBox(ByRef gourl As Object)
        ASPX_Admin_Function.ReturnNoBox(gourl)
    End Sub

    Public Sub ReturnHtmlInfo(ByRef title As Object, ByRef info As Object, ByRef gourl As Object)
        ASPX_Admin_Function.ReturnHtmlInfo(title, info, gourl)
    End Sub

    Public Sub ReturnHtmlInfo2(ByRef title As Object, ByRef info As Object)
        ASPX_Admin_Function.ReturnHtmlInfo2(title, info)
    End Sub

    Public Sub ReturnErrMessage(ByRef title As Object, ByRef info As Object)
        ASPX_Admin_Function.ReturnErrMessage(title, info)
    End Sub

    ''' <summary>
    ''' These step subs return nothing, so any result they produce can only come back through the
    ''' ByRef arguments. Those arguments are passed straight through to ASPX_Inc_MD5, so an update
    ''' to a made there lands in the caller's variable.
    ''' </summary>
    Public Sub md5_FF(ByRef a As Object, ByRef b As Object, ByRef c As Object, ByRef d As Object, ByRef x As Object, ByRef s As Object, ByRef ac As Object)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
    End Sub

    Public Sub md5_GG(ByRef a As Object, ByRef b As Object, ByRef c As Object, ByRef d As Object, ByRef x As Object, ByRef s As Object, ByRef ac As Object)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
    End Sub

    Public Sub md5_HH(ByRef a As Object, ByRef b As Object, ByRef c As Object, ByRef d As Object, ByRef x As Object, ByRef s As Object, ByRef ac As Object)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
    End Sub

    Public Sub md5_II(ByRef a As Object, ByRef b As Object, ByRef c As Object, ByRef d As Object, ByRef x As Object, ByRef s As Object, ByRef ac As Object)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
    End Sub

    Public Function CheckSytavexDomain() As Object
        Return ASPX_Admin_Function.CheckSytavexDomain()
    End Function

    Public Function SytavexDomainFree() As Object
        Return ASPX_Admin_Function.SytavexDomainFree()
    End Function

    Public Function CheckFile(ByRef FilePath As Object) As Object
        Return ASPX_Admin_Function.CheckFile(FilePath)
    End Function

    Public Function ReadText(ByRef Fileurl As Object, ByRef Charset As Object) As Object
        Return ASPX_Admin_Function.ReadText(Fileurl, Charset)
    End Function

    Public Function IsObjInstalled(ByRef strClassString As Object) As Object
        Return ASPX_Admin_Function.IsObjInstalled(strClassString)
    End Function

    Public Function CreateDir(ByRef sPATH As Object) As Object
        Return ASPX_Admin_Function.CreateDir(sPATH)
    End Function

    Public Function CreateFolder(ByRef sPATH As Object) As Object
        Return ASPX_Admin_Function.CreateFolder(sPATH)
    End Function

    Public Function DelFile(ByRef fPath As Object) As Object
        Return ASPX_Admin_Function.DelFile(fPath)
    End Function

    Public Function rannumkey(ByRef digits As Object) As Object
        Return ASPX_Admin_Function.rannumkey(digits)
    End Function

    Public Function FormatDate(ByRef sTime As Object, ByRef Types As Object) As Object
        Return ASPX_Admin_Function.FormatDate(sTime, Types)
    End Function

    Public Function gotTopic(ByRef Sytavex_Net_Str As Object, ByRef strlen As Object) As Object
        Return ASPX_Admin_Function.gotTopic(Sytavex_Net_Str, strlen)
    End Function

    Public Function getFileInfo(ByRef FileName As Object) As Object
        Return ASPX_Admin_Function.getFileInfo(FileName)
    End Function

    Public Function getPathList(ByRef pathName As Object) As Object
        Return ASPX_Admin_Function.getPathList(pathName)
    End Function

    Public Function getFileIcons(ByRef Sytavex_Net_Str As Object) As Object
        Return ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
    End Function

    Public Function GetTotalSize(ByRef GetLocal As Object, ByRef Sytavex_Net_GetType As Object) As Object
        Return ASPX_Admin_Function.GetTotalSize(GetLocal, Sytavex_Net_GetType)
    End Function

    Public Function DateToStr(ByRef Sytavex_Net_DateTime As Object, ByRef ShowType As Object) As Object
        Return ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function

    Public Function randomStr(ByRef intLength As Object) As Object
        Return ASPX_Admin_Function.randomStr(intLength)
    End Function

    Public Function CopyFiles(ByRef TempSource As Object, ByRef TempEnd As Object) As Object
        Return ASPX_Admin_Function.CopyFiles(TempSource, TempEnd)
    End Function

    Public Function DeleteFiles(ByRef FilePath As Object) As Object
        Return ASPX_Admin_Function.DeleteFiles(FilePath)
    End Function

    Public Function FileExist(ByRef FilePath As Object) As Object
        Return ASPX_Admin_Function.FileExist(FilePath)
    End Function

    Public Function DisI(ByRef b As Object) As Object
        Return ASPX_Admin_Function.DisI(b)
    End Function

    ''' <summary>
    ''' Unlike the wrappers around them, RD and Path take sPath ByVal, so nothing the helper does to
    ''' the parameter reaches the caller.
    ''' </summary>
    Public Function RD(ByVal sPath As Object) As Object
        Return ASPX_Admin_Function.RD(sPath)
    End Function

    Public Function Path(ByVal sPath As Object) As Object
        Return ASPX_Admin_Function.Path(sPath)
    End Function

    Public Function bc(ByRef t As Object, ByRef s As Object) As Object
        Return ASPX_Admin_Function.bc(t, s)
    End Function

    Public Function getcode() As Object
        Return ASPX_Admin_Function.getcode()
    End Function

    Public Function SendMyMail(ByRef mailsend As Object, ByRef tomail As Object, ByRef title As Object, ByRef content As Object) As Object
        Return ASPX_Admin_Function.SendMyMail(mailsend, tomail, title, content)
    End Function

    Public Function PermitLevelIF(ByRef levelstr As Object) As Object
        Return ASPX_Admin_Function.PermitLevelIF(levelstr)
    End Function

    Public Function LoadHtmlStr(ByRef sPath As Object) As Object
        Return ASPX_Admin_Function.LoadHtmlStr(sPath)
    End Function

    Public Function ReadFile(ByRef filePath As Object, ByRef CharSet As Object) As Object
        Return ASPX_Admin_Function.ReadFile(filePath, CharSet)
    End Function

    Public Function showcount(ByRef datatable As Object, ByRef wherestr As Object) As Object
        Return ASPX_Admin_Function.showcount(datatable, wherestr)
    End Function

    Public Function GetContent(ByRef Sytavex_Net_Str As Object, ByRef start As Object, ByRef last As Object, ByRef n As Object) As Object
        Return ASPX_Admin_Function.GetContent(Sytavex_Net_Str, start, last, n)
    End Function

    Public Function addzero(ByRef ID As Object) As Object
        Return ASPX_Admin_Function.addzero(ID)
    End Function

    Public Function CheckShowTimes(ByRef TheChar As Object, ByRef TheString As Object) As Object
        Return ASPX_Admin_Function.CheckShowTimes(TheChar, TheString)
    End Function

    Public Function CopyFolders(ByRef fromfile As Object, ByRef tofile As Object) As Object
        Return ASPX_Admin_Function.CopyFolders(fromfile, tofile)
    End Function

    Public Function SetArchiveBit(ByRef filepath As Object) As Object
        Return ASPX_Admin_Function.SetArchiveBit(filepath)
    End Function

    Public Function ReplaceBadChar(ByRef strChar As Object) As Object
        Return ASPX_Admin_Function.ReplaceBadChar(strChar)
    End Function

    Public Function LShift(ByRef lValue As Object, ByRef iShiftBits As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
    End Function

    Public Function RShift(ByRef lValue As Object, ByRef iShiftBits As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
    End Function

    Public Function RotateLeft(ByRef lValue As Object, ByRef iShiftBits As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
    End Function

    Public Function AddUnsigned(ByRef lX As Object, ByRef lY As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function

    Public Function md5_F(ByRef x As Object, ByRef y As Object, ByRef z As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x, y, z)
    End Function

    Public Function md5_G(ByRef x As Object, ByRef y As Object, ByRef z As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x, y, z)
    End Function

    Public Function md5_H(ByRef x As Object, ByRef y As Object, ByRef z As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x, y, z)
    End Function

    Public Function md5_I(ByRef x As Object, ByRef y As Object, ByRef z As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x, y, z)
    End Function

    Public Function ConvertToWordArray(ByRef sMessage As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function

    Public Function WordToHex(ByRef lValue As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function

    Public Function MD5(ByRef sMessage As Object, ByRef stype As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function

    ''' <summary>
    ''' The ASPX_Inc_Function wrappers from here through TitleSignIcon also take ByVal arguments.
    ''' From DiffDay onward they are ByRef again and can write back.
    ''' </summary>
    Public Function InStrCheck(ByVal cValue As Object, ByVal iValue As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function

    Public Function CheckRadio(ByVal sValue As Object, ByVal cValue As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function

    Public Function MCheckRadio(ByVal sValue As Object, ByVal cValue As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function

    Public Function CheckSelect(ByVal sValue As Object, ByVal cValue As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function

    Public Function CheckNull(ByVal sValue As Object, ByVal cValue As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function

    Public Function CheckIsNo(ByVal sValue As Object, ByVal isValue As Object, ByVal noValue As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function

    Public Function CheckIsValue(ByVal cValue As Object, ByVal tValue As Object, ByVal isValue As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function

    Public Function TitleSignIcon(ByVal tValue As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function

    Public Function DiffDay(ByRef sTime As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function

    Public Function IsNewIcon(ByRef sTime As Object, ByRef sShow As Object, ByRef sDay As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function

    Public Function MyState(ByRef s As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
    End Function

    Public Function FilterBadWord(ByRef c As Object, ByRef b As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c, b)
    End Function

    Public Function StopBadWord(ByRef c As Object, ByRef b As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c, b)
    End Function

    Public Function StopReg(ByRef c As Object, ByRef b As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c, b)
    End Function

    Public Function htmlencode2(ByRef Sytavex_Net_Str As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function

    Public Function cutStr(ByRef Sytavex_Net_Str As Object, ByRef strlen As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function

    ''' <summary>
    ''' Base64Encode, Base64Decode, strUnicodeLen and strUnicode2Ansi take their argument ByVal.
    ''' Only strAnsi2Unicode is ByRef, so it is the only one that can write back into the caller's
    ''' variable.
    ''' </summary>
    Public Function Base64Encode(ByVal asContents As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
    End Function

    Public Function Base64Decode(ByVal asContents As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
    End Function

    Public Function strUnicodeLen(ByVal asContents As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
    End Function

    Public Function strUnicode2Ansi(ByVal asContents As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
    End Function

    Public Function strAnsi2Unicode(ByRef asContents As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function
        '邮件设置: 邮件组件(1 JMail, 2 CDONTS, 3, 4 CDO)、服务器、帐号、密码与发信地址; Action=Save 保存
    Public Sub Sytavex_Net_Page_Init()
        ' Each helper's page init runs before this page touches Conn, in the same order the
        ' helpers were created.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' Any other Action value, or none, skips the write and goes straight to reading and
        ' rendering.
        If Request.QueryString("Action") = "Save" Then
            ' This late-bound command runs on the page's Conn. The five values travel as
            ' positional ? parameters and are never concatenated into the SQL text.
            Dim cmd = CreateObject("ADODB.Command")
            cmd.ActiveConnection = Conn
            ' There is no WHERE clause, so every row of Sytavex_MailConfig gets the same five
            ' values. Parameters bind in append order, so the five Append calls below must stay in
            ' this column order.
            cmd.CommandText = "update Sytavex_MailConfig set MailObject=?,MailServer=?,MailName=?,MailPassword=?,MailAddress=?"
            ' Val reads the leading number and CInt rounds it: "2" gives 2, "2.6" gives 3, and
            ' "abc" gives 0, which matches none of the four options. A number beyond Integer
            ' range, such as "99999999999", makes CInt throw an OverflowException before anything
            ' is written.
            cmd.Parameters.Append(cmd.CreateParameter("object", 3, 1, 4, CInt(Val(Request.Form("MailObject")))))
            ' Trim strips leading and trailing spaces before storage. Each of the four text values
            ' is appended with a declared size of 100.
            cmd.Parameters.Append(cmd.CreateParameter("server", 202, 1, 100, Trim(Request.Form("MailServer"))))
            cmd.Parameters.Append(cmd.CreateParameter("name", 202, 1, 100, Trim(Request.Form("MailName"))))
            cmd.Parameters.Append(cmd.CreateParameter("password", 202, 1, 100, Trim(Request.Form("MailPassword"))))
            cmd.Parameters.Append(cmd.CreateParameter("address", 202, 1, 100, Trim(Request.Form("MailAddress"))))
            ' Runs the update once. A database error surfaces here as an exception, before the
            ' message box is reached.
            cmd.Execute()
            ' If ReturnMsgBox returns normally, execution continues into the read-and-render code
            ' below within the same request.
            ReturnMsgBox("Saved.", "SysMail.aspx")
        End If
        ' Both paths, saved or not, fetch the settings from the table. The form therefore shows
        ' what was stored, not what was just posted.
        sql = "select MailObject,MailServer,MailName,MailPassword,MailAddress from Sytavex_MailConfig"
        ' Only the recordset's current row is read, because the code never moves it. With several
        ' rows the rest are ignored, and with an empty table the field reads below fail at EOF.
        rs = Conn.Execute(sql)
        ' The form posts to SysMail.aspx?Action=Save, so submitting it lands in the save branch
        ' above on the next request.
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Mail settings</title></head><body><h3>Mail settings</h3><form method=""post"" action=""SysMail.aspx?Action=Save"">")
        Response.Write("<p>Component: <select name=""MailObject"">")
        ' Option value i uses names(i - 1): value 1 shows names(0) and value 4 shows names(3), so
        ' the array order must follow the stored codes.
        Dim names = New String() {"JMail", "CDONTS", "Component 3", "CDO"}
        For i As Integer = 1 To 4
            ' The stored MailObject is compared with each i, so a stored 2 marks only the second
            ' option as selected. A stored value outside 1 to 4 marks none, the browser then shows
            ' the first option, and saving without touching it writes 1.
            Response.Write("<option value=""" & i & """" & IIf(CInt(rs("MailObject")) = i, " selected=""selected""", "") & ">" & names(i - 1) & "</option>")
        Next
        Response.Write("</select></p>")
        ' Appending "" turns the field into a string before HtmlEncode. HtmlEncode writes a stored
        ' double quote as &quot;, so the stored text stays inside the value attribute.
        Response.Write("<p>Server: <input type=""text"" name=""MailServer"" value=""" & Server.HtmlEncode(rs("MailServer") & "") & """ /></p>")
        Response.Write("<p>User name: <input type=""text"" name=""MailName"" value=""" & Server.HtmlEncode(rs("MailName") & "") & """ /></p>")
        ' The stored password is written back as the field's value, so submitting without retyping
        ' it saves the same password again. Because Save writes all five columns, clearing any
        ' field and submitting stores it empty.
        Response.Write("<p>Password: <input type=""password"" name=""MailPassword"" value=""" & Server.HtmlEncode(rs("MailPassword") & "") & """ /></p>")
        Response.Write("<p>Sender address: <input type=""text"" name=""MailAddress"" value=""" & Server.HtmlEncode(rs("MailAddress") & "") & """ /></p>")
        Response.Write("<p><input type=""submit"" value=""Save"" /></p></form></body></html>")
        ' Only the recordset is closed here; Conn is not closed by this method.
        rs.Close()
    End Sub

End Class
