' Builds an admin page that lists display classes, one editable form per row, and a form for
' adding a new class; every form posts to ShowUpdate.aspx. The page builds three helpers
' (connection, admin and function) and hands each of them itself as host. It then exposes their
' fields and routines through matching members that only forward each call. Page_Load sets the
' host to Me, builds the helpers and then runs Sytavex_Net_Page_Init, which calls each helper's
' own page init before it renders the list. The page never calls Sytavex_Net_UnloadIncludeFiles
' itself; the shared constants are the only members that work without the helpers.
Imports System.Web.UI
Partial Public Class _Admin_ShowClass
    Inherits System.Web.UI.Page
	''' <summary>
	''' These fields are declared without a type, so each one is Object and late-bound. sql, rs and
	''' i are reused by Sytavex_Net_Page_Init as scratch state for the query, the row set and the
	''' current row ID.
	''' </summary>
	Public Sytavex_Net_Host_Class_Object, sql, rs, iii, i, IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig, DataBaseName, ExtName, SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword
	''' <summary>
	''' These fields are public and untyped, so any object holding a reference to this page can read
	''' or set them.
	''' </summary>
	Public AdminCheckID, AdminCheckUserName, AdminCheckPassWord, AdminCheckIsAdmin, AdminCheckLoginState
	''' <summary>
	''' The three helper fields are Nothing until Sytavex_Net_InitIncludeFiles runs and become
	''' Nothing again after Sytavex_Net_UnloadIncludeFiles.
	''' </summary>
	Public ASPX_Conn As _Conn
	Public ASPX_Admin_Admin As _Admin_Admin
	Public ASPX_Admin_Function As _Admin_Function
	
	''' <summary>
	''' Each helper gets its host before its own Sytavex_Net_InitIncludeFiles runs, so that init can
	''' already reach back to this page. Keep that assignment ahead of the init call for every
	''' helper. Running this again replaces all three helpers with new ones.
	''' </summary>
	Public Sub Sytavex_Net_InitIncludeFiles()
		' The connection helper is built first, and the unload method releases the helpers in the
		' same order.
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
	''' This must run only after Sytavex_Net_InitIncludeFiles. Once it has run, all three fields are
	''' Nothing, so any forwarding member below, or a second call to this method, throws a
	''' NullReferenceException.
	''' </summary>
	Public Sub Sytavex_Net_UnloadIncludeFiles()
		' Each helper is unloaded before its field is cleared, because once the field is Nothing
		' there is no reference left to call unload on.
		ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Conn = Nothing
		ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Admin_Admin = Nothing
		ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Admin_Function = Nothing
	End Sub
	''' <summary>
	''' Order matters here. The host must be Me before the helpers are built, and the helpers must
	''' exist before Sytavex_Net_Page_Init. Every forwarding member dereferences them, so none of
	''' them can be used earlier in the page life cycle.
	''' </summary>
	Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
		' The helpers copy this field during init, so it has to hold Me before
		' Sytavex_Net_InitIncludeFiles runs; otherwise they would receive Nothing as their host.
		Sytavex_Net_Host_Class_Object = Me
		Call Sytavex_Net_InitIncludeFiles()
		Call Sytavex_Net_Page_Init()
	End Sub
	''' <summary>
	''' Conn has no storage on the page. Reads and writes go straight to the connection helper, so
	''' Conn.Execute in Sytavex_Net_Page_Init uses whatever connection that helper holds.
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
	''' <summary>
	''' The result comes back as Object, because neither this function nor CloseRs declares a return
	''' type.
	''' </summary>
	Public Function CloseConn()
		CloseConn = ASPX_Conn.CloseConn()
	End Function
	Public Function CloseRs()
		CloseRs = ASPX_Conn.CloseRs()
	End Function
	''' <summary>
	''' The shared read-only properties from here to BASE_64_CHARACTERS need no instance and touch
	''' no helper, so they work before Page_Load, unlike the instance forwarders. Each returns a
	''' fixed string or number.
	''' </summary>
	Public Shared ReadOnly Property CE_Conn
		Get
			CE_Conn = "Qìánbō Asp.Net Rb Ex 10"
		End Get
	End Property
	Public Shared ReadOnly Property CE_RS
		Get
			CE_RS = "Qìánbō Ex 10 Asp.Net_Rs"
		End Get
	End Property
	Public Shared ReadOnly Property CE_FSO
		Get
			CE_FSO = "Qìánbō Asp.Net Ex 10 Admin"
		End Get
	End Property
	Public Shared ReadOnly Property CE_HTTP
		Get
			CE_HTTP = "Qìánbō Asp.Net Http /1.0"
		End Get
	End Property
	Public Shared ReadOnly Property Charsetutf8
		Get
			Charsetutf8 = "utf-8"
		End Get
	End Property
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
	''' 32 equals BITS_TO_A_BYTE times BYTES_TO_A_WORD, 8 × 4, but it is written as a literal, so
	''' changing either of the other two values does not change this one.
	''' </summary>
	Public Shared ReadOnly Property BITS_TO_A_WORD
		Get
			BITS_TO_A_WORD = 32
		End Get
	End Property
	Public Shared ReadOnly Property BASE_64_CHARACTERS
		Get
			' The three parts join into 26 + 26 + 10 + 2 = 64 characters, so index 0 is "A" and
			' index 63 is "/". A new string is built on every read.
			BASE_64_CHARACTERS = "ABCDEFGHIJKLMNOPQRSTUVWXYZ" & "abcdefghijklmnopqrstuvwxyz" & "0123456789+/"
		End Get
	End Property
	''' <summary>
	''' This setter and the ones that follow use the implicit value parameter, and each assignment
	''' lands directly on the helper's field.
	''' </summary>
	Public Property InstalledObjects
		Get
			InstalledObjects = ASPX_Admin_Function.InstalledObjects
		End Get
		Set
			ASPX_Admin_Function.InstalledObjects = value
		End Set
	End Property
	Public Property o
		Get
			o = ASPX_Admin_Function.o
		End Get
		Set
			ASPX_Admin_Function.o = value
		End Set
	End Property
	''' <summary>
	''' This property and m_l2Power reach two levels down, through ASPX_Admin_Function to its
	''' ASPX_Inc_MD5 member, so both objects must exist for a read or a write to succeed.
	''' </summary>
	Public Property m_lOnBits
		Get
			m_lOnBits = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
		End Get
		Set
			ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
		End Set
	End Property
	Public Property m_l2Power
		Get
			m_l2Power = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
		End Get
		Set
			ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
		End Set
	End Property
	''' <summary>
	''' The properties from here to CSB_NoSqlHack_i all forward to the ASPX_Inc_NoHack member of the
	''' function helper, and the page keeps no copy of any of them.
	''' </summary>
	Public Property server_v1
		Get
			server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
		End Get
		Set
			ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
		End Set
	End Property
	Public Property server_v2
		Get
			server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
		End Get
		Set
			ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
		End Set
	End Property
	Public Property CSB_NoSqlHack_AllStr
		Get
			CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
		End Get
		Set
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
		End Set
	End Property
	Public Property CSB_NoSqlHack_Str
		Get
			CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
		End Get
		Set
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
		End Set
	End Property
	Public Property CSB_NoSqlHack_ComeUrlGet
		Get
			CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
		End Get
		Set
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
		End Set
	End Property
	Public Property CSB_NoSqlHack_ComeUrlPost
		Get
			CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
		End Get
		Set
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
		End Set
	End Property
	Public Property CSB_NoSqlHack_Get
		Get
			CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
		End Get
		Set
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
		End Set
	End Property
	Public Property CSB_NoSqlHack_Post
		Get
			CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
		End Get
		Set
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
		End Set
	End Property
	Public Property CSB_NoSqlHack_i
		Get
			CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
		End Get
		Set
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
		End Set
	End Property
	''' <summary>
	''' This is the helper's settable field, separate from the shared BASE_64_CHARACTERS above, so
	''' assigning here does not change what that constant returns.
	''' </summary>
	Public Property sBASE_64_CHARACTERS
		Get
			sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
		End Get
		Set
			ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
		End Set
	End Property
	''' <summary>
	''' Like the other forwarding Subs, this passes its ByRef arguments straight on. A change the
	''' helper makes to them comes back to the caller only if the helper's parameters are ByRef too.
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
	''' md5_FF through md5_II are Subs that return nothing, so any result can reach the caller only
	''' through these ByRef arguments.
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
	''' <summary>
	''' Each forwarding function from here to strAnsi2Unicode returns the helper's result unchanged
	''' as Object, by assigning it to the function name.
	''' </summary>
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
	''' RD and Path declare their parameter without ByRef or ByVal, so in VB.NET it is passed ByVal.
	''' Unlike their neighbours, the helper cannot change the caller's variable.
	''' </summary>
	Public Function RD(sPath)
		RD = ASPX_Admin_Function.RD(sPath)
	End Function
	Public Function Path(sPath)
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
	''' The routines from LShift to MD5 forward to the function helper's ASPX_Inc_MD5 member, the
	''' same object whose m_lOnBits and m_l2Power are exposed above.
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
	''' The ASPX_Inc_Function forwarders from here to TitleSignIcon take ByVal arguments, so the
	''' helper works on copies of the caller's references and cannot reassign the caller's
	''' variables.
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
	''' The Base64 forwarders take their argument ByVal, except strAnsi2Unicode, which takes it
	''' ByRef.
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
	Public Function strAnsi2Unicode(ByRef asContents)
		strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
	End Function
    '显示类别列表: 每行可改名称与排序或删除, 底部添加; 都提交到 ShowUpdate.aspx
    Public Sub Sytavex_Net_Page_Init()
        ' Each helper's page init runs in the order the helpers were built, and all of them run
        ' before any output is written or any query is issued.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' Only the head, the title and the heading are written here. The rows and the closing tags
        ' follow after the query.
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Display classes</title></head><body><h3>Display classes</h3>")
        ' Rows are sorted by Orders and then by ID, so classes with equal Orders keep a fixed
        ' order. For example, IDs 5 and 3 that both have Orders 0 are listed as 3 and then 5.
        sql = "select ID,ClassName,Orders from Sytavex_ShowClass order by Orders,ID"
        ' Conn is the forwarding property, so this query runs on the connection helper's Conn, and
        ' rs holds the returned row set.
        rs = Conn.Execute(sql)
        ' On an empty table the loop body never runs, and the page shows only the add form.
        Do While Not rs.EOF
            ' The row ID goes into the page field i and is used both in the visible label and in
            ' both ShowUpdate.aspx query strings.
            i = rs("ID")
            ' Each row gets its own form, so Save sends only that row's ClassName and Orders along
            ' with its ID in the query string. Appending an empty string turns a database null
            ' into an empty text before HtmlEncode, and &amp; in the attribute reaches the server
            ' as a plain &.
            Response.Write("<form method=""post"" action=""ShowUpdate.aspx?Action=Edit&amp;ID=" & i & """><p>" & i & ": <input type=""text"" name=""ClassName"" value=""" & Server.HtmlEncode(rs("ClassName") & "") & """ />")
            ' Delete is a plain link rather than a form, so it reaches ShowUpdate.aspx as a GET
            ' with Action=Del and the row ID.
            Response.Write(" Order: <input type=""text"" name=""Orders"" size=""4"" value=""" & rs("Orders") & """ /> <input type=""submit"" value=""Save"" /> <a href=""ShowUpdate.aspx?Action=Del&amp;ID=" & i & """>Delete</a></p></form>")
            rs.MoveNext()
        Loop
        ' The row set is closed once every row has been written.
        rs.Close()
        ' The add form carries no ID and starts Orders at 0, so a new class submitted unchanged
        ' posts Orders as 0.
        Response.Write("<form method=""post"" action=""ShowUpdate.aspx?Action=Add""><p>New class: <input type=""text"" name=""ClassName"" /> Order: <input type=""text"" name=""Orders"" size=""4"" value=""0"" /> <input type=""submit"" value=""Add"" /></p></form></body></html>")
    End Sub

End Class
