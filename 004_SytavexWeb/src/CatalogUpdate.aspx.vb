''' <summary>
''' Handles the catalog admin form posts against the sytavex_catalog table. On load the page makes
''' itself the host object, builds three helper objects, and runs each helper's page init; only
''' after that can the many forwarding members reach the connection and utility code. It then reads
''' the catalog folder and file extension from Sytavex_Setting and dispatches on RotType to one of
''' seven actions. The actions create, edit, delete or reorder catalog rows, or reset their click
''' counts. Creating a catalog also writes two small redirecting page files into the catalog folder,
''' and deleting one removes them. Most action paths finish by redirecting to CatalogList.aspx, and
''' the actions share the page-level rs and sql fields.
''' </summary>
Public Class _Admin_CatalogUpdate : Inherits System.Web.UI.Page
#Region " Web Form Designer Generated Code "

    ''' <summary>
    ''' Set to this page in Page_Load and handed to each helper before that helper initializes, so
    ''' the helpers can work back through the page.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    '---------------基本页面代码开始---------------
    'Conn
	Public ASPX_Conn as _Conn 
    ''' <summary>
    ''' These forwarders reach ASPX_Conn, which exists only after Sytavex_Net_InitIncludeFiles.
    ''' Before that it is Nothing, and any access raises a NullReferenceException.
    ''' </summary>
    Public Property Conn()
        Get
            Conn = ASPX_Conn.Conn
        End Get
        Set(ByVal Value)
            ASPX_Conn.Conn = Value
        End Set
    End Property
    Public Property ConnStr()
        Get
            ConnStr = ASPX_Conn.ConnStr
        End Get
        Set(ByVal Value)
            ASPX_Conn.ConnStr = Value
        End Set
    End Property
    Public Property DB()
        Get
            DB = ASPX_Conn.DB
        End Get
        Set(ByVal Value)
            ASPX_Conn.DB = Value
        End Set
    End Property
    ''' <summary>
    ''' Called at the end of Sytavex_Net_Page_Init once the selected action has returned.
    ''' </summary>
    Public Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn()
    End Function
    Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs()
    End Function

    ''' <summary>
    ''' Scratch state shared by the action subs. rs is reassigned to a new recordset in several of
    ''' them, and sql1 and sql2 carry the ID lookup query and the computed new ID in savenew.
    ''' </summary>
    Public sql, rs, i, sql1, sql2, CatalogDir
	Public IsSqlDataBase
	'Common
    Public Shared ReadOnly Property CE_Conn() As Object
        Get
            CE_Conn = 149906
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS() As Object
        Get
            CE_RS = 149942
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO() As Object
        Get
            CE_FSO = 149976
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP() As Object
        Get
            CE_HTTP = 150032
        End Get
    End Property
    Public Shared ReadOnly Property Charsetutf8() As Object
        Get
            Charsetutf8 = 150070
        End Get
    End Property
    ''' <summary>
    ''' These three are consistent with each other: BITS_TO_A_WORD (32) equals BITS_TO_A_BYTE (8)
    ''' times BYTES_TO_A_WORD (4).
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_BYTE() As Object
        Get
            BITS_TO_A_BYTE = 8
        End Get
    End Property
    Public Shared ReadOnly Property BYTES_TO_A_WORD() As Object
        Get
            BYTES_TO_A_WORD = 4
        End Get
    End Property
    Public Shared ReadOnly Property BITS_TO_A_WORD() As Object
        Get
            BITS_TO_A_WORD = 32
        End Get
    End Property
    '  Base64CharacterTable.
    Public Shared ReadOnly Property BASE_64_CHARACTERS() As Object
        Get
            BASE_64_CHARACTERS = 150212
        End Get
    End Property
	''' <summary>
	''' Every wrapper below forwards to this object or its sub-objects. They are usable only after
	''' Sytavex_Net_InitIncludeFiles has created it.
	''' </summary>
	Public ASPX_Admin_Function as _Admin_Function
    Public Property InstalledObjects() As Object
        Get
            InstalledObjects = ASPX_Admin_Function.InstalledObjects
        End Get
        Set(ByVal Value As Object)
            ASPX_Admin_Function.InstalledObjects = Value
        End Set
    End Property
    Public Property o() As Object
        Get
            o = ASPX_Admin_Function.o
        End Get
        Set(ByVal Value As Object)
            ASPX_Admin_Function.o = Value
        End Set
    End Property
    ''' <summary>
    ''' This wrapper and the next reach two levels down, through ASPX_Admin_Function into its
    ''' ASPX_Inc_MD5 member, so both objects must exist before they are used.
    ''' </summary>
    Public Property m_lOnBits() As Object
        Get
            m_lOnBits = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal Value As Object)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = Value
        End Set
    End Property
    Public Property m_l2Power() As Object
        Get
            m_l2Power = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal Value As Object)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = Value
        End Set
    End Property
    ''' <summary>
    ''' Pass-through state of the ASPX_Inc_NoHack member of ASPX_Admin_Function; reads and writes go
    ''' straight to that object.
    ''' </summary>
    Public Property server_v1() As Object
        Get
            server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(ByVal Value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = Value
        End Set
    End Property
    Public Property server_v2() As Object
        Get
            server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(ByVal Value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_AllStr() As Object
        Get
            CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(ByVal Value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Str() As Object
        Get
            CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(ByVal Value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlGet() As Object
        Get
            CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(ByVal Value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlPost() As Object
        Get
            CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(ByVal Value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Get() As Object
        Get
            CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(ByVal Value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Post() As Object
        Get
            CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(ByVal Value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_i() As Object
        Get
            CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(ByVal Value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = Value
        End Set
    End Property
    ''' <summary>
    ''' Pass-through to the character table held by the ASPX_Inc_Base64 member, not to the Shared
    ''' BASE_64_CHARACTERS property above.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS() As Object
        Get
            sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal Value As Object)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = Value
        End Set
    End Property

    ''' <summary>
    ''' The arguments are passed ByRef straight through, so anything the helper assigns to a
    ''' parameter also changes the caller's variable.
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
    ''' The four round steps pass a to ac ByRef. A new value the MD5 helper assigns to a reaches the
    ''' caller's variable through this wrapper.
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
    ''' savenew passes the result for HttpUrl &amp; CatalogDir to IsInsideFolder and
    ''' Fso.CreateTextFile as the folder that receives the stub files.
    ''' </summary>
    Public Function RD(ByVal sPath As Object) As Object
        RD = ASPX_Admin_Function.RD(sPath)
    End Function
    Public Function Path(ByVal sPath As Object) As Object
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
    ''' These wrappers take ByVal parameters, so unlike the ByRef forwarders above, the helper
    ''' cannot change the caller's variables.
    ''' </summary>
    Public Function InStrCheck(ByVal cValue As Object, ByVal iValue As Object) As Object
        InStrCheck = ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function
    Public Function CheckRadio(ByVal sValue As Object, ByVal cValue As Object) As Object
        CheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function
    Public Function MCheckRadio(ByVal sValue As Object, ByVal cValue As Object) As Object
        MCheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function
    Public Function CheckSelect(ByVal sValue As Object, ByVal cValue As Object) As Object
        CheckSelect = ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function
    Public Function CheckNull(ByVal sValue As Object, ByVal cValue As Object) As Object
        CheckNull = ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function
    Public Function CheckIsNo(ByVal sValue As Object, ByVal isValue As Object, ByVal noValue As Object) As Object
        CheckIsNo = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function
    Public Function CheckIsValue(ByVal cValue As Object, ByVal tValue As Object, ByVal isValue As Object) As Object
        CheckIsValue = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function
    Public Function TitleSignIcon(ByVal tValue As Object) As Object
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
    Public Function Base64Encode(ByVal asContents As Object) As Object
        Base64Encode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
    End Function
    Public Function Base64Decode(ByVal asContents As Object) As Object
        Base64Decode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
    End Function
    Public Function strUnicodeLen(ByVal asContents As Object) As Object
        strUnicodeLen = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
    End Function
    Public Function strUnicode2Ansi(ByVal asContents As Object) As Object
        strUnicode2Ansi = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
    End Function
    Public Function strAnsi2Unicode(ByRef asContents)
        strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function
	''' <summary>
	''' The third helper, created and initialized second in Sytavex_Net_InitIncludeFiles; this page
	''' only calls its init and unload.
	''' </summary>
	Public ASPX_Admin_Admin as _Admin_Admin 
    ''' <summary>
    ''' Sytavex_Net_Page_Init sets HttpUrl to "/" and ExtName from FNExtName. savenew and Del join
    ''' HttpUrl with CatalogDir to form the catalog folder.
    ''' </summary>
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

    '---------------基本页面代码结束---------------
#End Region
 ''' <summary>
 ''' The order matters: the host reference must be set before the helpers are built, and the helpers
 ''' must exist before Sytavex_Net_Page_Init calls into them.
 ''' </summary>
 Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The condition is constant and true, so the block always runs.
        If 1 = 1 Then
            Sytavex_Net_Host_Class_Object = Me
            Call Sytavex_Net_InitIncludeFiles()
            Call Sytavex_Net_Page_Init()

        End If
    End Sub

    ''' <summary>
    ''' Each helper is built fresh on every request. It is given the host page before its
    ''' Sytavex_Net_InitIncludeFiles runs.
    ''' </summary>
    Sub Sytavex_Net_InitIncludeFiles()
        ' The connection helper is created first, then the admin helpers. Each of these blocks has
        ' a constant true condition.
        If 1 = 1 Then
		ASPX_Conn = new _Conn()
			 ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
            ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        End If
        If 1 = 1 Then
		ASPX_Admin_Admin = new _Admin_Admin()
			 ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
            ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
        End If
        If 1 = 1 Then
         ASPX_Admin_Function = new _Admin_Function()
			ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
            ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
        End If
    End Sub

    ''' <summary>
    ''' Unloads each helper and clears its field. After this, every forwarding property and wrapper
    ''' above raises a NullReferenceException.
    ''' </summary>
    Sub Sytavex_Net_UnloadIncludeFiles()
        If 1 = 1 Then
            ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
            ASPX_Conn = Nothing
        End If
        If 1 = 1 Then
            ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
            ASPX_Admin_Admin = Nothing
        End If
        If 1 = 1 Then
         ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
         ASPX_Admin_Function = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal, e.g. O'Neil
    ''' becomes O''Neil. Concatenating with "" first turns Nothing into an empty string.
    ''' </summary>
    Function SqlStr(ByVal s)
        SqlStr = Replace(s & "", "'", "''")
    End Function

    ''' <summary>
    ''' Both paths go through GetFullPath, which resolves ".." segments. Example: base C:\site\html
    ''' and name a.asp give C:\site\html\a.asp, which is inside. The name ..\a.asp gives
    ''' C:\site\a.asp, which does not start with C:\site\html\ and so is outside. An empty name
    ''' resolves to the root itself and fails the length test. Any exception, such as one from
    ''' illegal path characters, yields False.
    ''' </summary>
    Private Function IsInsideFolder(ByVal baseDir As Object, ByVal fileName As Object) As Boolean
        Try
            Dim root As String = System.IO.Path.GetFullPath(CStr(baseDir & "/"))
            Dim full As String = System.IO.Path.GetFullPath(CStr(baseDir & "/" & fileName))
            Return full.Length > root.Length AndAlso full.StartsWith(root, System.StringComparison.OrdinalIgnoreCase)
        Catch ex As Exception
            Return False
        End Try
    End Function

	''' <summary>
	''' The helpers' own page init runs first, in the order they were created, before the settings
	''' query uses Conn.
	''' </summary>
	sub Sytavex_Net_Page_Init()
                ASPX_Conn.Sytavex_Net_Page_Init()
                ASPX_Admin_Admin.Sytavex_Net_Page_Init()
                ASPX_Admin_Function.Sytavex_Net_Page_Init()
                ' The catalog pages are written at /<HtmlPath><filename>.<FNExtName> (site settings),
                ' where Admin/RedirectPage.aspx looks for them.
                rs = Conn.Execute("select HtmlPath,FNExtName from Sytavex_Setting")
                ' Only the first row of Sytavex_Setting is read. The recordset is closed right
                ' away, so the action subs can reuse rs.
                HttpUrl = "/" : CatalogDir = rs("HtmlPath") : ExtName = rs("FNExtName")
                rs.Close()
                ' A checkboxid containing "undefined" skips all actions. Request("RotType") may
                ' come from the query string or the form. CInt raises on an empty or non-numeric
                ' value, and values other than 1 to 7 match no case.
                If Not Instr(Request.Form("checkboxid"),"undefined")>0 Then
		Select Case CInt(Request("RotType"))
		Case 1
		savenew()
		Case 2
		savedit()
		Case 3
		del() 
		Case 4
		updateorders()

		Case 5
		Updateboardorders()


		Case 6
		savehandorders()
		Case 7
		Reset()
		End Select 
		' Response.Redirect(url) ends the request, so this runs only when the chosen action
		' returns without redirecting.
		Call CloseConn()
                End If
		
	End Sub

	''' <summary>
	''' Creates one catalog row and its two stub pages. Validation exits come before any database
	''' write, so a rejected title or file name leaves the table unchanged.
	''' </summary>
	Sub savenew()
                Dim Sytavex_Net_Str : Sytavex_Net_Str = vbnullchar
                Dim ztype : Sytavex_Net_Str = UCase(vbnullchar)
                Dim k(20) : Sytavex_Net_Str = vbnullchar
                Dim FatherStr : Sytavex_Net_Str = vbnullchar
                Dim titstyle : Sytavex_Net_Str = ""
                Dim Fso : Dim tchFile
                If Trim(Request.Form("title")) = "" Then
                    Call ReturnErrMessage("Error", "The title must not be empty")
                    Exit Sub
                End If
		    ' The folder is created before the file names are checked, so it exists even when the
		    ' request is then rejected.
		    FatherStr = Path(HttpUrl & CatalogDir)
		    CreateFolder(HttpUrl & CatalogDir)
                ' Both file names are checked before anything is written, so a name that escapes
                ' the folder through ".." stops the whole insert.
                If Not IsInsideFolder(FatherStr, Request.Form("filename") & "." & ExtName) Or Not IsInsideFolder(FatherStr, Request.Form("filename") & "_list." & ExtName) Then
                    Call ReturnErrMessage("Error", "Invalid file name")
                    Exit Sub
                End If
                ' A checkboxid of "0" means a new top-level catalog. Any other value is taken as
                ' the parent ID.
                If Request.Form("checkboxid")="0" Then
                ' CreateObject takes its class name from _Inc_Const.CE_RS, not from this page's
                ' Shared property of the same name.
                rs = CreateObject(_Inc_Const.CE_RS)
		    ' The new top-level ID is one more than the highest ID among rows with Mainid 0. For
		    ' example, if that row has ID 7, the new row gets 8. An empty result starts at 1.
		    Sql1 = "select ID frOM sytavex_catalog WHERE Mainid = 0  ORDER BY ID Desc"
		    rs.open(sql1,conn,1,1)
		    if not rs.eof then
			   sql2 = CDbl(rs("ID")) + 1
		    else
			   sql2 = 1
                    End if
		    rs.close
		    ' The top-level insert stores ShowOrders, class, pagesize and order_class from the
		    ' form. The child insert below instead fixes ShowOrders at '0' and stores ColumnPower,
		    ' isbottom and accessorylist.
		    Sql = "INSERT INTO sytavex_catalog (ID,Mainid,ShowOrders,titstyle,title,enname,likenum,linkurl,filename,filetype,Hide,isbuilder,showlist,catalogtemp,listtemp,class,newinfo,pagesize,order_class) Values ('" & sql2 & "','0','" & SqlStr(Request.Form("ShowOrders")) & "','" & SqlStr(Request.Form("titstyle")) & "','" & SqlStr(Request.Form("title")) & "','" & SqlStr(Request.Form("enname")) & "','" & SqlStr(Request.Form("likenum")) & "','" & SqlStr(Request.Form("linkurl")) & "','" & SqlStr(Request.Form("filename")) & "','" & SqlStr(Request.Form("filetype")) & "','" & SqlStr(Request.Form("Hide")) & "','" & SqlStr(Request.Form("isbuilder")) & "','" & SqlStr(Request.Form("showlist")) & "','" & SqlStr(Request.Form("catalogtemp")) & "','" & SqlStr(Request.Form("listtemp")) & "','" & SqlStr(Request.Form("class")) & "','" & SqlStr(Request.Form("newinfo")) & "','" & SqlStr(Request.Form("pagesize")) & "','" & SqlStr(Request.Form("order_class")) & "')"
		    conn.execute(sql)
                Else
                rs = CreateObject(_Inc_Const.CE_RS)
		    ' A child gets one more than its parent's highest child ID. Example: parent 3 with
		    ' children 301 and 302 gives 303.
		    Sql1 = "select ID frOM sytavex_catalog WHERE MainID =" & Val(Request.Form("checkboxid")) & "  ORDER BY ID Desc"
		    rs.open(sql1,conn,1,1)
		    if not rs.eof then
			   sql2 = CDbl(rs("ID")) + 1
		    else
			   ' With no children yet, the ID is the parent ID followed by "01". Example: parent 3
			   ' gives 301.
			   sql2 = Request.Form("checkboxid") & "01"
                    End if
		    rs.close
		    Sql = "INSERT INTO sytavex_catalog ([ID],[MainID],[ShowOrders],[titstyle],[isbuilder],[ColumnPower],[title],[enname],[likenum],[linkurl],[filename],[filetype],[Hide],[showlist],[newinfo],[isbottom],[catalogtemp],[listtemp],[accessorylist]) Values ('" & SqlStr(sql2) & "','" & SqlStr(Request.Form("checkboxid")) & "','0','" & SqlStr(Request.Form("titstyle")) & "','" & SqlStr(Request.Form("isbuilder")) & "','" & SqlStr(Request.Form("ColumnPower")) & "','" & SqlStr(Request.Form("title")) & "','" & SqlStr(Request.Form("enname")) & "','" & SqlStr(Request.Form("likenum")) & "','" & SqlStr(Request.Form("linkurl")) & "','" & SqlStr(Request.Form("filename")) & "','" & SqlStr(Request.Form("filetype")) & "','" & SqlStr(Request.Form("Hide")) & "','" & SqlStr(Request.Form("showlist")) & "','" & SqlStr(Request.Form("newinfo")) & "','" & SqlStr(Request.Form("isbottom")) & "','" & SqlStr(Request.Form("catalogtemp")) & "','" & SqlStr(Request.Form("listtemp")) & "','" & SqlStr(Request.Form("accessorylist")) & "')" 
		    conn.execute(sql)
                end if
                Sytavex_Net_Str = rannumkey(5)

                ' Both variants write a page that pulls in the config and image includes and
                ' redirects to HttpUrl.Path(Application("SytavexRootPath")). The asp variant has
                ' twelve lines (k(0) to k(11)); the other has eleven (k(0) to k(10)).
                If ExtName = "asp" Then
                    k(0) =   "<"&"% @ CodePage = 65001 %"&""&">"
                    ' vbNullChar is Chr(0), so this and the similar lines write a single NUL
                    ' character, not an empty line.
                    k(1) =   vbnullchar
                    k(2) =   "<"&"!-- #include file=""../../Inc/Inc_Config.asp"" --"&""&">"
                    k(3) =   "<"&"!-- #include file=""../../Inc/Inc_Image.asp"" --"&""&">"
                    k(4) =   vbnullchar
                    k(5) =   "<"&"%"
                    k(6) =   "sub Sytavex_Net_Page_Init()"
                    k(7) =   "	response.redirect HttpUrl.Path(Application(""SytavexRootPath""))"
                    k(8) =   "End Sub"
                    k(9) =   vbnullchar
                    k(10) =   "Sytavex_Net_Page_Init"
                    k(11) =   "%"&""&">"

                Else
                    k(0) =   "<"&"!--#include virtual=""/Inc/Inc_Config_ASPX.Inc""--"&""&">"
                    k(1) =   "<"&"!--#include virtual=""/Inc/Inc_Image_ASPX.Inc""--"&""&">"
                    k(2) =   vbnullchar
                    k(3) =   "<"&"%"
                    k(4) =   "sub Sytavex_Net_Page_Init()"
                    k(5) =   vbnullchar
                    k(6) =   "	response.redirect HttpUrl.Path(Application(""SytavexRootPath""))"
                    k(7) =   "End Sub"
                    k(8) =   vbnullchar
                    k(9) =   "Sytavex_Net_Page_Init"
                    k(10) =   "%"&""&">"

                End If


                    
                ' CreateTextFile is called with overwrite True, so an existing file of the same
                ' name is replaced.
                Fso = CreateObject(_Inc_Const.CE_FSO)
                tchFile = Fso.CreateTextFile(FatherStr & "/" & Request.Form("filename") & "." & ExtName, True)
                    tchFile.WriteLine(k(0))
                    tchFile.WriteLine(k(1))
                    tchFile.WriteLine(k(2))
                    tchFile.WriteLine(k(3))
                    tchFile.WriteLine(k(4))
                    tchFile.WriteLine(k(5))
                    tchFile.WriteLine(k(6))
                    tchFile.WriteLine(k(7))
                    tchFile.WriteLine(k(8))
                    tchFile.WriteLine(k(9))
                    tchFile.WriteLine(k(10))
                    ' k(11) is filled only in the asp variant, so it is written only then.
                    If ExtName = "asp" Then tchFile.WriteLine(k(11))
                tchFile.Close

                Fso = CreateObject(_Inc_Const.CE_FSO)
                ' The second file has the same content, named filename_list.ext. Del removes this
                ' pair together.
                tchFile = Fso.CreateTextFile(FatherStr & "/" & Request.Form("filename") & "_list." & ExtName, True)
                    tchFile.WriteLine(k(0))
                    tchFile.WriteLine(k(1))
                    tchFile.WriteLine(k(2))
                    tchFile.WriteLine(k(3))
                    tchFile.WriteLine(k(4))
                    tchFile.WriteLine(k(5))
                    tchFile.WriteLine(k(6))
                    tchFile.WriteLine(k(7))
                    tchFile.WriteLine(k(8))
                    tchFile.WriteLine(k(9))
                    tchFile.WriteLine(k(10))
                    If ExtName = "asp" Then tchFile.WriteLine(k(11))
                tchFile.Close

                response.redirect("CatalogList.aspx" & "")

                

	End Sub

	''' <summary>
	''' Updates the row whose ID is Val(checkboxid). Val stops at the first non-numeric character,
	''' so "3,5" targets ID 3. The filename column is not updated, so the stub files keep their
	''' original names.
	''' </summary>
	Sub savedit() 
		conn.execute("update sytavex_catalog SET order_class = '" & SqlStr(Request.Form("order_class")) & "',titstyle = '" & SqlStr(Request.Form("titstyle")) & "',ColumnPower = '" & SqlStr(Request.Form("ColumnPower")) & "',isbottom = '" & SqlStr(Request.Form("isbottom")) & "',title='" & SqlStr(Request.Form("title")) & "',enname='" & SqlStr(Request.Form("enname")) & "',likenum='" & SqlStr(Request.Form("likenum")) & "',linkurl='" & SqlStr(Request.Form("linkurl")) & "',filetype='" & SqlStr(Request.Form("filetype")) & "',Hide='" & SqlStr(Request.Form("Hide")) & "',catalogtemp='" & SqlStr(Request.Form("catalogtemp")) & "',listtemp='" & SqlStr(Request.Form("listtemp")) & "',showlist='" & SqlStr(Request.Form("showlist")) & "',class='" & SqlStr(Request.Form("class")) & "',newinfo='" & SqlStr(Request.Form("newinfo")) & "',pagesize='" & SqlStr(Request.Form("pagesize")) & "' where ID=" & Val(Request.Form("checkboxid")) )
		response.redirect("CatalogList.aspx")
	End Sub

	''' <summary>
	''' Takes a comma-separated ID list from checkboxid; with none ticked it goes back to the list.
	''' Each ID goes through CInt, so an empty entry, a trailing comma or a non-numeric entry
	''' raises an exception partway through, leaving earlier IDs already deleted.
	''' </summary>
	Sub Del()  
        Dim IDString,ID : Dim i : Dim FileLocala : Dim WriteFile
        ' Request reads the value from either the query string or the form.
        IDString = Request("checkboxid")
        If IDString & "" = "" Then response.redirect("CatalogList.aspx")
        ID = Split(IDString,",")
        rs = CreateObject(_Inc_Const.CE_RS)
        ' A site path: DeleteFiles maps it to the disk itself.
        FileLocala = HttpUrl & CatalogDir
        For i=0 To Ubound(ID)
            ' The file lookup runs before the rows are deleted, because each row holds its file
            ' name and extension; the direct children's files go with the row's own.
            Sql = "select filename,filetype from sytavex_catalog where id='" & CInt(ID(i)) & "'"
		    Dim cmd = CreateObject("ADODB.Command")
		    cmd.ActiveConnection = Conn
		    cmd.CommandText = "select filename,filetype from sytavex_catalog where mainid=?"
		    ' ADO type 3 is adInteger and direction 1 is an input parameter, so the child lookup
		    ' binds the ID as a 4-byte integer.
		    cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, CInt(ID(i))))
		    ' Walks the row's own recordset, then its direct children's. Deeper descendants are
		    ' neither looked up here nor deleted below.
		    For Each rs In {conn.Execute(Sql), cmd.Execute()}
		    Do While Not rs.eof

                ' Names from the table that would resolve outside FileLocala are skipped, so
                ' nothing outside the catalog folder is deleted.
                If IsInsideFolder(FileLocala, rs("filename") & "." & rs("filetype")) Then
                    DeleteFiles(FileLocala & "\" & rs("filename") & "." & rs("filetype"))
                End If
                If IsInsideFolder(FileLocala, rs("filename") & "_list." & rs("filetype")) Then
                    DeleteFiles(FileLocala & "\" & rs("filename") & "_list." & rs("filetype"))
                End If
                rs.MoveNext
            Loop
		    Next
		    ' The row and its direct children are deleted only after their files, since the file
		    ' names come from these rows.
		    conn.execute("Delete from sytavex_catalog where id='" & CInt(ID(i)) & "'")
            conn.execute("Delete from sytavex_catalog where mainid='" & CInt(ID(i)) & "'")
        Next
		response.redirect("CatalogList.aspx")
	End Sub

    ''' <summary>
    ''' For each ID in checkboxid, the new order comes from the form field named showorders plus
    ''' that ID. Example: "4,9" reads showorders4 and showorders9. An empty checkboxid splits into
    ''' one empty entry, so the field read is plain showorders; CInt of an empty value raises.
    ''' </summary>
    Sub updateorders()
        Dim IDString,ID : Dim i : Dim FileLocala : Dim WriteFile
        IDString = Request("checkboxid")
        ID = Split(IDString,",")
        rs = CreateObject(_Inc_Const.CE_RS)
        For i=0 To Ubound(ID)
		conn.execute("update sytavex_catalog SET showorders = '" & CInt(Request.Form("showorders" & ID(i) & "")) & "' where ID=" & Val(ID(i)))
        Next
		response.redirect("CatalogList.aspx")
    End Sub

    Sub Updateboardorders()
        Dim i, oId, x, In_Str
        In_Str = ""
        oId = Split(Request.Form("oId"), ",")
        For i = 0 To UBound(oId)
            x = Split(oId(i), "_")
            ' Each oId entry has the form a_b. The order comes from field order_a_b and the row
            ' updated is ID b. Example: "2_15" reads order_2_15 and updates ID 15. An entry
            ' without an underscore has no x(1) and raises.
            Sql = "Update sytavex_catalog Set showorders=" & Val(Request.Form("order_" & x(0) & "_" & x(1))) & "  Where ID=" & Val(x(1))
            Conn.Execute(Sql)
            ' Collects the updated IDs as [Sytavex_Updated]ID=n[Sytavex_Updated] markers. The sub
            ' then redirects without passing the string on.
            In_Str = In_Str & "[Sytavex_Updated]ID=" & x(1) & "[Sytavex_Updated]"
        Next
		response.redirect("CatalogList.aspx")
    End Sub

	Sub savehandorders()
        Dim strarr : Dim showorders : Dim xx
        ' h_orders holds pipe-separated "ID,order" pairs. Example: "5,2|7,1" sets ID 5 to order 2
        ' and ID 7 to order 1. A pair without a comma raises when element 1 is read, and Val of an
        ' empty part gives 0.
        strarr = Split(Request.Form("h_orders"),"|")
        For Each xx In strarr
            showorders =  Split(xx,",")
            conn.execute("update sytavex_catalog SET showorders = " & Val(showorders(1)) & " where ID=" & Val(showorders(0)))
        Next
		response.redirect("CatalogList.aspx")
	End Sub

	Sub Reset()
		Dim xztable = "sytavex_catalog"
		' The statement has no WHERE clause, so the click count of every catalog row is set to 1.
		conn.execute("update "& xztable &" SET click = 1")
		response.redirect("CatalogList.aspx")
	End Sub
	  
End Class
