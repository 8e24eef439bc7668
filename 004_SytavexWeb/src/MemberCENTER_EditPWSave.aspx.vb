' Handles the post of a member password-change form. Page_Load stores the page as the host object,
' builds the _Conn and _Function helpers, then runs Sytavex_Net_Page_Init. That method checks the
' posted user name and old password against Sytavex_Member, writes the new hash and refreshes the
' member cookie. The rest of the class forwards properties and calls to those two helpers, so
' Conn, MD5 and ReturnMsgBox work only after Sytavex_Net_InitIncludeFiles has run and before
' Sytavex_Net_UnloadIncludeFiles. Both database statements use positional ADODB parameters rather
' than building SQL from input.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Partial Public Class _MemberCENTER_EditPWSave
	Inherits System.Web.UI.Page
''' <summary>
''' Set to Me in Page_Load and copied into each helper during init, so the helpers can reach back
''' into this page; it must be set before Sytavex_Net_InitIncludeFiles runs.
''' </summary>
Public Sytavex_Net_Host_Class_Object
'总变量调用类--Start
Public rs
Public sql
''' <summary>
''' Holds the posted login name, not the numeric key: it is matched against the UserName column and
''' later written to the cookie's UserName entry, while the numeric ID comes from the query.
''' </summary>
Public UserID
''' <summary>
''' Raw old password; only its MD5 form is sent to the database.
''' </summary>
Public OldUserPW
Public UserPW
'总变量调用类--End
'全局设置--Start
Public IsSqlDataBase
''' <summary>
''' Fields declared without an As clause are typed Object, so values stored in them are late-bound.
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
'自定义编辑器所有语言
Public SytavexLanguage
Public LangSkinResult
Public LangSkinMessage
Public LangRunSubErr
Public LangBarMessage
Public LangSource
Public LangAuthor
Public LangPreNextNo
Public LangInfoPre
Public LangInfoNext
Public LangProPre
Public LangProNext
Public LangNothing
Public LangUserName
Public LangPassword
Public LangMemberReg
Public LangSearchHigh
Public LangSearchLow
Public LangSearchNumber
Public LangSelectDefault
Public LangSelectClass
Public LangSearchInfo
Public LangSearchPro
Public LangSInfoDefault
Public LangSProDefault
Public LangSearchErr
Public LangSearchAdv
Public LangSAdvIntro
Public LangSystemErr
Public LangSystemMsg
Public LangTrueName
Public LangGender
Public LangBirthday
Public LangIDNum
Public LangMarry
Public LangMarryNo
Public LangMarryYes
Public LangHeight
Public LangHeightUnit
Public LangLocation
Public LangWorkYear
Public LangEnLevel
Public LangNormal
Public LangGood
Public LangVeryGood
Public LangEnClass
Public LangEnClassRem
Public LangLanguage
Public LangPCLevel
Public LangEduLevel
Public LangEdu1
Public LangEdu2
Public LangEdu3
Public LangEdu4
Public LangEdu5
Public LangEdu6
Public LangEduIntro
Public LangWorkIntro
Public LangSpecial
Public LangJobFunction
Public LangSalary
Public LangSalaryRem
Public LangAvaliDay
Public LangAvaliDay1
Public LangAvaliDay2
Public LangAvaliDay3
Public LangAvaliDay4
Public LangAvaliDay5
Public LangAvaliDay6
Public LangSelfIntro
Public LangMale
Public LangFemale
Public LangAge
Public LangMobile
Public LangTel
Public LangEmail
Public LangQQ
Public LangMSN
Public LangIndustry
Public LangPosition
Public LangCompany
Public LangAddress
Public LangPostCode
Public LangHttp
Public LangTitle
Public LangContent
Public LangIsMasterShow
Public LangYes
Public LangNo
Public LangReset
Public LangSubmit
Public LangVoteSubmit
Public LangVoteView
Public LangVoteViewBtn
Public LangCodeID
Public LangPrice
Public LangMPrice
Public LangDetail
Public LangOrder
Public LangSPrice
Public LangRMB
Public LangPageFirst
Public LangPagePrev
Public LangPageNext
Public LangPageLast
Public LangPageTotal
Public LangPageUnit
Public LangPageCount
Public LangJobSalary
Public LangJobDetail
Public LangJobName
Public LangJobNum
Public LangJobZone
Public LangJobEnd
Public LangJobStart
Public LangJobManage
Public LangApplyName
Public LangApply
Public LangdownNum
Public LangdownFile
Public LangProCode
Public LangClickSelect
Public LangNavHome
Public LangMailSubmit
Public LangMailCancel
Public LangMailValue
Public LangVCodeName
Public LangVCode
Public LangVCodeTitle
Public LangFeedProName
Public LangFeedProNum
Public LangFeedBoxMsg
'全局设置--End

'调用数据库连接函数和公共函数
	Public ASPX_Conn As _Conn
	''' <summary>
	''' Both helpers are created in Sytavex_Net_InitIncludeFiles; each instance wrapper below
	''' dereferences one of them, so calling such a wrapper before init throws
	''' NullReferenceException.
	''' </summary>
	Public ASPX_Function As _Function

	'初始加载类
	Public Sub Sytavex_Net_InitIncludeFiles()
		ASPX_Conn = New _Conn
		' The host object is assigned before each helper's own init call, so that init can already
		' use it; _Conn is set up before _Function.
		ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
		ASPX_Conn.Sytavex_Net_InitIncludeFiles
		ASPX_Function = New _Function
		ASPX_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
		ASPX_Function.Sytavex_Net_InitIncludeFiles
	End Sub

	'释放加载类
	Public Sub Sytavex_Net_UnloadIncludeFiles()
		' Needs a prior Sytavex_Net_InitIncludeFiles. Both fields are set to Nothing here, so a
		' second call, or a call before init, throws NullReferenceException.
		ASPX_Conn.Sytavex_Net_UnloadIncludeFiles
		ASPX_Conn = Nothing
		ASPX_Function.Sytavex_Net_UnloadIncludeFiles
		ASPX_Function = Nothing
	End Sub

	'修改密码保存: 名称与原密码相符时换为新密码, 会员 Cookie 中的密码随之更新
	Public Sub Sytavex_Net_Page_Init()
		' The helpers' page-level setup runs before any use of Conn below.
		ASPX_Conn.Sytavex_Net_Page_Init()
		ASPX_Function.Sytavex_Net_Page_Init()
		' Appending "" turns a missing form field into an empty string; only the user name is
		' trimmed, so spaces in passwords are kept and hashed.
		UserID = Trim(Request.Form("UserID") & "")
		OldUserPW = CStr(Request.Form("OldUserPW") & "")
		UserPW = CStr(Request.Form("UserPW") & "")
		' Only an empty new password is checked here; an empty old password still goes to the
		' lookup and fails unless a stored hash matches its MD5 form.
		If UserPW = "" Then ReturnMsgBox("Please enter the new password.", "")
		Dim cmd = CreateObject("ADODB.Command"), ID
		cmd.ActiveConnection = Conn
		' The ? markers are filled by position, so the two Append calls must stay in this order.
		cmd.CommandText = "select ID from Sytavex_Member where UserName=? and PassWord=?"
		' 202 is adVarWChar and 1 is adParamInput; 50 is the parameter size given to the provider.
		cmd.Parameters.Append(cmd.CreateParameter("name", 202, 1, 50, UserID))
		' The stored password is compared in hashed form, so the column must hold MD5(…, 32)
		' output for a match; the update below writes the same form so later checks keep working.
		cmd.Parameters.Append(cmd.CreateParameter("pass", 202, 1, 50, MD5(OldUserPW, 32)))
		rs = cmd.Execute()
		' No row means the name and old-password hash did not match together, for example a
		' correct name with a wrong old password.
		If rs.EOF Then ReturnMsgBox("The old password is wrong.", "")
		' The row's key is used for the update rather than the name, so only that one member row
		' changes.
		ID = rs("ID")
		rs.Close()
		' A fresh Command is created so the two parameters from the lookup are not carried into
		' the update.
		cmd = CreateObject("ADODB.Command")
		cmd.ActiveConnection = Conn
		cmd.CommandText = "update Sytavex_Member set PassWord=? where ID=?"
		cmd.Parameters.Append(cmd.CreateParameter("pass", 202, 1, 50, MD5(UserPW, 32)))
		' 3 is adInteger with size 4, matching the integer key read from the lookup; it fills the
		' second ?, the one in the WHERE clause.
		cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, ID))
		cmd.Execute()
		' All three cookie values are rewritten, so the cookie's password entry matches the hash
		' now stored in the table.
		Response.Cookies(Sytavex_Net_SysPara.cookiepublicname & "_Member")("UserID") = ID
		Response.Cookies(Sytavex_Net_SysPara.cookiepublicname & "_Member")("UserName") = UserID
		Response.Cookies(Sytavex_Net_SysPara.cookiepublicname & "_Member")("PassWord") = MD5(UserPW, 32)
		' Success sends the user on to Member.aspx; the error calls above pass an empty target.
		ReturnMsgBox("Your password is changed.", "Member.aspx")
	End Sub
	Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
		'初始加载类及前台公共函数
		Sytavex_Net_Host_Class_Object = Me
		' Order matters: the host must be set before the helpers copy it, and init must precede
		' Sytavex_Net_Page_Init, which calls into both helpers.
		Sytavex_Net_InitIncludeFiles()
		Sytavex_Net_Page_Init()
	End Sub

	'连接数据库
	Public Property Conn()
		Get
			' Conn, ConnStr and DB keep no state here; reads and writes go straight to the _Conn
			' helper, so the commands in Sytavex_Net_Page_Init use that helper's connection.
			Conn = ASPX_Conn.Conn
		End Get
		Set(value)
			ASPX_Conn.Conn = value
		End Set
	End Property

	Public Property ConnStr()
		Get
			ConnStr = ASPX_Conn.ConnStr
		End Get
		Set(value)
			ASPX_Conn.ConnStr = value
		End Set
	End Property

	Public Property DB()
		Get
			DB = ASPX_Conn.DB
		End Get
		Set(value)
			ASPX_Conn.DB = value
		End Set
	End Property

	Public Function CloseConn
		' Returns whatever _Conn's CloseConn returns; CloseRs below works the same way.
		CloseConn = ASPX_Conn.CloseConn
	End Function

	Public Function CloseRs
		CloseRs = ASPX_Conn.CloseRs
	End Function

	Public Shared ReadOnly Property CE_Conn()
		Get
			' These Shared properties return an empty string and don't touch the helpers, so they
			' can be read before init.
			CE_Conn = ""
		End Get
	End Property

	Public Shared ReadOnly Property CE_RS()
		Get
			CE_RS = ""
		End Get
	End Property

	Public Shared ReadOnly Property CE_FSO()
		Get
			CE_FSO = ""
		End Get
	End Property

	Public Shared ReadOnly Property CE_HTTP()
		Get
			CE_HTTP = ""
		End Get
	End Property

	Public Shared ReadOnly Property Charsetutf8()
		Get
			Charsetutf8 = ""
		End Get
	End Property

	'MD5类
	Public Shared ReadOnly Property BITS_TO_A_BYTE()
		Get
			' 8 bits per byte times 4 bytes per word gives the 32 bits per word returned below.
			BITS_TO_A_BYTE = 8
		End Get
	End Property

	Public Shared ReadOnly Property BYTES_TO_A_WORD()
		Get
			BYTES_TO_A_WORD = 4
		End Get
	End Property

	Public Shared ReadOnly Property BITS_TO_A_WORD()
		Get
			BITS_TO_A_WORD = 32
		End Get
	End Property

	Public Property m_lOnBits()
		Get
			' The MD5 tables live on the ASPX_Inc_MD5 helper; reading or assigning here reads or
			' changes that helper's value.
			m_lOnBits = ASPX_Function.ASPX_Inc_MD5.m_lOnBits
		End Get
		Set
			ASPX_Function.ASPX_Inc_MD5.m_lOnBits = value
		End Set
	End Property

	Public Property m_l2Power()
		Get
			m_l2Power = ASPX_Function.ASPX_Inc_MD5.m_l2Power
		End Get
		Set
			ASPX_Function.ASPX_Inc_MD5.m_l2Power = value
		End Set
	End Property

	'定义关键只能的值
	Public Property SytavexLangText()
		Get
			' Reads and writes go to the ASPX_Inc_Language helper, so a value set here is what
			' that helper sees.
			SytavexLangText = ASPX_Function.ASPX_Inc_Language.SytavexLangText
		End Get
		Set
			ASPX_Function.ASPX_Inc_Language.SytavexLangText = value
		End Set
	End Property

	'返回上一页信息
	Public Sub ReturnMsgBox(ByRef  message, ByRef  gourl)
		' Message and target are passed through unchanged; the B2 to B4 variants below take only a
		' message.
		ASPX_Function.ReturnMsgBox(message, gourl)
	End Sub

	Public Sub ReturnMsgBoxB2(ByRef  message)
		ASPX_Function.ReturnMsgBoxB2(message)
	End Sub

	Public Sub ReturnMsgBoxB3(ByRef  message)
		ASPX_Function.ReturnMsgBoxB3(message)
	End Sub

	Public Sub ReturnMsgBoxB4(ByRef  message)
		ASPX_Function.ReturnMsgBoxB4(message)
	End Sub

	Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
		' The wrapper passes a to ac ByRef, so if the helper's parameters are ByRef as well, its
		' changes to them reach the caller's variables.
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

	Public Function SendMyMail(ByRef  mailsend, ByRef  tomail, ByRef  title, ByRef  content)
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

	Public Function ConvertToWordArray(ByRef  sMessage)
		ConvertToWordArray = ASPX_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
	End Function

	Public Function WordToHex(ByRef  lValue)
		WordToHex = ASPX_Function.ASPX_Inc_MD5.WordToHex(lValue)
	End Function

	''' <summary>
	''' The only MD5 entry point this page calls; the round, shift and conversion wrappers around it
	''' forward each call to ASPX_Inc_MD5 unchanged.
	''' </summary>
	Public Function MD5(ByRef  sMessage, ByRef  stype)
		MD5 = ASPX_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
	End Function

	'checkForm函数
	Public Function InStrCheck(ByVal cValue, ByVal iValue)
		' These check functions take ByVal parameters, so the helper cannot change the caller's
		' variables through them.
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

	''' <summary>
	''' The date functions forward their ByRef arguments to ASPX_Inc_Function and return its result
	''' as is.
	''' </summary>
	Public Function FormatDate(ByRef  sTime, ByRef  Types)
		FormatDate = ASPX_Function.ASPX_Inc_Function.FormatDate(sTime, Types)
	End Function

	Public Function DateToStr(ByRef  Sytavex_Net_DateTime, ByRef  ShowType)
		DateToStr = ASPX_Function.ASPX_Inc_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
	End Function

	Public Function TitleSignIcon(ByVal tValue)
		TitleSignIcon = ASPX_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
	End Function

	Public Function DiffDay(ByRef  sTime)
		DiffDay = ASPX_Function.ASPX_Inc_Function.DiffDay(sTime)
	End Function

	Public Function IsNewIcon(ByRef  sTime, ByRef  sShow, ByRef  sDay)
		IsNewIcon = ASPX_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
	End Function

	Public Function MyState(ByRef  s)
		MyState = ASPX_Function.ASPX_Inc_Function.MyState(s)
	End Function

	''' <summary>
	''' The word filters forward both arguments to ASPX_Inc_Function and return its result
	''' unchanged.
	''' </summary>
	Public Function FilterBadWord(ByRef  c, ByRef  b)
		FilterBadWord = ASPX_Function.ASPX_Inc_Function.FilterBadWord(c, b)
	End Function

	Public Function StopBadWord(ByRef  c, ByRef  b)
		StopBadWord = ASPX_Function.ASPX_Inc_Function.StopBadWord(c, b)
	End Function

	Public Function StopReg(ByRef  c, ByRef  b)
		StopReg = ASPX_Function.ASPX_Inc_Function.StopReg(c, b)
	End Function

	Public Function htmlencode2(ByRef  Sytavex_Net_Str)
		htmlencode2 = ASPX_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
	End Function

	''' <summary>
	''' Forwards the string and the length to ASPX_Inc_Function and returns its result.
	''' </summary>
	Public Function cutStr(ByRef  Sytavex_Net_Str, ByRef  strlen)
		cutStr = ASPX_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
	End Function

End Class
