' An admin page that lists link records and offers a form to add one or edit one, writing the
' whole HTML response itself with Response.Write. On each load it stores itself in
' Sytavex_Net_Host_Class_Object, builds four helper objects (connection, admin, general functions,
' paging), then runs Sytavex_Net_Page_Init, and that order is required. Nearly every other member
' forwards to one of those helpers, or to an object nested inside the functions helper, so the
' page exposes their state and methods under its own names. The form posts to LinkUpdate.aspx, and
' each table row links back here with an ID to edit or to LinkUpdate.aspx to delete.
Partial Public Class _Admin_LinkList
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Page_Load sets this to Me, and Sytavex_Net_InitIncludeFiles passes it on to each helper. It
    ''' must be set before that call.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    ''' <summary>
    ''' These are declared without a type, so they are Object and every use is late-bound. In
    ''' Sytavex_Net_Page_Init, CID holds the class filter, i the ID to edit, rs the current
    ''' recordset, rsc the class list and iii the row counter for the current page.
    ''' </summary>
    Public sql, rs, rsc, sqlc, iii, i, CID
    Public IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig, DataBaseName
    Public ExtName, SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword
    Public AdminCheckID, AdminCheckUserName, AdminCheckPassWord, AdminCheckIsAdmin, AdminCheckLoginState 'Admin Check Login Status

    ''' <summary>
    ''' These four are Nothing until Sytavex_Net_InitIncludeFiles runs, and again after
    ''' Sytavex_Net_UnloadIncludeFiles. Every instance property and method below forwards to them, so
    ''' using one outside that window throws NullReferenceException.
    ''' </summary>
    Public ASPX_Conn As _Conn
    Public ASPX_Admin_Admin As _Admin_Admin
    Public ASPX_Admin_Function As _Admin_Function
    Public ASPX_Admin_Page As _Admin_Page

    ''' <summary>
    ''' Sytavex_Net_Page_Init uses this as the command's ActiveConnection and calls Execute on it
    ''' directly. It has no type, so both calls are resolved at run time on whatever object the
    ''' connection helper holds.
    ''' </summary>
    Property Conn
        Get
            Return ASPX_Conn.Conn
        End Get
        Set(ByVal value)
            ASPX_Conn.Conn = value
        End Set
    End Property
    Property ConnStr
        Get
            Return ASPX_Conn.ConnStr
        End Get
        Set(ByVal value)
            ASPX_Conn.ConnStr = value
        End Set
    End Property
    Property DB
        Get
            Return ASPX_Conn.DB
        End Get
        Set(ByVal value)
            ASPX_Conn.DB = value
        End Set
    End Property
    ''' <summary>
    ''' The result is whatever the connection helper returns. Nothing is closed or reset on this
    ''' page's side.
    ''' </summary>
    Function CloseConn()
        Return ASPX_Conn.CloseConn()
    End Function
    Function CloseRs()
        Return ASPX_Conn.CloseRs()
    End Function

    ''' <summary>
    ''' The shared properties read from _Inc_Const, not from a helper. They work before
    ''' Sytavex_Net_InitIncludeFiles and without an instance.
    ''' </summary>
    Shared ReadOnly Property CE_Conn
        Get
            Return _Inc_Const.CE_Conn
        End Get
    End Property
    Shared ReadOnly Property CE_RS
        Get
            Return _Inc_Const.CE_RS
        End Get
    End Property

    Shared ReadOnly Property CE_FSO
        Get
            Return _Inc_Const.CE_FSO
        End Get
    End Property
    Shared ReadOnly Property CE_HTTP
        Get
            Return _Inc_Const.CE_HTTP
        End Get
    End Property
    Shared ReadOnly Property Charsetutf8
        Get
            Return _Inc_Const.Charsetutf8
        End Get
    End Property

    ''' <summary>
    ''' These are literals here, not values read from _Inc_Const. They agree with each other (8 bits
    ''' × 4 bytes = 32 bits), but changing one does not change the others.
    ''' </summary>
    Shared ReadOnly Property BITS_TO_A_BYTE
        Get
            Return 8
        End Get
    End Property
    Shared ReadOnly Property BYTES_TO_A_WORD
        Get
            Return 4
        End Get
    End Property
    Shared ReadOnly Property BITS_TO_A_WORD
        Get
            Return 32
        End Get
    End Property

    ''' <summary>
    ''' This and o are state held by the functions helper. Two pages that share that helper would
    ''' see the same values, but each call to Sytavex_Net_InitIncludeFiles creates a fresh helper.
    ''' </summary>
    Property InstalledObjects
        Get
            Return ASPX_Admin_Function.InstalledObjects
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.InstalledObjects = value
        End Set
    End Property
    Property o
        Get
            Return ASPX_Admin_Function.o
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.o = value
        End Set
    End Property
    ''' <summary>
    ''' This reaches two levels down, to ASPX_Inc_MD5 inside the functions helper. It throws if
    ''' either the helper or that nested object is Nothing.
    ''' </summary>
    Property m_lOnBits
        Get
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property
    Property m_l2Power
        Get
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property
    ''' <summary>
    ''' The properties from here to CSB_NoSqlHack_i read and write fields of ASPX_Inc_NoHack, which
    ''' is nested inside the functions helper. This page only relays them.
    ''' </summary>
    Property server_v1
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
        End Set
    End Property
    Property server_v2
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
        End Set
    End Property
    Property CSB_NoSqlHack_AllStr
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
        End Set
    End Property
    Property CSB_NoSqlHack_Str
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
        End Set
    End Property
    Property CSB_NoSqlHack_ComeUrlGet
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
        End Set
    End Property
    Property CSB_NoSqlHack_ComeUrlPost
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
        End Set
    End Property
    Property CSB_NoSqlHack_Get
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
        End Set
    End Property
    Property CSB_NoSqlHack_Post
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
        End Set
    End Property
    Property CSB_NoSqlHack_i
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
        End Set
    End Property
    ''' <summary>
    ''' This is settable state on the Base64 object inside the functions helper. The shared
    ''' BASE_64_CHARACTERS below still reads _Inc_Const, so writing this one does not change what
    ''' that one returns.
    ''' </summary>
    Property sBASE_64_CHARACTERS
        Get
            Return ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property
    Shared ReadOnly Property BASE_64_CHARACTERS
        Get
            Return _Inc_Const.BASE_64_CHARACTERS
        End Get
    End Property
    ''' <summary>
    ''' The ByRef parameters are passed on ByRef, so if the helper assigns to one of them, the
    ''' caller's own variable changes. The same holds for every ByRef wrapper below.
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
    ''' These four are Subs and return nothing. Any result can come back only through the ByRef
    ''' arguments a to ac or through the MD5 object's own state.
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
    Function CheckSytavexDomain()
        Return ASPX_Admin_Function.CheckSytavexDomain()
    End Function
    Function SytavexDomainFree()
        Return ASPX_Admin_Function.SytavexDomainFree()

    End Function
    Function CheckFile(ByRef FilePath)
        Return ASPX_Admin_Function.CheckFile(FilePath)
    End Function
    Function ReadText(ByRef Fileurl, ByRef Charset)
        Return ASPX_Admin_Function.ReadText(Fileurl, Charset)
    End Function
    Function IsObjInstalled(ByRef strClassString)
        Return ASPX_Admin_Function.IsObjInstalled(strClassString)
    End Function
    Function CreateDir(ByRef sPATH)
        Return ASPX_Admin_Function.CreateDir(sPATH)
    End Function
    Function CreateFolder(ByRef sPATH)
        Return ASPX_Admin_Function.CreateFolder(sPATH)
    End Function
    Function DelFile(ByRef fPath)
        Return ASPX_Admin_Function.DelFile(fPath)
    End Function
    Function rannumkey(ByRef digits)
        Return ASPX_Admin_Function.rannumkey(digits)
    End Function
    Function FormatDate(ByRef sTime, ByRef Types)
        Return ASPX_Admin_Function.FormatDate(sTime, Types)
    End Function

    Function gotTopic(ByRef Sytavex_Net_Str, ByRef strlen)
        Return ASPX_Admin_Function.gotTopic(Sytavex_Net_Str, strlen)
    End Function
    Function getFileInfo(ByRef FileName)
        Return ASPX_Admin_Function.getFileInfo(FileName)
    End Function
    Function getPathList(ByRef pathName)
        Return ASPX_Admin_Function.getPathList(pathName)
    End Function
    Function getFileIcons(ByRef Sytavex_Net_Str)
        Return ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
    End Function
    Function GetTotalSize(ByRef GetLocal, ByRef Sytavex_Net_GetType)
        Return ASPX_Admin_Function.GetTotalSize(GetLocal, Sytavex_Net_GetType)
    End Function
    Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
        Return ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function

    Function randomStr(ByRef intLength)
        Return ASPX_Admin_Function.randomStr(intLength)
    End Function
    Function CopyFiles(ByRef TempSource, ByRef TempEnd)
        Return ASPX_Admin_Function.CopyFiles(TempSource, TempEnd)
    End Function
    Function DeleteFiles(ByRef FilePath)
        Return ASPX_Admin_Function.DeleteFiles(FilePath)
    End Function
    Function FileExist(ByRef FilePath)
        Return ASPX_Admin_Function.FileExist(FilePath)
    End Function
    Function DisI(ByRef b)
        Return ASPX_Admin_Function.DisI(b)
    End Function
    ''' <summary>
    ''' RD and Path take ByVal, unlike most wrappers here, so the helper works on a copy and cannot
    ''' change the caller's variable through this call.
    ''' </summary>
    Function RD(ByVal sPath)
        Return ASPX_Admin_Function.RD(sPath)
    End Function
    Function Path(ByVal sPath)
        Return ASPX_Admin_Function.Path(sPath)
    End Function
    Function bc(ByRef t, ByRef s)
        Return ASPX_Admin_Function.bc(t, s)
    End Function

    Function getcode() 'code
        Return ASPX_Admin_Function.getcode()
    End Function
    Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
        Return ASPX_Admin_Function.SendMyMail(mailsend, tomail, title, content)
    End Function
    Function PermitLevelIF(ByRef levelstr)
        Return ASPX_Admin_Function.PermitLevelIF(levelstr)
    End Function
    Function LoadHtmlStr(ByRef sPath)
        Return ASPX_Admin_Function.LoadHtmlStr(sPath)
    End Function
    Function ReadFile(ByRef filePath, ByRef CharSet) 'ReadFiles
        Return ASPX_Admin_Function.ReadFile(filePath, CharSet)
    End Function

    Function showcount(ByRef datatable, ByRef wherestr)
        Return ASPX_Admin_Function.showcount(datatable, wherestr)
    End Function
    Function GetContent(ByRef Sytavex_Net_Str, ByRef start, ByRef last, ByRef n)
        Return ASPX_Admin_Function.GetContent(Sytavex_Net_Str, start, last, n)
    End Function
    Function addzero(ByRef ID)
        Return ASPX_Admin_Function.addzero(ID)
    End Function
    Function CheckShowTimes(ByRef TheChar, ByRef TheString)
        Return ASPX_Admin_Function.CheckShowTimes(TheChar, TheString)
    End Function
    Function CopyFolders(ByRef fromfile, ByRef tofile)
        Return ASPX_Admin_Function.CopyFolders(fromfile, tofile)
    End Function
    Function SetArchiveBit(ByRef filepath)
        Return ASPX_Admin_Function.SetArchiveBit(filepath)
    End Function
    Function ReplaceBadChar(ByRef strChar)
        Return ASPX_Admin_Function.ReplaceBadChar(strChar)
    End Function

    Function LShift(ByRef lValue, ByRef iShiftBits)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
    End Function
    Function RShift(ByRef lValue, ByRef iShiftBits)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
    End Function
    Function RotateLeft(ByRef lValue, ByRef iShiftBits)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
    End Function
    Function AddUnsigned(ByRef lX, ByRef lY)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function
    Function md5_F(ByRef x, ByRef y, ByRef z)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x, y, z)
    End Function
    Function md5_G(ByRef x, ByRef y, ByRef z)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x, y, z)
    End Function
    Function md5_H(ByRef x, ByRef y, ByRef z)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x, y, z)
    End Function
    Function md5_I(ByRef x, ByRef y, ByRef z)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x, y, z)
    End Function
    Function ConvertToWordArray(ByRef sMessage)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    Function WordToHex(ByRef lValue)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function
    Function MD5(ByRef sMessage, ByRef stype)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function

    ''' <summary>
    ''' This group of wrappers takes ByVal arguments and forwards to ASPX_Inc_Function inside the
    ''' functions helper. It fails once that helper has been unloaded.
    ''' </summary>
    Function InStrCheck(ByVal cValue, ByVal iValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function
    Function CheckRadio(ByVal sValue, ByVal cValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function
    Function MCheckRadio(ByVal sValue, ByVal cValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function
    Function CheckSelect(ByVal sValue, ByVal cValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function
    Function CheckNull(ByVal sValue, ByVal cValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function
    Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function
    Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function
    Function TitleSignIcon(ByVal tValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function
    Function DiffDay(ByRef sTime)
        Return ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function
    Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
        Return ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function

    Function MyState(ByRef s)
        Return ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
    End Function
    Function FilterBadWord(ByRef c, ByRef b)
        Return ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c, b)
    End Function
    Function StopBadWord(ByRef c, ByRef b)
        Return ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c, b)
    End Function
    Function StopReg(ByRef c, ByRef b)
        Return ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c, b)
    End Function
    Function htmlencode2(ByRef Sytavex_Net_Str)
        Return ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function
    Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        Return ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function
    Function Base64Encode(ByVal asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
    End Function
    Function Base64Decode(ByVal asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
    End Function
    Function strUnicodeLen(ByVal asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
    End Function
    Function strUnicode2Ansi(ByVal asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
    End Function
    ''' <summary>
    ''' This is the only Base64 wrapper that takes ByRef, so a reassignment inside the helper
    ''' reaches the caller's variable.
    ''' </summary>
    Function strAnsi2Unicode(ByRef asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function
    ''' <summary>
    ''' Sytavex_Net_Page_Init relies on the ByRef Num here. It passes Num as 0 and afterwards reads
    ''' it back as the upper bound for the requested page.
    ''' </summary>
    Function ShowPage(ByRef Total, ByRef Max, ByRef P, ByRef Num)
        Return ASPX_Admin_Page.ShowPage(Total, Max, P, Num)
    End Function

    ''' <summary>
    ''' Each helper gets the host object before its own Sytavex_Net_InitIncludeFiles runs, so the
    ''' host is already in place during that call. Calling this twice replaces all four helpers, and
    ''' any state set through the properties above is lost.
    ''' </summary>
    Sub Sytavex_Net_InitIncludeFiles()
        ASPX_Conn = New _Conn
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Admin = New _Admin_Admin
        ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
        ' This helper has to exist before any of the MD5, NoHack, Base64 or ASPX_Inc_Function
        ' wrappers is called, because they all go through it.
        ASPX_Admin_Function = New _Admin_Function
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Page = New _Admin_Page
        ASPX_Admin_Page.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Page.Sytavex_Net_InitIncludeFiles()
    End Sub
    ''' <summary>
    ''' This assumes Sytavex_Net_InitIncludeFiles has already run. If any helper is still Nothing,
    ''' its unload call throws before the later helpers are released. After this, every forwarding
    ''' member throws NullReferenceException.
    ''' </summary>
    Sub Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing
        ASPX_Admin_Page.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Page = Nothing
    End Sub

    '友情链接列表(分页, CID 按类别筛选)和添加表单; 带 ID 时为该链接的修改表单; 提交到 LinkUpdate.aspx
    Sub Sytavex_Net_Page_Init()
        ' The helpers' own page-init steps run before the query string is read and before Conn is
        ' first used below.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' Val turns the query value into a number. A missing or non-numeric value gives 0, and
        ' "12abc" gives 12. A CID of 0 means no class filter in the list query further down.
        CID = Val(Request.QueryString("CID"))
        ' Edit mode depends only on whether the lookup below returns a row. An ID that matches no
        ' row gives the empty add form, with no error shown.
        i = Val(Request.QueryString("ID"))
        Dim cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        cmd.CommandText = "select * from Sytavex_Link where ID=?"
        ' These are the standard ADO constants: 3 is adInteger and 1 is adParamInput, with a size
        ' of 4 bytes. The ID is therefore sent as a bound integer and never spliced into the SQL
        ' text.
        cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, i))
        rs = cmd.Execute()
        ' The edit recordset stays open until the form is finished, because v and the class select
        ' both read from it.
        Dim edit As Boolean = Not rs.EOF
        ' v reads the rs field at the moment it is called, not when it is defined. It must
        ' therefore run only while rs still holds the edit lookup, and must not be called after rs
        ' is closed and reassigned to the list query. In add mode it returns "" without touching
        ' rs.
        Dim v = Function(name) If(edit, Server.HtmlEncode(rs(name) & ""), "")
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Links</title></head><body>")
        Response.Write("<p><a href=""LinkClass.aspx"">Link classes</a> | <a href=""LinkList.aspx"">All links</a></p>")
        ' In edit mode with ID 7 the action is LinkUpdate.aspx?Action=Edit&amp;ID=7; otherwise it
        ' is LinkUpdate.aspx?Action=Add. The &amp; is the ampersand escaped for an HTML attribute.
        Response.Write("<form method=""post"" action=""LinkUpdate.aspx?Action=" & If(edit, "Edit&amp;ID=" & i, "Add") & """><table>")
        Response.Write("<tr><td>Class</td><td><select name=""ClassID"">")
        ' This query takes no request input, so it runs as plain text on Conn. Classes appear in
        ' OrderID order, with ID breaking ties.
        sqlc = "select ID,ClassName from Sytavex_LinkClass order by OrderID,ID"
        rsc = Conn.Execute(sqlc)
        Do While Not rsc.EOF
            ' The option marked selected is the link's stored ClassID in edit mode, and the CID
            ' filter otherwise. With CID=3 the add form preselects class 3. With CID=0 no option
            ' matches unless a class has ID 0, so the browser shows the first option.
            Response.Write("<option value=""" & rsc("ID") & """" & If(rsc("ID") = If(edit, rs("ClassID"), CID), " selected=""selected""", "") & ">" & Server.HtmlEncode(rsc("ClassName") & "") & "</option>")
            rsc.MoveNext()
        Loop
        ' The class recordset is closed here, before the form goes on to the text fields.
        rsc.Close()
        Response.Write("</select></td></tr>")
        Response.Write("<tr><td>Site name</td><td><input type=""text"" name=""Title"" value=""" & v("Title") & """ /></td></tr>")
        Response.Write("<tr><td>Address</td><td><input type=""text"" name=""LinkUrl"" value=""" & v("LinkUrl") & """ /></td></tr>")
        Response.Write("<tr><td>Logo</td><td><input type=""text"" name=""LogoUrl"" value=""" & v("LogoUrl") & """ /></td></tr>")
        Response.Write("<tr><td>Introduction</td><td><input type=""text"" name=""Intro"" value=""" & v("Intro") & """ /></td></tr>")
        ' Only a stored value of exactly "1" selects Logo. Any other value, including "" in add
        ' mode, leaves Text, the first option, as the one shown.
        Response.Write("<tr><td>Shown as</td><td><select name=""LinkType""><option value=""0"">Text</option><option value=""1""" & If(v("LinkType") = "1", " selected=""selected""", "") & ">Logo</option></select></td></tr>")
        ' In add mode v would return "", so this default puts "0" in the box instead.
        Response.Write("<tr><td>Order</td><td><input type=""text"" name=""OrderID"" value=""" & If(edit, v("OrderID"), "0") & """ /></td></tr>")
        ' The box starts checked in add mode. In edit mode it is checked unless the stored value
        ' is exactly "0", so a null value also shows as checked. An unchecked checkbox sends no
        ' IsShow field at all in the post.
        Response.Write("<tr><td>Shown</td><td><input type=""checkbox"" name=""IsShow"" value=""1""" & If(Not edit OrElse v("IsShow") <> "0", " checked=""checked""", "") & " /></td></tr>")
        Response.Write("</table><p><input type=""submit"" value=""" & If(edit, "Save link", "Add link") & """ /></p></form>")
        ' After this close, rs is reused for the list, and v must not be called again.
        rs.Close()
        cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        ' The same CID fills both placeholders. With 0, the test ?=0 is true and every link is
        ' listed; with 3, only links whose ClassID is 3 are listed. The left join keeps links
        ' whose class no longer exists, and their ClassName shows as empty.
        cmd.CommandText = "select L.ID,L.Title,L.LinkUrl,L.OrderID,L.IsShow,C.ClassName from Sytavex_Link L left join Sytavex_LinkClass C on L.ClassID=C.ID where ?=0 or L.ClassID=? order by L.OrderID,L.ID"
        ' The two parameters share a name, but the placeholders are bound by position. The first
        ' feeds ?=0 and the second feeds L.ClassID=?.
        cmd.Parameters.Append(cmd.CreateParameter("cid", 3, 1, 4, CID))
        cmd.Parameters.Append(cmd.CreateParameter("cid", 3, 1, 4, CID))
        rs = cmd.Execute()
        ' Pages hold 20 rows. This value drives ShowPage, AbsolutePage and the row-count limit of
        ' the loop below.
        rs.PageSize = 20
        ' P is the requested page from the query string and is 0 when missing. Num starts at 0 and
        ' gets its value from ShowPage through ByRef.
        Dim P = Val(Request.QueryString("page")), Num = 0
        Response.Write("<p>" & ShowPage(rs.RecordCount, rs.PageSize, P, Num) & "</p><table border=""1"">")
        Response.Write("<tr><th>ID</th><th>Class</th><th>Site name</th><th>Address</th><th>Order</th><th>Shown</th><th></th></tr>")
        ' A page beyond the last one is pulled back to it: asking for page 9 with Num 3 shows page
        ' 3. If Num comes back as 0, P becomes 0 and the list starts at the first row.
        If P > Num Then P = Num
        ' Pages 1, 0 and negative numbers all leave the cursor on the first row. Page 2 with 20
        ' rows per page starts at the 21st row. VB's And evaluates both sides, but each side here
        ' is only a read.
        If Not rs.EOF And P > 1 Then rs.AbsolutePage = P
        iii = 0
        ' iii stops the loop after PageSize rows, or sooner at EOF. With 45 links, page 3 shows
        ' the last 5.
        Do While Not rs.EOF And iii < rs.PageSize
            Response.Write("<tr><td>" & rs("ID") & "</td><td>" & Server.HtmlEncode(rs("ClassName") & "") & "</td><td>" & Server.HtmlEncode(rs("Title") & "") & "</td><td>" & Server.HtmlEncode(rs("LinkUrl") & ""))
            ' Only a stored "0" shows as No, so a null IsShow shows as Yes, matching how the form
            ' treats that case. Edit reloads this page with the row's ID, and Delete goes to
            ' LinkUpdate.aspx with Action=Del.
            Response.Write("</td><td>" & rs("OrderID") & "</td><td>" & If(rs("IsShow") & "" = "0", "No", "Yes") & "</td><td><a href=""LinkList.aspx?ID=" & rs("ID") & """>Edit</a> <a href=""LinkUpdate.aspx?Action=Del&amp;ID=" & rs("ID") & """>Delete</a></td></tr>")
            iii = iii + 1
            rs.MoveNext()
        Loop
        ' This closes the list recordset once the rows are written, so no recordset stays open
        ' when the response ends.
        rs.Close()
        Response.Write("</table></body></html>")
    End Sub
    ''' <summary>
    ''' The same three steps run on every request, GET or POST, because nothing here checks
    ''' IsPostBack.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This has to come before the next line, because Sytavex_Net_InitIncludeFiles copies this
        ' field into each helper. Set it later and every helper is handed Nothing.
        Sytavex_Net_Host_Class_Object = Me
        Sytavex_Net_InitIncludeFiles()
        ' This must come after the call above, because it reads Conn and calls into the helpers,
        ' which are Nothing until then.
        Sytavex_Net_Page_Init()
    End Sub

End Class
