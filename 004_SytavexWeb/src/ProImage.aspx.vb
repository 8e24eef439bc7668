' Admin page that lists the images attached to one product and lets the user add or delete image
' rows, using positional ADODB command parameters on the shared connection. Page_Load stores the
' page as the host object, builds the connection, admin and helper modules through
' Sytavex_Net_InitIncludeFiles, and then runs Sytavex_Net_Page_Init. That order matters because
' every forwarding member reaches into those modules and throws while they are Nothing. Most of
' the class is thin properties and functions that forward to the modules or to their ASPX_Inc_MD5,
' ASPX_Inc_NoHack, ASPX_Inc_Base64 and ASPX_Inc_Function members, so page code can call them
' unqualified. The product ID is read once into cid and reused in every query, redirect and link.
Imports System.Web.UI

Partial Public Class _Admin_ProImage
    Inherits Page
		''' <summary>
		''' Declared with no As clause, so it is Object. Page_Load sets it to this page, and
		''' Sytavex_Net_InitIncludeFiles copies it into each module.
		''' </summary>
		Public Sytavex_Net_Host_Class_Object
		''' <summary>
		''' Created in Sytavex_Net_InitIncludeFiles and set to Nothing in
		''' Sytavex_Net_UnloadIncludeFiles. Conn, ConnStr, DB, CloseConn and CloseRs all go through
		''' it.
		''' </summary>
		Public ASPX_Conn As _Conn
		Public ASPX_Admin_Admin As _Admin_Admin
		''' <summary>
		''' Besides its own helpers, this module holds the nested members that the MD5, NoHack,
		''' Base64 and Function forwarders reach, so all of those fail until init has run.
		''' </summary>
		Public ASPX_Admin_Function As _Admin_Function
		Public sql
		''' <summary>
		''' rs holds the image list while the table is written, and rsc holds the product title
		''' lookup. Each is closed in Sytavex_Net_Page_Init once read.
		''' </summary>
		Public rs
		Public rsc
		Public sqlc
		''' <summary>
		''' Product ID from the query string, set once per request in Sytavex_Net_Page_Init and
		''' bound into every command and link afterwards.
		''' </summary>
		Public cid
		Public iii
		''' <summary>
		''' Holds the current image ID inside the list loop, so the row's ID cell and its delete
		''' link use the same value.
		''' </summary>
		Public i
		''' <summary>
		''' Product title shown in the page heading as a link back to the product editor.
		''' </summary>
		Public proname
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
	   ''' Creates the connection, admin and helper modules. Each module gets the host object before
	   ''' its own Sytavex_Net_InitIncludeFiles call, so its setup already sees this page.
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
	  ''' Call once, after Sytavex_Net_InitIncludeFiles. Each field is set to Nothing here, so
	  ''' calling this twice, or before init, throws NullReferenceException.
	  ''' </summary>
	  Public Sub Sytavex_Net_UnloadIncludeFiles()
' Each module's own unload runs before its field is cleared. Clearing the field first would leave
' nothing to call the unload on.
ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
ASPX_Conn = Nothing
ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
ASPX_Admin_Admin = Nothing
ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
ASPX_Admin_Function = Nothing
	  End Sub
	''//连接数据库
	Public Property Conn() As Object
		Get
			' Both accessors go straight to the connection module. Sytavex_Net_Page_Init uses this
			' value as ActiveConnection for every command it builds.
			Conn = ASPX_Conn.Conn
		End Get
		Set(ByVal v As Object)
			ASPX_Conn.Conn = v
		End Set
	End Property
	Public Property ConnStr() As Object
		Get
			ConnStr = ASPX_Conn.ConnStr
		End Get
		Set(ByVal v As Object)
			ASPX_Conn.ConnStr = v
		End Set
	End Property
	Public Property DB() As Object
		Get
			DB = ASPX_Conn.DB
		End Get
		Set(ByVal v As Object)
			ASPX_Conn.DB = v
		End Set
	End Property
	''' <summary>
	''' CloseConn and CloseRs return whatever the connection module returns. This page closes its
	''' recordsets by calling Close on them directly.
	''' </summary>
	Public Function CloseConn()
		CloseConn = ASPX_Conn.CloseConn()
	End Function
	Public Function CloseRs()
		CloseRs = ASPX_Conn.CloseRs()
	End Function
	''' <summary>
	''' These shared read-only values need no instance, so they work even before init. The page
	''' header writes _Inc_Const.Charsetutf8, not this class's Charsetutf8.
	''' </summary>
	Public Shared ReadOnly Property CE_Conn() As Object
		Get
			CE_Conn = 627028
		End Get
	End Property
	Public Shared ReadOnly Property CE_RS() As Object
		Get
			CE_RS = 627064
		End Get
	End Property
	Public Shared ReadOnly Property CE_FSO() As Object
		Get
			CE_FSO = 627098
		End Get
	End Property
	Public Shared ReadOnly Property CE_HTTP() As Object
		Get
			CE_HTTP = 627154
		End Get
	End Property
	Public Shared ReadOnly Property Charsetutf8() As Object
		Get
			Charsetutf8 = 627192
		End Get
	End Property
	''//连接数据库

	''//使用MD5加密
	Public Shared ReadOnly Property BITS_TO_A_BYTE() As Object
		Get
			' The three shared constants agree with each other: 8 bits per byte times 4 bytes per
			' word gives the 32 bits per word.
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
	Public Property m_lOnBits() As Object
		Get
			m_lOnBits = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
		End Get
		Set(ByVal v As Object)
			' The setter casts to Object(), so assigning anything other than an object array
			' throws InvalidCastException, while Nothing is stored as Nothing.
			ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = CType(v, Object())
		End Set
	End Property
	Public Property m_l2Power() As Object
		Get
			m_l2Power = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
		End Get
		Set(ByVal v As Object)
			ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = CType(v, Object())
		End Set
	End Property
 ''//使用MD5加密

 ''//防注入
	Public Property server_v1() As Object
		Get
			' This property and the ones down to CSB_NoSqlHack_i read and write the same-named
			' members of ASPX_Inc_NoHack without changing the values.
			server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
		End Get
		Set(ByVal v As Object)
			ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = v
		End Set
	End Property
	Public Property server_v2() As Object
		Get
			server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
		End Get
		Set(ByVal v As Object)
			ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = v
		End Set
	End Property
	Public Property CSB_NoSqlHack_AllStr() As Object
		Get
			CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
		End Get
		Set(ByVal v As Object)
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = v
		End Set
	End Property
	Public Property CSB_NoSqlHack_Str() As Object
		Get
			CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
		End Get
		Set(ByVal v As Object)
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = v
		End Set
	End Property
	Public Property CSB_NoSqlHack_ComeUrlGet() As Object
		Get
			CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
		End Get
		Set(ByVal v As Object)
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = v
		End Set
	End Property
	Public Property CSB_NoSqlHack_ComeUrlPost() As Object
		Get
			CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
		End Get
		Set(ByVal v As Object)
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = v
		End Set
	End Property
	Public Property CSB_NoSqlHack_Get() As Object
		Get
			CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
		End Get
		Set(ByVal v As Object)
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = v
		End Set
	End Property
	Public Property CSB_NoSqlHack_Post() As Object
		Get
			CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
		End Get
		Set(ByVal v As Object)
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = v
		End Set
	End Property
	Public Property CSB_NoSqlHack_i() As Object
		Get
			CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
		End Get
		Set(ByVal v As Object)
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = v
		End Set
	End Property
	''//防注入

	''//Base64
	Public Shared ReadOnly Property BASE_64_CHARACTERS() As Object
		Get
			' The shared BASE_64_CHARACTERS is a fixed value on this class, whereas
			' sBASE_64_CHARACTERS below is state held on ASPX_Inc_Base64.
			BASE_64_CHARACTERS = 627334
		End Get
	End Property
	Public Property sBASE_64_CHARACTERS() As Object
		Get
			sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
		End Get
		Set(ByVal v As Object)
			ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = v
		End Set
	End Property
	''//Base64
	Public Sub ReturnMsgBox(ByRef message,ByRef gourl)
		' The message helpers take ByRef arguments. If the helper module's parameters are ByRef
		' too, any reassignment it makes reaches the caller's variables.
		ASPX_Admin_Function.ReturnMsgBox(message,gourl)
	End Sub
	Public Sub ReturnNoBox(ByRef gourl)
		ASPX_Admin_Function.ReturnNoBox(gourl)
	End Sub
	Public Sub ReturnHtmlInfo(ByRef title,ByRef info,ByRef gourl)
		ASPX_Admin_Function.ReturnHtmlInfo(title,info,gourl)
	End Sub
	Public Sub ReturnHtmlInfo2(ByRef title,ByRef info)
		ASPX_Admin_Function.ReturnHtmlInfo2(title,info)
	End Sub
	Public Sub ReturnErrMessage(ByRef title,ByRef info)
		ASPX_Admin_Function.ReturnErrMessage(title,info)
	End Sub
	''//使用MD5加密
	Public Sub md5_FF(ByRef a,ByRef b,ByRef c,ByRef d,ByRef x,ByRef s,ByRef ac)
		' The four round helpers pass a, b, c, d, x, s and ac through in the same order, with no
		' change or check.
		ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a,b,c,d,x,s,ac)
	End Sub
	Public Sub md5_GG(ByRef a,ByRef b,ByRef c,ByRef d,ByRef x,ByRef s,ByRef ac)
		ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a,b,c,d,x,s,ac)
	End Sub
	Public Sub md5_HH(ByRef a,ByRef b,ByRef c,ByRef d,ByRef x,ByRef s,ByRef ac)
		ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a,b,c,d,x,s,ac)
	End Sub
	Public Sub md5_II(ByRef a,ByRef b,ByRef c,ByRef d,ByRef x,ByRef s,ByRef ac)
		ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a,b,c,d,x,s,ac)
	End Sub
 ''//使用MD5加密

	''//Domain begin
	Public Function CheckSytavexDomain()
		' Both domain checks return the helper module's result as-is.
		CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain()
	End Function
	Public Function SytavexDomainFree()
		SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree()
	End Function
	''//Domain end
	Public Function CheckFile(ByRef FilePath)
		' This function and the file, text, folder, date and string helpers below each make one
		' call to ASPX_Admin_Function and return its result unchanged.
		CheckFile = ASPX_Admin_Function.CheckFile(FilePath)
	End Function
	Public Function ReadText(ByRef Fileurl,ByRef Charset)
		ReadText = ASPX_Admin_Function.ReadText(Fileurl,Charset)
	End Function
	Public Function IsObjInstalled(ByRef strClassString)
		IsObjInstalled = ASPX_Admin_Function.IsObjInstalled(strClassString)
	End Function
    Function CreateDir(ByRef sPATH)
        ' Declared without an access modifier, this is still Public, which is the Visual Basic
        ' default for class members. The same holds for the other unmarked functions here.
        CreateDir = ASPX_Admin_Function.CreateDir(sPATH)
    End Function
     Function CreateFolder(ByRef sPATH)
        CreateFolder = ASPX_Admin_Function.CreateFolder(sPATH)
    End Function
	Public Property InstalledObjects() As Object
		Get
			InstalledObjects = ASPX_Admin_Function.InstalledObjects
		End Get
		Set(ByVal v As Object)
			' This setter applies the same Object() cast as the MD5 arrays: a non-array value
			' throws, while Nothing passes.
			ASPX_Admin_Function.InstalledObjects = CType(v, Object())
		End Set
	End Property
	Function DelFile(ByRef fPath)
        DelFile = ASPX_Admin_Function.DelFile(fPath)
	End Function
	Function rannumkey(ByRef digits)
		rannumkey = ASPX_Admin_Function.rannumkey(digits)
	End Function
	Function FormatDate(ByRef sTime,ByRef Types)
		FormatDate = ASPX_Admin_Function.FormatDate(sTime,Types)
	End Function
	Function gotTopic(ByRef Sytavex_Net_Str,ByRef strlen)
		gotTopic = ASPX_Admin_Function.gotTopic(Sytavex_Net_Str,strlen)
	End Function
	Function getFileInfo(ByRef FileName)
		getFileInfo = ASPX_Admin_Function.getFileInfo(FileName)
	End Function
	Function getPathList(ByRef pathName)
		getPathList = ASPX_Admin_Function.getPathList(pathName)
	End Function
	Function getFileIcons(ByRef Sytavex_Net_Str)
		getFileIcons = ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
	End Function
	Function GetTotalSize(ByRef GetLocal,ByRef Sytavex_Net_GetType)
		GetTotalSize = ASPX_Admin_Function.GetTotalSize(GetLocal,Sytavex_Net_GetType)
	End Function
	Function DateToStr(ByRef Sytavex_Net_DateTime,ByRef ShowType)
		DateToStr = ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime,ShowType)
	End Function
	Function randomStr(ByRef intLength)
		randomStr = ASPX_Admin_Function.randomStr(intLength)
	End Function
	Function CopyFiles(ByRef TempSource,ByRef TempEnd)
		CopyFiles = ASPX_Admin_Function.CopyFiles(TempSource,TempEnd)
	End Function
	Function DeleteFiles(ByRef FilePath)
		DeleteFiles = ASPX_Admin_Function.DeleteFiles(FilePath)
	End Function
	Function FileExist(ByRef FilePath)
		FileExist = ASPX_Admin_Function.FileExist(FilePath)
	End Function
	Function DisI(ByRef b)
		DisI = ASPX_Admin_Function.DisI(b)
	End Function
	Public Function RD(sPath)
		RD = ASPX_Admin_Function.RD(sPath)
	End Function
	Public Function Path(sPath)
		Path = ASPX_Admin_Function.Path(sPath)
	End Function
	Function bc(ByRef t,ByRef s)
		bc = ASPX_Admin_Function.bc(t,s)
	End Function
	Public Function getcode()
		getcode = ASPX_Admin_Function.getcode()
	End Function
	Function SendMyMail(ByRef mailsend,ByRef tomail,ByRef title,ByRef content)
		SendMyMail = ASPX_Admin_Function.SendMyMail(mailsend,tomail,title,content)
	End Function
	Function PermitLevelIF(ByRef levelstr)
		PermitLevelIF = ASPX_Admin_Function.PermitLevelIF(levelstr)
	End Function
	Function  LoadHtmlStr(ByRef sPath)
		LoadHtmlStr = ASPX_Admin_Function.LoadHtmlStr(sPath)
	End Function
	Public Function ReadFile(ByRef filePath,ByRef CharSet)
		ReadFile = ASPX_Admin_Function.ReadFile(filePath,CharSet)
	End Function
	Public Function showcount(ByRef datatable,ByRef wherestr)
		showcount = ASPX_Admin_Function.showcount(datatable,wherestr)
	End Function
	Public Function GetContent(ByRef Sytavex_Net_Str,ByRef start,ByRef last,ByRef n)
		GetContent = ASPX_Admin_Function.GetContent(Sytavex_Net_Str,start,last,n)
	End Function
	Public Function addzero(ByRef ID)
		addzero = ASPX_Admin_Function.addzero(ID)
	End Function
	Public Function CheckShowTimes(ByRef TheChar,ByRef TheString)
		CheckShowTimes = ASPX_Admin_Function.CheckShowTimes(TheChar,TheString)
	End Function
	Public Function CopyFolders(ByRef fromfile,ByRef tofile)
		CopyFolders = ASPX_Admin_Function.CopyFolders(fromfile,tofile)
	End Function
	Public Function SetArchiveBit(ByRef filepath)
		SetArchiveBit = ASPX_Admin_Function.SetArchiveBit(filepath)
	End Function
	Public Function ReplaceBadChar(ByRef strChar)
		ReplaceBadChar = ASPX_Admin_Function.ReplaceBadChar(strChar)
	End Function
	Public Function LShift(ByRef lValue,ByRef iShiftBits)
		' The bit-shift, rotate, add, round and hex functions through MD5 forward to ASPX_Inc_MD5
		' with their arguments in the same order.
		LShift = ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue,iShiftBits)
	End Function
	Public Function RShift(ByRef lValue,ByRef iShiftBits)
		RShift = ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue,iShiftBits)
	End Function
	Public Function RotateLeft(ByRef lValue,ByRef iShiftBits)
		RotateLeft = ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue,iShiftBits)
	End Function
	Public Function AddUnsigned(ByRef lX,ByRef lY)
		AddUnsigned = ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX,lY)
	End Function
	Public Function md5_F(ByRef x,ByRef y,ByRef z)
		md5_F = ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x,y,z)
	End Function
	Public Function md5_G(ByRef x,ByRef y,ByRef z)
		md5_G = ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x,y,z)
	End Function
	Public Function md5_H(ByRef x,ByRef y,ByRef z)
		md5_H = ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x,y,z)
	End Function
	Public Function md5_I(ByRef x,ByRef y,ByRef z)
		md5_I = ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x,y,z)
	End Function
	Public Function ConvertToWordArray(ByRef sMessage)
		ConvertToWordArray = ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
	End Function
	Public Function WordToHex(ByRef lValue)
		WordToHex = ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
	End Function
	Public Function MD5(ByRef sMessage,ByRef stype)
		MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage,stype)
	End Function
	Public Property o() As Object
		Get
			' This property passes the helper module's o field through in both directions.
			o = ASPX_Admin_Function.o
		End Get
		Set(ByVal v As Object)
			ASPX_Admin_Function.o = v
		End Set
	End Property
	Function InStrCheck(ByVal cValue, ByVal iValue)
		' Unlike most forwarders, this one and the checks below take ByVal, so the caller's
		' variables cannot be changed through these calls.
		InStrCheck = ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue,iValue)
	End Function
	Function CheckRadio(ByVal sValue, ByVal cValue)
		CheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue,cValue)
	End Function
	Function MCheckRadio(ByVal sValue, ByVal cValue)
		MCheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue,cValue)
	End Function
	Function CheckSelect(ByVal sValue, ByVal cValue)
		CheckSelect = ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue,cValue)
	End Function
	Function CheckNull(ByVal sValue, ByVal cValue)
		CheckNull = ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue,cValue)
	End Function
	Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue)
		CheckIsNo = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue,isValue,noValue)
	End Function
	Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue)
		CheckIsValue = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue,tValue,isValue)
	End Function
	Function TitleSignIcon(ByVal tValue)
		TitleSignIcon = ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
	End Function
	Function DiffDay(ByRef sTime)
		DiffDay = ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
	End Function
	Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
		IsNewIcon = ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
	End Function
	Function MyState(ByRef s)
		MyState = ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
	End Function
	Function FilterBadWord(ByRef c, ByRef b)
		FilterBadWord = ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c, b)
	End Function
	Function StopBadWord(ByRef c, ByRef b)
		StopBadWord = ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c, b)
	End Function
	Function StopReg(ByRef c, ByRef b)
		StopReg = ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c, b)
	End Function
	Function htmlencode2(ByRef Sytavex_Net_Str)
		htmlencode2 = ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
	End Function
	Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
		cutStr = ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
	End Function
	Function Base64Encode(ByVal asContents)
		' The Base64 and Unicode helpers forward to ASPX_Inc_Base64. All of them take ByVal except
		' strAnsi2Unicode, which takes ByRef.
		Base64Encode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
	End Function
	Function Base64Decode(ByVal asContents)
		Base64Decode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
	End Function
	Function strUnicodeLen(ByVal asContents)
		strUnicodeLen = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
	End Function
	Function strUnicode2Ansi(ByVal asContents)
		strUnicode2Ansi = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
	End Function
	Public Function strAnsi2Unicode(ByRef asContents)
		strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
	End Function
         
    '产品图片: ID 为产品; 列出其图片并可添加(Action=Add, 图片地址不能为空)和删除(Action=Del&ImgID=)
    Public Sub Sytavex_Net_Page_Init()
        ' Each module's page-init runs before the first query through Conn.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' Val reads leading digits and gives 0 when ID is missing or non-numeric. For example,
        ' "12abc" becomes 12 and "" becomes 0, so a bad ID reaches the lookup as a number instead
        ' of raising an error here.
        cid = Val(Request.QueryString("ID"))
        Dim cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        cmd.CommandText = "select Title from Sytavex_Product where ID=?"
        ' The value is bound to the ? placeholder rather than spliced into the SQL text. The same
        ' pattern is used for every command below.
        cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, cid))
        rsc = cmd.Execute()
        ' An ID that matches no product, including 0 from a missing ID, is reported through
        ' ReturnMsgBox with the product list as the target.
        If rsc.EOF Then ReturnMsgBox("No such product.", "ProShowList.aspx")
        ' Appending "" turns a database Null title into an empty string before it is stored and
        ' later passed to HtmlEncode.
        proname = rsc("Title") & ""
        rsc.Close()
        ' A missing Action, or any value other than Add or Del, skips both branches and only
        ' renders the list.
        If Request.QueryString("Action") = "Add" Then
            ' Trim plus & "" treats a missing field, an empty field and whitespace alone the same
            ' way. For example, "   " becomes "" and is refused with an empty redirect target.
            If Trim(Request.Form("FileUrl") & "") = "" Then ReturnMsgBox("The image address must not be empty.", "")
            cmd = CreateObject("ADODB.Command")
            cmd.ActiveConnection = Conn
            ' Parameters are appended in placeholder order (product ID, title, URL). AddTime comes
            ' from Now() evaluated in the SQL statement, not from a parameter.
            cmd.CommandText = "insert into Sytavex_ProImage (ProID,Title,FileUrl,AddTime) values (?,?,?,Now())"
            cmd.Parameters.Append(cmd.CreateParameter("pid", 3, 1, 4, cid))
            ' The title is trimmed but may be empty. Only FileUrl is required by the check above.
            cmd.Parameters.Append(cmd.CreateParameter("title", 202, 1, 255, Trim(Request.Form("Title") & "")))
            cmd.Parameters.Append(cmd.CreateParameter("url", 202, 1, 255, Trim(Request.Form("FileUrl") & "")))
            cmd.Execute()
            ' The redirect target carries the product ID, so the same product's list is shown
            ' after the insert.
            ReturnMsgBox("Image added.", "ProImage.aspx?ID=" & cid)
        ElseIf Request.QueryString("Action") = "Del" Then
            cmd = CreateObject("ADODB.Command")
            cmd.ActiveConnection = Conn
            ' Matching on both the image ID and ProID means an ImgID belonging to another product
            ' deletes nothing. A missing or non-numeric ImgID becomes 0 through Val.
            cmd.CommandText = "delete from Sytavex_ProImage where ID=? and ProID=?"
            ' The image ID is appended before the product ID to match the order of the two
            ' placeholders in the WHERE clause.
            cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, Val(Request.QueryString("ImgID"))))
            cmd.Parameters.Append(cmd.CreateParameter("pid", 3, 1, 4, cid))
            cmd.Execute()
            ReturnMsgBox("Image deleted.", "ProImage.aspx?ID=" & cid)
        End If
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Product images</title></head><body>")
        ' The title is HTML-encoded. cid comes from Val, so it is a number and is placed in the
        ' link as it stands.
        Response.Write("<p>Images of <a href=""ProShowEdit.aspx?ID=" & cid & """>" & Server.HtmlEncode(proname) & "</a></p><table border=""1"">")
        Response.Write("<tr><th>ID</th><th>Title</th><th>Image</th><th></th></tr>")
        cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        ' Only images of this product are listed, in ascending ID order.
        cmd.CommandText = "select ID,Title,FileUrl from Sytavex_ProImage where ProID=? order by ID"
        cmd.Parameters.Append(cmd.CreateParameter("pid", 3, 1, 4, cid))
        rs = cmd.Execute()
        Do While Not rs.EOF
            i = rs("ID")
            ' Title and FileUrl are HTML-encoded both in the src attribute and in the visible
            ' text. Appending "" keeps a Null column from breaking the concatenation.
            Response.Write("<tr><td>" & i & "</td><td>" & Server.HtmlEncode(rs("Title") & "") & "</td><td><img src=""" & Server.HtmlEncode(rs("FileUrl") & "") & """ height=""60"" alt="""" /> " & Server.HtmlEncode(rs("FileUrl") & ""))
            ' In the href, &amp; is the HTML form of &, so the browser requests
            ' Action=Del&ID=…&ImgID=…, the three query values the Del branch reads.
            Response.Write("</td><td><a href=""ProImage.aspx?Action=Del&amp;ID=" & cid & "&amp;ImgID=" & i & """>Delete</a></td></tr>")
            rs.MoveNext()
        Loop
        rs.Close()
        ' The form posts back to this page with Action=Add and the product ID, and its input names
        ' Title and FileUrl match the fields the Add branch reads.
        Response.Write("</table><form method=""post"" action=""ProImage.aspx?Action=Add&amp;ID=" & cid & """>")
        Response.Write("<p>Title <input type=""text"" name=""Title"" /> Image address <input type=""text"" name=""FileUrl"" /> <input type=""submit"" value=""Add image"" /></p></form></body></html>")
    End Sub

    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The host must be set before Sytavex_Net_InitIncludeFiles, which copies this field into
        ' every module. Setting it later would leave each module holding Nothing.
        Sytavex_Net_Host_Class_Object = Me
		Sytavex_Net_InitIncludeFiles()
		' This runs only after the modules exist, since its first lines call into each of them.
		Sytavex_Net_Page_Init()
	End Sub

End Class
