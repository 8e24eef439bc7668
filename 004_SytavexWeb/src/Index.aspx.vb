' Serves the site home page by streaming a prebuilt HTML file whose location comes from the
' settings table, and otherwise acts as a facade over two helper objects. Page_Load stores the
' page itself as the host object, then Sytavex_Net_InitIncludeFiles creates _Conn and _Function
' and hands each that host reference before calling their own init. Sytavex_Net_Page_Init then
' runs both helpers' page init, reads one settings row through the Conn property, closes the
' connection and writes either the file or a short fallback page. Apart from the Shared constants,
' the remaining members only forward to ASPX_Conn, ASPX_Function or its ASPX_Inc_MD5,
' ASPX_Inc_Language and ASPX_Inc_Function members, so they work only between init and unload.
Partial Public Class _Index
	Inherits System.Web.UI.Page


	'#region function
	'#########################################################################
	'文件:Index.aspx.vb
	'说明:WebForm代码模块
	'#########################################################################

	Public Sytavex_Net_Host_Class_Object As Object
	Public Fso As Object
	Public IsSqlDataBase As Object
	Public HttpUrl As Object
	Public SytavexCopyRight As Object
	Public SytavexXMLConfig As Object
	Public DataBaseName As Object
	Public ExtName As Object
	Public SqlLocalName As Object
	Public SqlDatabaseName As Object
	Public SqlUsername As Object
	Public SqlPassword As Object

	''' <summary>
	''' Both are set by Sytavex_Net_Page_Init: rs is the settings recordset, and sql ends up holding
	''' the mapped home-page file path, not a query.
	''' </summary>
	Public sql As Object
	Public rs As Object

	'Language
	Public SytavexLanguage As Object
	''' <summary>
	''' LangSkinResult and LangSkinMessage become the title and paragraph of the fallback page when
	''' the home-page file is missing; they are concatenated as they are, and a field left as
	''' Nothing adds an empty string.
	''' </summary>
	Public LangSkinResult As Object
	Public LangSkinMessage As Object
	Public LangRunSubErr As Object
	Public LangBarMessage As Object
	Public LangSource As Object
	Public LangAuthor As Object
	Public LangPreNextNo As Object
	Public LangInfoPre As Object
	Public LangInfoNext As Object
	Public LangProPre As Object
	Public LangProNext As Object
	Public LangNothing As Object
	Public LangUserName As Object
	Public LangPassword As Object
	Public LangMemberReg As Object
	Public LangSearchHigh As Object
	Public LangSearchLow As Object
	Public LangSearchNumber As Object
	Public LangSelectDefault As Object
	Public LangSelectClass As Object
	Public LangSearchInfo As Object
	Public LangSearchPro As Object
	Public LangSInfoDefault As Object
	Public LangSProDefault As Object
	Public LangSearchErr As Object
	Public LangSearchAdv As Object
	Public LangSAdvIntro As Object
	Public LangSystemErr As Object
	Public LangSystemMsg As Object

	Public LangTrueName As Object
	Public LangGender As Object
	Public LangBirthday As Object
	Public LangIDNum As Object
	Public LangMarry As Object
	Public LangMarryNo As Object
	Public LangMarryYes As Object
	Public LangHeight As Object
	Public LangHeightUnit As Object
	Public LangLocation As Object
	Public LangWorkYear As Object
	Public LangEnLevel As Object
	Public LangNormal As Object
	Public LangGood As Object
	Public LangVeryGood As Object
	Public LangEnClass As Object
	Public LangEnClassRem As Object
	Public LangLanguage As Object
	Public LangPCLevel As Object

	Public LangEduLevel As Object
	Public LangEdu1 As Object
	Public LangEdu2 As Object
	Public LangEdu3 As Object
	Public LangEdu4 As Object
	Public LangEdu5 As Object
	Public LangEdu6 As Object
	Public LangEduIntro As Object
	Public LangWorkIntro As Object
	Public LangSpecial As Object
	Public LangJobFunction As Object

	Public LangSalary As Object
	Public LangSalaryRem As Object
	Public LangAvaliDay As Object
	Public LangAvaliDay1 As Object
	Public LangAvaliDay2 As Object
	Public LangAvaliDay3 As Object
	Public LangAvaliDay4 As Object
	Public LangAvaliDay5 As Object
	Public LangAvaliDay6 As Object
	Public LangSelfIntro As Object
	Public LangMale As Object
	Public LangFemale As Object
	Public LangAge As Object
	Public LangMobile As Object
	Public LangTel As Object
	Public LangEmail As Object
	Public LangQQ As Object
	Public LangMSN As Object
	Public LangIndustry As Object
	Public LangPosition As Object
	Public LangCompany As Object
	Public LangAddress As Object
	Public LangPostCode As Object
	Public LangHttp As Object
	Public LangTitle As Object
	Public LangContent As Object
	Public LangIsMasterShow As Object
	Public LangYes As Object
	Public LangNo As Object
	Public LangReset As Object
	Public LangSubmit As Object

	Public LangVoteSubmit As Object
	Public LangVoteView As Object
	Public LangVoteViewBtn As Object

	Public LangCodeID As Object
	Public LangPrice As Object
	Public LangMPrice As Object
	Public LangDetail As Object
	Public LangOrder As Object
	Public LangSPrice As Object
	Public LangRMB As Object
	Public LangPageFirst As Object
	Public LangPagePrev As Object
	Public LangPageNext As Object
	Public LangPageLast As Object
	Public LangPageTotal As Object
	Public LangPageUnit As Object
	Public LangPageCount As Object
	Public LangJobSalary As Object
	Public LangJobDetail As Object
	Public LangJobName As Object
	Public LangJobNum As Object
	Public LangJobZone As Object
	Public LangJobEnd As Object
	Public LangJobStart As Object
	Public LangJobManage As Object
	Public LangApplyName As Object
	Public LangApply As Object
	Public LangdownNum As Object
	Public LangdownFile As Object
	Public LangProCode As Object
	Public LangClickSelect As Object
	Public LangNavHome As Object
	Public LangMailSubmit As Object
	Public LangMailCancel As Object
	Public LangMailValue As Object
	Public LangVCodeName As Object
	Public LangVCode As Object
	Public LangVCodeTitle As Object
	Public LangFeedProName As Object
	Public LangFeedProNum As Object
	Public LangFeedBoxMsg As Object
	''' <summary>
	''' Both helpers are created in Sytavex_Net_InitIncludeFiles and set to Nothing on unload; every
	''' forwarding member below dereferences one of them, so calling it before init or after unload
	''' raises NullReferenceException.
	''' </summary>
	Public ASPX_Conn As _Conn
	Public ASPX_Function As _Function

	Public Sub Sytavex_Net_InitIncludeFiles()

		' The host reference is assigned before the helper's own Sytavex_Net_InitIncludeFiles
		' runs, so that call can already reach this page; the same order is repeated for
		' ASPX_Function.
		ASPX_Conn = New _Conn()
		ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
		ASPX_Conn.Sytavex_Net_InitIncludeFiles()

		ASPX_Function = New _Function()
		ASPX_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
		ASPX_Function.Sytavex_Net_InitIncludeFiles()
	End Sub

	''' <summary>
	''' Only valid after Sytavex_Net_InitIncludeFiles; if either helper is Nothing the unload call
	''' throws before anything is released.
	''' </summary>
	Public Sub Sytavex_Net_UnloadIncludeFiles()

		' ASPX_Conn is unloaded and cleared before ASPX_Function is touched, so if its unload
		' throws, ASPX_Function stays loaded.
		ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Conn = Nothing
		ASPX_Function.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Function = Nothing
	End Sub

	Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
		' This must come before Sytavex_Net_InitIncludeFiles, which copies this reference into both
		' helpers; in the other order they would be handed Nothing.
		Sytavex_Net_Host_Class_Object = Me

		Call Sytavex_Net_InitIncludeFiles()

		' Must follow Sytavex_Net_InitIncludeFiles, because Sytavex_Net_Page_Init calls into both
		' helpers and reads Conn.
		Call Sytavex_Net_Page_Init()

	End Sub

	'网站首页: 输出生成器写好的首页文件(设置中 HtmlPath 下的 IndexFileName.FNExtName); 尚未生成时提示
	Public Sub Sytavex_Net_Page_Init()
		' The helpers' own page init runs first; the query below goes through the Conn property,
		' which reads ASPX_Conn.Conn.
		ASPX_Conn.Sytavex_Net_Page_Init()
		ASPX_Function.Sytavex_Net_Page_Init()
		rs = CreateObject(_Inc_Const.CE_RS)
		' Only the row the recordset is on after Open is read, so the first settings row decides
		' the path; the query takes no request input.
		rs.Open("select HtmlPath,IndexFileName,FNExtName from Sytavex_Setting", Conn, 1, 1)
		' No separator is added between HtmlPath and IndexFileName, so HtmlPath must end with a
		' slash: "html/", "index" and "htm" give ~/html/index.htm, which MapPath turns into a
		' physical path under the application root, while "html" would give ~/htmlindex.htm.
		sql = Server.MapPath("~/" & rs("HtmlPath") & rs("IndexFileName") & "." & rs("FNExtName"))
		rs.Close()
		' The recordset and the connection are both released before any file I/O, so the database
		' is not held while the file is read and written.
		CloseConn()
		' Content type and charset are set before the first Write, so the header matches the UTF-8
		' text written below.
		Response.ContentType = "text/html"
		Response.Charset = "utf-8"
		' A missing file is handled as a normal case rather than an error; a file that exists but
		' cannot be read still throws from ReadAllText.
		If System.IO.File.Exists(sql) Then
			' The whole file is read into memory as UTF-8 and sent in one Write.
			Response.Write(System.IO.File.ReadAllText(sql, System.Text.Encoding.UTF8))
		Else
			Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>" & LangSkinResult & "</title></head><body><p>" & LangSkinMessage & "</p></body></html>")
		End If
	End Sub
	'注意:请不要删除或者修改这下面的注释，否则将不能进行下载安装和正常更新。
	'depend on begin
	Public Property Conn() As Object
		Get
			' Getter and setter both go straight to ASPX_Conn, so this page keeps no connection of
			' its own; Sytavex_Net_Page_Init's query depends on this getter.
			Conn = ASPX_Conn.Conn
		End Get
		Set(ByVal Value As Object)
			ASPX_Conn.Conn = Value
		End Set
	End Property


	''' <summary>
	''' ConnStr and DB follow the same pass-through pattern as Conn and need ASPX_Conn set.
	''' </summary>
	Public Property ConnStr() As Object
		Get
			ConnStr = ASPX_Conn.ConnStr
		End Get
		Set(ByVal Value As Object)
			ASPX_Conn.ConnStr = Value
		End Set
	End Property


	Public Property DB() As Object
		Get
			DB = ASPX_Conn.DB
		End Get
		Set(ByVal Value As Object)
			ASPX_Conn.DB = Value
		End Set
	End Property


	Public Function CloseConn()
		' Returns whatever ASPX_Conn.CloseConn returns as an untyped Object; Sytavex_Net_Page_Init
		' discards the result.
		CloseConn = ASPX_Conn.CloseConn()
	End Function


	Public Function CloseRs()
		CloseRs = ASPX_Conn.CloseRs()
	End Function


	''' <summary>
	''' The Shared constants below are readable without an instance and without the helpers, unlike
	''' every instance member of this class.
	''' </summary>
	Public Shared ReadOnly Property CE_Conn() As Object
		Get
			CE_Conn = ""
		End Get
	End Property


	Public Shared ReadOnly Property CE_RS() As Object
		Get
			CE_RS = ""
		End Get
	End Property


	Public Shared ReadOnly Property CE_FSO() As Object
		Get
			CE_FSO = ""
		End Get
	End Property


	Public Shared ReadOnly Property CE_HTTP() As Object
		Get
			CE_HTTP = ""
		End Get
	End Property


	Public Shared ReadOnly Property Charsetutf8() As Object
		Get
			Charsetutf8 = ""
		End Get
	End Property


	''' <summary>
	''' The three sizes agree: 8 bits per byte times 4 bytes per word gives the 32 (&amp;H20) bits
	''' per word returned by BITS_TO_A_WORD.
	''' </summary>
	Public Shared ReadOnly Property BITS_TO_A_BYTE() As Object
		Get
			''加密程序-变量
			BITS_TO_A_BYTE = &H8
		End Get
	End Property


	Public Shared ReadOnly Property BYTES_TO_A_WORD() As Object
		Get
			BYTES_TO_A_WORD = &H4
		End Get
	End Property


	Public Shared ReadOnly Property BITS_TO_A_WORD() As Object
		Get
			BITS_TO_A_WORD = &H20
		End Get
	End Property


	Public Property m_lOnBits() As Object
		Get
			' Reads and writes pass through to ASPX_Function.ASPX_Inc_MD5, so they fail if
			' ASPX_Function is Nothing.
			m_lOnBits = ASPX_Function.ASPX_Inc_MD5.m_lOnBits
		End Get
		Set(ByVal Value As Object)
			ASPX_Function.ASPX_Inc_MD5.m_lOnBits = Value
		End Set
	End Property


	Public Property m_l2Power() As Object
		Get
			m_l2Power = ASPX_Function.ASPX_Inc_MD5.m_l2Power
		End Get
		Set(ByVal Value As Object)
			ASPX_Function.ASPX_Inc_MD5.m_l2Power = Value
		End Set
	End Property


	Public Property SytavexLangText() As Object
		Get
			' Pass-through to ASPX_Function.ASPX_Inc_Language; the page holds no language text of
			' its own here.
			SytavexLangText = ASPX_Function.ASPX_Inc_Language.SytavexLangText
		End Get
		Set(ByVal Value As Object)
			ASPX_Function.ASPX_Inc_Language.SytavexLangText = Value
		End Set
	End Property


	Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
		' Both arguments are forwarded ByRef to ASPX_Function, so if the helper also takes them
		' ByRef, any assignment it makes reaches the caller's variables.
		ASPX_Function.ReturnMsgBox(message, gourl)
	End Sub


	Public Sub ReturnMsgBoxB2(ByRef message)
		ASPX_Function.ReturnMsgBoxB2(message)
	End Sub


	Public Sub ReturnMsgBoxB3(ByRef message)
		ASPX_Function.ReturnMsgBoxB3(message)
	End Sub


	Public Sub ReturnMsgBoxB4(ByRef message)
		ASPX_Function.ReturnMsgBoxB4(message)
	End Sub


	Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
		' The seven MD5 round steps below are forwarded ByRef; if the helper assigns to a, the
		' updated state reaches this method's caller through the same reference.
		ASPX_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
	End Sub


	Public Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
		ASPX_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
	End Sub


	Public Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
		ASPX_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
	End Sub


	Public Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
		ASPX_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
	End Sub


	Public Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
		SendMyMail = ASPX_Function.SendMyMail(mailsend, tomail, title, content)
	End Function


	Public Function LShift(ByRef lValue, ByRef iShiftBits)
		LShift = ASPX_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
	End Function


	Public Function RShift(ByRef lValue, ByRef iShiftBits)
		RShift = ASPX_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
	End Function


	Public Function RotateLeft(ByRef lValue, ByRef iShiftBits)
		RotateLeft = ASPX_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
	End Function


	Public Function AddUnsigned(ByRef lX, ByRef lY)
		AddUnsigned = ASPX_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
	End Function


	Public Function md5_F(ByRef x, ByRef y, ByRef z)
		md5_F = ASPX_Function.ASPX_Inc_MD5.md5_F(x, y, z)
	End Function


	Public Function md5_G(ByRef x, ByRef y, ByRef z)
		md5_G = ASPX_Function.ASPX_Inc_MD5.md5_G(x, y, z)
	End Function


	Public Function md5_H(ByRef x, ByRef y, ByRef z)
		md5_H = ASPX_Function.ASPX_Inc_MD5.md5_H(x, y, z)
	End Function


	Public Function md5_I(ByRef x, ByRef y, ByRef z)
		md5_I = ASPX_Function.ASPX_Inc_MD5.md5_I(x, y, z)
	End Function


	Public Function ConvertToWordArray(ByRef sMessage)
		ConvertToWordArray = ASPX_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
	End Function


	Public Function WordToHex(ByRef lValue)
		WordToHex = ASPX_Function.ASPX_Inc_MD5.WordToHex(lValue)
	End Function


	''' <summary>
	''' Both arguments go unchanged to ASPX_Inc_MD5.MD5, and its result is returned as Object.
	''' </summary>
	Public Function MD5(ByRef sMessage, ByRef stype)
		MD5 = ASPX_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
	End Function


	Public Function InStrCheck(ByVal cValue, ByVal iValue)
		' The checks from here to CheckIsValue take ByVal arguments, so the helper cannot change
		' the caller's variables through them.
		InStrCheck = ASPX_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
	End Function


	Public Function CheckRadio(ByVal sValue, ByVal cValue)
		CheckRadio = ASPX_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
	End Function


	Public Function MCheckRadio(ByVal sValue, ByVal cValue)
		MCheckRadio = ASPX_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
	End Function


	Public Function CheckSelect(ByVal sValue, ByVal cValue)
		CheckSelect = ASPX_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
	End Function


	Public Function CheckNull(ByVal sValue, ByVal cValue)
		CheckNull = ASPX_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
	End Function


	Public Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue)
		CheckIsNo = ASPX_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
	End Function


	Public Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue)
		CheckIsValue = ASPX_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
	End Function


	Public Function FormatDate(ByRef sTime, ByRef Types)
		FormatDate = ASPX_Function.ASPX_Inc_Function.FormatDate(sTime, Types)
	End Function


	Public Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
		DateToStr = ASPX_Function.ASPX_Inc_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
	End Function


	Public Function TitleSignIcon(ByVal tValue)
		TitleSignIcon = ASPX_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
	End Function


	Public Function DiffDay(ByRef sTime)
		DiffDay = ASPX_Function.ASPX_Inc_Function.DiffDay(sTime)
	End Function


	Public Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
		IsNewIcon = ASPX_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
	End Function


	Public Function MyState(ByRef s)
		MyState = ASPX_Function.ASPX_Inc_Function.MyState(s)
	End Function


	Public Function FilterBadWord(ByRef c, ByRef b)
		FilterBadWord = ASPX_Function.ASPX_Inc_Function.FilterBadWord(c, b)
	End Function


	Public Function StopBadWord(ByRef c, ByRef b)
		StopBadWord = ASPX_Function.ASPX_Inc_Function.StopBadWord(c, b)
	End Function


	Public Function StopReg(ByRef c, ByRef b)
		StopReg = ASPX_Function.ASPX_Inc_Function.StopReg(c, b)
	End Function


	Public Function htmlencode2(ByRef Sytavex_Net_Str)
		htmlencode2 = ASPX_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
	End Function


	''' <summary>
	''' Like the other text helpers, cutStr forwards unchanged to ASPX_Function.ASPX_Inc_Function
	''' and returns its result.
	''' </summary>
	Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
		cutStr = ASPX_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
	End Function
	'#endregion

End Class
