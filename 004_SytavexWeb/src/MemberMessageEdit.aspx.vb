Partial Public Class _Admin_MemberMessageEdit
	Inherits System.Web.UI.Page
	''' <summary>
	''' Like most fields here it has no type, so it is Object and calls through it are late bound.
	''' Page_Load sets it to this page, and each helper receives it before it initializes.
	''' </summary>
	Public Sytavex_Net_Host_Class_Object
    ''' <summary>
    ''' ASPX_Admin_Function is the helper that nearly every pass-through member below forwards to.
    ''' Within this class, ASPX_Admin_Admin is touched only when the helpers are created,
    ''' initialized, page-initialized and unloaded.
    ''' </summary>
    Public ASPX_Admin_Function As _Admin_Function, ASPX_Admin_Admin As _Admin_Admin
    '以上不可删除

    Public sql, rs, rsc, sqlc, IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig, DataBaseName, ExtName, SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword
    Public AdminCheckID, AdminCheckUserName, AdminCheckPassWord, AdminCheckIsAdmin, AdminCheckLoginState

    ''' <summary>
    ''' This field is typed as _Conn, so calls through it are early bound. The host object is
    ''' untyped, so calls through it are not.
    ''' </summary>
    Public ASPX_Conn As _Conn
	''' <summary>
	''' Conn, ConnStr and DB hold no value of their own; they read and write the _Conn helper. They
	''' only work between Sytavex_Net_InitIncludeFiles and Sytavex_Net_UnloadIncludeFiles, because
	''' before Page_Load the helper field is Nothing.
	''' </summary>
	Public Property Conn
		Get
			' Conn is untyped, so whatever object the _Conn helper holds is handed straight to the
			' ADODB.Command in Sytavex_Net_Page_Init without any conversion.
			Conn = ASPX_Conn.Conn
		End Get
		Set(value)
			ASPX_Conn.Conn = value
		End Set
	End Property
    ''' <summary>
    ''' ConnStr uses the same forwarding pattern as Conn. Assigning to it changes the string stored
    ''' on the _Conn helper.
    ''' </summary>
    Public Property ConnStr
        Get
            ConnStr = ASPX_Conn.ConnStr
        End Get
        Set(value)
            ASPX_Conn.ConnStr = value
        End Set
    End Property
    Public Property DB
        Get
            DB = ASPX_Conn.DB
        End Get
        Set(value)
            ASPX_Conn.DB = value
        End Set
    End Property
    ''' <summary>
    ''' This returns whatever the _Conn helper returns; the page keeps no record of whether the
    ''' connection is open.
    ''' </summary>
    Public Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn()
    End Function
    ''' <summary>
    ''' CloseRs is not called by Sytavex_Net_Page_Init, which closes rs and rsc directly on the
    ''' recordset objects.
    ''' </summary>
    Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs()
    End Function

    ''' <summary>
    ''' Like the other Chr-built properties below, the string is built again on each read, so
    ''' compare it by value.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn
        Get
            ' Because these Chr-built values are Shared and touch no helper, they can be read
            ' without a page instance and before Sytavex_Net_InitIncludeFiles has run. The
            ' forwarding members cannot.
            CE_Conn = Chr(67) & Chr(111) & Chr(110) & Chr(110)
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS
        Get
            CE_RS = Chr(82) & Chr(101) & Chr(99) & Chr(111) & Chr(114) & Chr(100) & Chr(115) & Chr(101) & Chr(116)
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO
        Get
            CE_FSO = Chr(83) & Chr(99) & Chr(114) & Chr(105) & Chr(112) & Chr(116) & Chr(105) & Chr(110) & Chr(103) & Chr(46) & Chr(70) & Chr(105) & Chr(108) & Chr(101) & Chr(83) & Chr(121) & Chr(115) & Chr(116) & Chr(101) & Chr(109) & Chr(79) & Chr(98) & Chr(106) & Chr(101) & Chr(99) & Chr(116)
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP
        Get
            CE_HTTP = Chr(77) & Chr(83) & Chr(88) & Chr(77) & Chr(76) & Chr(50) & Chr(46) & Chr(88) & Chr(77) & Chr(76) & Chr(72) & Chr(84) & Chr(84) & Chr(80)
        End Get
    End Property
    Public Shared ReadOnly Property Charsetutf8
        Get
            Charsetutf8 = Chr(117) & Chr(116) & Chr(102) & Chr(45) & Chr(56)
        End Get
    End Property
    ''' <summary>
    ''' These three sizes must agree: 8 bits per byte times 4 bytes per word gives 32 bits per word.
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
    Public Shared ReadOnly Property BITS_TO_A_WORD
        Get
            ' BITS_TO_A_WORD is a literal, not computed from the two properties above. Changing
            ' either of them leaves it at 32 until it is edited by hand too.
            BITS_TO_A_WORD = 32
        End Get
    End Property
    ''' <summary>
    ''' This is rebuilt from character codes on every read. It is separate from sBASE_64_CHARACTERS,
    ''' which is state on the Base64 helper, so changing one never changes the other.
    ''' </summary>
    Public Shared ReadOnly Property BASE_64_CHARACTERS
        Get
            BASE_64_CHARACTERS = Chr(65) & Chr(66) & Chr(67) & Chr(68) & Chr(69) & Chr(70) & Chr(71) & Chr(72) & Chr(73) & Chr(74) & Chr(75) & Chr(76) & Chr(77) & Chr(78) & Chr(79) & Chr(80) & Chr(81) & Chr(82) & Chr(83) & Chr(84) & Chr(85) & Chr(86) & Chr(87) & Chr(88) & Chr(89) & Chr(90) & Chr(97) & Chr(98) & Chr(99) & Chr(100) & Chr(101) & Chr(102) & Chr(103) & Chr(104) & Chr(105) & Chr(106) & Chr(107) & Chr(108) & Chr(109) & Chr(110) & Chr(111) & Chr(112) & Chr(113) & Chr(114) & Chr(115) & Chr(116) & Chr(117) & Chr(118) & Chr(119) & Chr(120) & Chr(121) & Chr(122) & Chr(48) & Chr(49) & Chr(50) & Chr(51) & Chr(52) & Chr(53) & Chr(54) & Chr(55) & Chr(56) & Chr(57) & Chr(43) & Chr(47) & Chr(61)
        End Get
    End Property
    ''' <summary>
    ''' InstalledObjects and o are stored on the common helper, not on the page.
    ''' </summary>
    Public Overloads Property InstalledObjects
        Get
            ' Each read goes through ASPX_Admin_Function. Between Sytavex_Net_UnloadIncludeFiles
            ' and the next init, a read throws instead of returning an empty value.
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
    ''' <summary>
    ''' This reads and writes state on the MD5 helper itself, so a value set here is seen by every
    ''' later call made through that helper.
    ''' </summary>
    Public Property m_lOnBits()
        Get
            ' The read passes through two fields, the common helper and then its ASPX_Inc_MD5
            ' member. Both must be non-Nothing or the read throws.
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
    ''' <summary>
    ''' These NoHack properties forward to fields of the NoHack helper. Setting one here changes
    ''' that helper's state, not a copy held by the page.
    ''' </summary>
    Public Property server_v1
        Get
            ' NoHack values are reached through ASPX_Admin_Function.ASPX_Inc_NoHack. Like the MD5
            ' members, they depend on two helper fields being set.
            server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
        End Set
    End Property
    Public Property server_v2
        Get
            server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_AllStr
        Get
            CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Str
        Get
            CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlGet
        Get
            CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlPost
        Get
            CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Get
        Get
            CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Post
        Get
            CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
        End Set
    End Property
    ''' <summary>
    ''' CSB_NoSqlHack_i is forwarded like the other NoHack properties. A value written here is what
    ''' the NoHack helper itself sees on its next use.
    ''' </summary>
    Public Property CSB_NoSqlHack_i
        Get
            CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
        End Set
    End Property
    Public Property sBASE_64_CHARACTERS
        Get
            ' This reads the Base64 helper's own field. It can differ from the Shared
            ' BASE_64_CHARACTERS, and assigning here does not affect that property.
            sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property
    ''' <summary>
    ''' Arguments are passed ByRef, so if the helper's own parameter is also ByRef, a change it
    ''' makes reaches the caller's variable. The same holds for every ByRef pass-through below.
    ''' </summary>
    Public Overloads Sub ReturnMsgBox(ByRef message, ByRef gourl)
        ' Sytavex_Net_Page_Init calls this with string literals. Visual Basic passes a temporary
        ' copy when a literal meets a ByRef parameter, so nothing the helper does to message or
        ' gourl can reach those literals.
        ASPX_Admin_Function.ReturnMsgBox(message, gourl)
    End Sub
    Public Overloads Sub ReturnNoBox(ByRef gourl)
        ASPX_Admin_Function.ReturnNoBox(gourl)
    End Sub
    Public Overloads Sub ReturnHtmlInfo(ByRef title, ByRef info, ByRef gourl)
        ' All three arguments go on to the common helper in the same order. The page adds nothing
        ' and checks nothing before the call.
        ASPX_Admin_Function.ReturnHtmlInfo(title, info, gourl)
    End Sub
    Public Overloads Sub ReturnHtmlInfo2(ByRef title, ByRef info)
        ASPX_Admin_Function.ReturnHtmlInfo2(title, info)
    End Sub
    Public Overloads Sub ReturnErrMessage(ByRef title, ByRef info)
        ASPX_Admin_Function.ReturnErrMessage(title, info)
    End Sub
    Public Overloads Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ' The four round pass-throughs md5_FF to md5_II each forward all seven arguments unchanged
        ' to the MD5 helper.
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
    End Sub
    Public Overloads Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
    End Sub
    Public Overloads Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
    End Sub
    Public Overloads Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
    End Sub
    Public Overloads Function CheckSytavexDomain()
        ' No argument is taken. The helper's result is returned as is, with no conversion, because
        ' both the page function and the helper's return are untyped here.
        CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain()
    End Function
    Public Overloads Function SytavexDomainFree()
        SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree()
    End Function
    Public Overloads Function CheckFile(ByRef FilePath)
        ' FilePath is passed straight to the common helper, so the same path reaches it whether
        ' the caller's variable is a string or another late-bound value.
        CheckFile = ASPX_Admin_Function.CheckFile(FilePath)
    End Function
    Public Overloads Function ReadText(ByRef Fileurl, ByRef Charset)
        ReadText = ASPX_Admin_Function.ReadText(Fileurl, Charset)
    End Function
    Public Overloads Function IsObjInstalled(ByRef strClassString)
        IsObjInstalled = ASPX_Admin_Function.IsObjInstalled(strClassString)
    End Function
    Public Overloads Function CreateDir(ByRef sPATH)
        CreateDir = ASPX_Admin_Function.CreateDir(sPATH)
    End Function
    Public Overloads Function CreateFolder(ByRef sPATH)
        CreateFolder = ASPX_Admin_Function.CreateFolder(sPATH)
    End Function
    Public Overloads Function DelFile(ByRef fPath)
        ' DelFile forwards to the common helper as well. The page itself never checks that the
        ' path exists first.
        DelFile = ASPX_Admin_Function.DelFile(fPath)
    End Function
    Public Overloads Function rannumkey(ByRef digits)
        rannumkey = ASPX_Admin_Function.rannumkey(digits)
    End Function
    Public Overloads Function FormatDate(ByRef sTime, ByRef Types)
        FormatDate = ASPX_Admin_Function.FormatDate(sTime, Types)
    End Function
    Public Overloads Function gotTopic(ByRef Sytavex_Net_Str, ByRef strlen)
        gotTopic = ASPX_Admin_Function.gotTopic(Sytavex_Net_Str, strlen)
    End Function
    Public Overloads Function getFileInfo(ByRef FileName)
        getFileInfo = ASPX_Admin_Function.getFileInfo(FileName)
    End Function
    Public Overloads Function getPathList(ByRef pathName)
        getPathList = ASPX_Admin_Function.getPathList(pathName)
    End Function
    Public Overloads Function getFileIcons(ByRef Sytavex_Net_Str)
        getFileIcons = ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
    End Function
    Public Overloads Function GetTotalSize(ByRef GetLocal, ByRef Sytavex_Net_GetType)
        GetTotalSize = ASPX_Admin_Function.GetTotalSize(GetLocal, Sytavex_Net_GetType)
    End Function
    Public Overloads Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
        DateToStr = ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function
    Public Overloads Function randomStr(ByRef intLength)
        randomStr = ASPX_Admin_Function.randomStr(intLength)
    End Function
    Public Overloads Function CopyFiles(ByRef TempSource, ByRef TempEnd)
        CopyFiles = ASPX_Admin_Function.CopyFiles(TempSource, TempEnd)
    End Function
    Public Overloads Function DeleteFiles(ByRef FilePath)
        DeleteFiles = ASPX_Admin_Function.DeleteFiles(FilePath)
    End Function
    Public Overloads Function FileExist(ByRef FilePath)
        FileExist = ASPX_Admin_Function.FileExist(FilePath)
    End Function
    Public Overloads Function DisI(ByRef b)
        DisI = ASPX_Admin_Function.DisI(b)
    End Function
    ''' <summary>
    ''' No ByVal or ByRef is written, so Visual Basic passes sPath ByVal, unlike most of its
    ''' neighbours. The caller's variable cannot be changed through this call.
    ''' </summary>
    Public Overloads Function RD(sPath)
        RD = ASPX_Admin_Function.RD(sPath)
    End Function
    Public Overloads Function Path(sPath)
        ' Path, like RD, declares sPath without ByVal or ByRef, so it too is passed ByVal. The
        ' caller's variable cannot change through this call.
        Path = ASPX_Admin_Function.Path(sPath)
    End Function
    Public Overloads Function bc(ByRef t, ByRef s)
        bc = ASPX_Admin_Function.bc(t, s)
    End Function
    Public Overloads Function getcode()
        getcode = ASPX_Admin_Function.getcode()
    End Function
    Public Overloads Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
        SendMyMail = ASPX_Admin_Function.SendMyMail(mailsend, tomail, title, content)
    End Function
    Public Overloads Function PermitLevelIF(ByRef levelstr)
        PermitLevelIF = ASPX_Admin_Function.PermitLevelIF(levelstr)
    End Function
    Public Overloads Function LoadHtmlStr(ByRef sPath)
        LoadHtmlStr = ASPX_Admin_Function.LoadHtmlStr(sPath)
    End Function
    Public Overloads Function ReadFile(ByRef filePath, ByRef CharSet)
        ReadFile = ASPX_Admin_Function.ReadFile(filePath, CharSet)
    End Function
    Public Overloads Function showcount(ByRef datatable, ByRef wherestr)
        ' showcount forwards its datatable and wherestr arguments unchanged, so whatever text the
        ' caller passes reaches the common helper as given.
        showcount = ASPX_Admin_Function.showcount(datatable, wherestr)
    End Function
    Public Overloads Function GetContent(ByRef Sytavex_Net_Str, ByRef start, ByRef last, ByRef n)
        GetContent = ASPX_Admin_Function.GetContent(Sytavex_Net_Str, start, last, n)
    End Function
    Public Overloads Function addzero(ByRef ID)
        addzero = ASPX_Admin_Function.addzero(ID)
    End Function
    Public Overloads Function CheckShowTimes(ByRef TheChar, ByRef TheString)
        CheckShowTimes = ASPX_Admin_Function.CheckShowTimes(TheChar, TheString)
    End Function
    Public Overloads Function CopyFolders(ByRef fromfile, ByRef tofile)
        CopyFolders = ASPX_Admin_Function.CopyFolders(fromfile, tofile)
    End Function
    Public Overloads Function SetArchiveBit(ByRef filepath)
        SetArchiveBit = ASPX_Admin_Function.SetArchiveBit(filepath)
    End Function
    Public Overloads Function ReplaceBadChar(ByRef strChar)
        ReplaceBadChar = ASPX_Admin_Function.ReplaceBadChar(strChar)
    End Function
    Public Overloads Function LShift(ByRef lValue, ByRef iShiftBits)
        ' The shift, rotate and add helpers live on ASPX_Inc_MD5, not on the common helper itself.
        ' A Nothing MD5 helper therefore makes these throw even when ASPX_Admin_Function is set.
        LShift = ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
    End Function
    Public Overloads Function RShift(ByRef lValue, ByRef iShiftBits)
        RShift = ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
    End Function
    Public Overloads Function RotateLeft(ByRef lValue, ByRef iShiftBits)
        RotateLeft = ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
    End Function
    Public Overloads Function AddUnsigned(ByRef lX, ByRef lY)
        AddUnsigned = ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function
    Public Overloads Function md5_F(ByRef x, ByRef y, ByRef z)
        md5_F = ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x, y, z)
    End Function
    Public Overloads Function md5_G(ByRef x, ByRef y, ByRef z)
        md5_G = ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x, y, z)
    End Function
    Public Overloads Function md5_H(ByRef x, ByRef y, ByRef z)
        md5_H = ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x, y, z)
    End Function
    Public Overloads Function md5_I(ByRef x, ByRef y, ByRef z)
        md5_I = ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x, y, z)
    End Function
    Public Overloads Function ConvertToWordArray(ByRef sMessage)
        ' ConvertToWordArray and WordToHex forward to the MD5 helper. Their sMessage and lValue
        ' are ByRef like the rest of the MD5 group.
        ConvertToWordArray = ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    Public Overloads Function WordToHex(ByRef lValue)
        WordToHex = ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function
    Public Overloads Function MD5(ByRef sMessage, ByRef stype)
        ' MD5 forwards both sMessage and stype. Any choice stype makes between outputs is decided
        ' entirely by the MD5 helper.
        MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function
    ''' <summary>
    ''' The helpers from here to cutStr that take ByVal arguments leave the caller's variables
    ''' unchanged.
    ''' </summary>
    Public Overloads Function InStrCheck(ByVal cValue, ByVal iValue)
        ' InStrCheck and the functions after it reach one level deeper, through ASPX_Inc_Function.
        ' That field on the common helper must also be set.
        InStrCheck = ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function
    Public Overloads Function CheckRadio(ByVal sValue, ByVal cValue)
        CheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function
    Public Overloads Function MCheckRadio(ByVal sValue, ByVal cValue)
        MCheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function
    Public Overloads Function CheckSelect(ByVal sValue, ByVal cValue)
        ' Sytavex_Net_Page_Init passes two strings here, each built with & "". A Null database
        ' value therefore arrives as an empty string, never as DBNull.
        CheckSelect = ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function
    Public Overloads Function CheckNull(ByVal sValue, ByVal cValue)
        CheckNull = ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function
    Public Overloads Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue)
        CheckIsNo = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function
    Public Overloads Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue)
        CheckIsValue = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function
    Public Overloads Function TitleSignIcon(ByVal tValue)
        TitleSignIcon = ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function
    Public Overloads Function DiffDay(ByRef sTime)
        ' DiffDay and the functions after it, through cutStr, take ByRef arguments, unlike the
        ' ByVal group just above them.
        DiffDay = ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function
    Public Overloads Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
        IsNewIcon = ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function
    Public Overloads Function MyState(ByRef s)
        MyState = ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
    End Function
    Public Overloads Function FilterBadWord(ByRef c, ByRef b)
        FilterBadWord = ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c, b)
    End Function
    Public Overloads Function StopBadWord(ByRef c, ByRef b)
        StopBadWord = ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c, b)
    End Function
    Public Overloads Function StopReg(ByRef c, ByRef b)
        StopReg = ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c, b)
    End Function
    Public Overloads Function htmlencode2(ByRef Sytavex_Net_Str)
        htmlencode2 = ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function
    Public Overloads Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        cutStr = ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function
    ''' <summary>
    ''' Base64Encode, Base64Decode, strUnicodeLen and strUnicode2Ansi take their argument ByVal,
    ''' while strAnsi2Unicode takes it ByRef.
    ''' </summary>
    Public Overloads Function Base64Encode(ByVal asContents)
        ' The Base64 group is reached through ASPX_Inc_Base64, a third helper path, separate from
        ' the MD5 and Function paths.
        Base64Encode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
    End Function
    Public Overloads Function Base64Decode(ByVal asContents)
        Base64Decode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
    End Function
    Public Overloads Function strUnicodeLen(ByVal asContents)
        strUnicodeLen = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
    End Function
    Public Overloads Function strUnicode2Ansi(ByVal asContents)
        strUnicode2Ansi = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
    End Function
    Public Overloads Function strAnsi2Unicode(ByRef asContents)
        strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function


    Public Sub Sytavex_Net_InitIncludeFiles()
        ' Each helper is given the host object before its own Sytavex_Net_InitIncludeFiles call, so
        ' the host is already set when that call runs. The helpers are built in this order:
        ' connection, admin checks, then common helpers.
        ASPX_Conn = New _Conn()
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Me.Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Admin = New _Admin_Admin()
        ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Me.Sytavex_Net_Host_Class_Object
        ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
        ' The common helper is created last. Until this line runs, every page member that forwards
        ' to ASPX_Admin_Function is unusable, including while the _Conn and _Admin_Admin inits are
        ' running.
        ASPX_Admin_Function = New _Admin_Function()
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Me.Sytavex_Net_Host_Class_Object
        ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
    End Sub
    ''' <summary>
    ''' After this runs, the three helper fields are Nothing. Any property or method on this page
    ''' that forwards to them then throws a NullReferenceException until Sytavex_Net_InitIncludeFiles
    ''' is called again.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ' Helpers are unloaded in the same order they were created, connection first. Each
        ' helper's own unload runs before its field is set to Nothing. Calling this a second time
        ' throws at this line, because ASPX_Conn is already Nothing.
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing
    End Sub
	'修改短消息的表单, 提交到 MemberMessageList.aspx?Action=Edit&ID=
	Public Sub Sytavex_Net_Page_Init()
		' Each helper's Page_Init runs in the same order the helpers were built. This happens
		' before the page touches Conn, so the connection helper has had its turn first.
		ASPX_Conn.Sytavex_Net_Page_Init()
		ASPX_Admin_Admin.Sytavex_Net_Page_Init()
		ASPX_Admin_Function.Sytavex_Net_Page_Init()
		' The command is created late bound through CreateObject, so the Parameters,
		' CreateParameter and Execute calls below are all resolved at run time.
		Dim cmd = CreateObject("ADODB.Command")
		' Conn is read through the page property, which forwards to the _Conn helper created in
		' Sytavex_Net_InitIncludeFiles.
		cmd.ActiveConnection = Conn
		' The ? placeholder is filled by position from the single parameter appended below, so the
		' ID never becomes part of the SQL text.
		sql = "select ID,MemberID,Title,Content from Sytavex_Message where ID=?"
		cmd.CommandText = sql
		' In ADO, type 3 is an integer, direction 1 is input and 4 is its size in bytes. The & ""
		' turns a missing query value into an empty string, and Val of that is 0. For example,
		' ID=12abc gives Val 12.
		cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, Val(Request.QueryString("ID") & "")))
		rs = cmd.Execute()
		' When the lookup finds no row, the helper receives the message and the list page as the
		' place to go back to. The lines after this read fields from rs.
		If rs.EOF Then ReturnMsgBox("No such message.", "MemberMessageList.aspx")
		' The head text comes from _Inc_Const.Charsetutf8, a member of a different class, not from
		' this page's own Shared Charsetutf8 property.
		Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Edit message</title></head><body>")
		' In HTML, &amp; inside the attribute becomes a plain & once the browser reads it. The
		' posted form therefore carries both Action=Edit and the ID of the message being shown.
		Response.Write("<form method=""post"" action=""MemberMessageList.aspx?Action=Edit&amp;ID=" & rs("ID") & """><p>To: <select name=""MemberID"">")
		' The member list needs no user input, so it is run as plain text through Conn.Execute
		' rather than through a parameterized command.
		sqlc = "select ID,UserName from Sytavex_Member order by UserName"
		rsc = Conn.Execute(sqlc)
		Do While Not rsc.EOF
			' Whatever CheckSelect returns is written between the option's value attribute and its
			' closing angle bracket. Member names are HTML-encoded; the numeric IDs are written as
			' they come from the database.
			Response.Write("<option value=""" & rsc("ID") & """" & CheckSelect(rsc("ID") & "", rs("MemberID") & "") & ">" & Server.HtmlEncode(rsc("UserName") & "") & "</option>")
			' Without MoveNext, EOF would never become true and the loop would write the first
			' member forever.
			rsc.MoveNext()
		Loop
		' rsc is closed before rs, which is still needed for the Title and Content fields below.
		rsc.Close()
		' Title is HTML-encoded because it sits inside a quoted value attribute. A quote in the
		' stored title would otherwise end the attribute early.
		Response.Write("</select></p><p>Title: <input type=""text"" name=""Title"" size=""50"" value=""" & Server.HtmlEncode(rs("Title") & "") & """ /></p>")
		' Content is encoded too, so stored text that contains a closing textarea tag is shown as
		' text instead of ending the field.
		Response.Write("<p><textarea name=""Content"" rows=""8"" cols=""70"">" & Server.HtmlEncode(rs("Content") & "") & "</textarea></p><p><input type=""submit"" value=""Save"" /></p></form></body></html>")
		' rs is closed only here, after its last field is read. Closing it earlier would make the
		' Title and Content reads fail.
		rs.Close()
	End Sub

	''' <summary>
	''' ASP.NET builds a new page object for each request, so every helper field starts out as
	''' Nothing each time this handler runs.
	''' </summary>
	Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' This must come before Sytavex_Net_InitIncludeFiles, which copies this field into every
		' helper. If the two lines are swapped, each helper gets Nothing instead of the page.
		Sytavex_Net_Host_Class_Object = Me
        Sytavex_Net_InitIncludeFiles()
        ' This runs only after all three helpers exist, so every pass-through member it uses
        ' already has an object behind it.
        Sytavex_Net_Page_Init()
	End Sub
End Class
