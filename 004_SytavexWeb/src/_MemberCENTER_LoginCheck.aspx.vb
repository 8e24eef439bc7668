' Handles the member sign-in form post. Page_Load makes the page its own host object, builds the
' _Conn and _Function helpers around that host, and then runs Sytavex_Net_Page_Init. That method
' checks the posted name and password against Sytavex_Member; on success it writes the member
' cookie, updates the login statistics and redirects to Index.aspx. The helpers must exist before
' Page_Init runs, because its Conn, MD5 and ReturnMsgBox calls all forward to them. Most other
' members are pass-throughs that expose the helpers' connection, MD5, message and formatting
' routines on the page, and the many Lang and configuration fields are public slots that nothing
' in this class assigns.
Partial Public Class _MemberCENTER_LoginCheck
	Inherits System.Web.UI.Page
	Public Sytavex_Net_Host_Class_Object
	Public UserID
	Public UserPW
	Public LoginIP
	Public LoginT
	Public Sytavex_Net_Action
	Public Rs
	Public Sql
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
	Public ASPX_Conn As _Conn
	Public ASPX_Function As _Function
	''' <summary>
	''' Creates both helpers and gives each the host object before calling its own init, so
	''' Sytavex_Net_Host_Class_Object must already be set, as Page_Load does. The Conn, MD5 and
	''' message wrappers below dereference ASPX_Conn or ASPX_Function and fail until this has run.
	''' </summary>
	Public Sub Sytavex_Net_InitIncludeFiles()
		ASPX_Conn = New _Conn
		ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
		ASPX_Conn.Sytavex_Net_InitIncludeFiles()
		ASPX_Function = New _Function
		ASPX_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
		ASPX_Function.Sytavex_Net_InitIncludeFiles()
	End Sub
	''' <summary>
	''' Unloads each helper and then drops the reference, so every wrapper below stops working after
	''' this call.
	''' </summary>
	Public Sub Sytavex_Net_UnloadIncludeFiles()
		ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Conn = Nothing
		ASPX_Function.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Function = Nothing
	End Sub
	'会员登录: 会员设置未锁定登录(Sytavex_MemberConfig.IsLock), 名称与密码相符, 已审核且未锁定时写入会员 Cookie(编号, 名称, 密码的 MD5), 记下登录次数, 时间与 IP 后进入会员中心
	Public Sub Sytavex_Net_Page_Init()
		' Helper page-init runs before any database work, since Conn at the next step reads
		' ASPX_Conn.Conn.
		ASPX_Conn.Sytavex_Net_Page_Init()
		ASPX_Function.Sytavex_Net_Page_Init()
		' Appending "" turns a missing form field into an empty string. The name is trimmed but
		' the password is not, so spaces in a password still count.
		UserID = Trim(Request.Form("UserID") & "")
		UserPW = CStr(Request.Form("UserPW") & "")
		' REMOTE_ADDR is the address of the direct peer of the connection; it is stored later as
		' LastLoginIP.
		LoginIP = Request.ServerVariables("REMOTE_ADDR")
		LoginT = Now()
		' Reads the first column of the first config row. A Null or non-numeric value becomes
		' Val("") or Val("abc"), which is 0, so it is treated as unlocked; "1" blocks all
		' sign-ins.
		If Val(Conn.Execute("select IsLock from Sytavex_MemberConfig")(0) & "") <> 0 Then ReturnMsgBox("Member sign-in is locked at present.", "Login.aspx")
		Dim cmd = CreateObject("ADODB.Command")
		cmd.ActiveConnection = Conn
		cmd.CommandText = "select ID,UserName,PassWord,IsCheck,IsLock from Sytavex_Member where UserName=? and PassWord=?"
		cmd.Parameters.Append(cmd.CreateParameter("name", 202, 1, 50, UserID))
		' The password is never compared in clear: its MD5 from the helper is matched against the
		' stored PassWord column, so both must use the same digest form.
		cmd.Parameters.Append(cmd.CreateParameter("pass", 202, 1, 50, MD5(UserPW, 32)))
		Rs = cmd.Execute()
		' The query runs even for empty input, and VB's Or does not short-circuit, so all three
		' tests are evaluated. An empty name or password is refused even if some row happens to
		' match.
		If UserID = "" Or UserPW = "" Or Rs.EOF Then ReturnMsgBox("Wrong user name or password.", "Login.aspx")
		' Each account check reads a column of the matched row, so it must come after the EOF test
		' above. A Null or 0 IsCheck counts as not yet approved.
		If Val(Rs("IsCheck") & "") = 0 Then ReturnMsgBox("Your account waits for the administrator's approval.", "Login.aspx")
		If Val(Rs("IsLock") & "") <> 0 Then ReturnMsgBox("Your account is locked.", "Login.aspx")
		Dim ID = Rs("ID")
		' The cookie is named from cookiepublicname plus "_Member"; with "abc" it becomes
		' "abc_Member", holding the UserID, UserName and PassWord subkeys. No Expires is set, so
		' it is a session cookie.
		Response.Cookies(Sytavex_Net_SysPara.cookiepublicname & "_Member")("UserID") = ID
		Response.Cookies(Sytavex_Net_SysPara.cookiepublicname & "_Member")("UserName") = Rs("UserName")
		' The stored digest is written, which is the same value the query matched on, not the
		' posted password.
		Response.Cookies(Sytavex_Net_SysPara.cookiepublicname & "_Member")("PassWord") = Rs("PassWord")
		' The record set is closed before a second command is issued on the same connection.
		Rs.Close()
		cmd = CreateObject("ADODB.Command")
		cmd.ActiveConnection = Conn
		' LoginTimes is incremented inside the SQL, so no earlier read of the count is needed. The
		' row is chosen by the ID taken from the matched record.
		cmd.CommandText = "update Sytavex_Member set LoginTimes=LoginTimes+1,LastLoginTime=?,LastLoginIP=? where ID=?"
		' ADO type code 7 carries the date from Now(), captured at the start of the request on the
		' server clock; 202 is a text code and 3 an integer code, and 1 marks each as an input.
		cmd.Parameters.Append(cmd.CreateParameter("time", 7, 1, 8, LoginT))
		cmd.Parameters.Append(cmd.CreateParameter("ip", 202, 1, 50, LoginIP))
		cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, ID))
		cmd.Execute()
		' Redirect(url) ends the response, so nothing after the login path runs.
		Response.Redirect("Index.aspx")
	End Sub
	Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' The page must be stored as host before the next call, because InitIncludeFiles passes
		' this value to both helpers.
		Sytavex_Net_Host_Class_Object = Me
		Sytavex_Net_InitIncludeFiles()
		Sytavex_Net_Page_Init()
	End Sub
	''' <summary>
	''' Conn, ConnStr and DB store nothing on the page; reads and writes go straight to ASPX_Conn,
	''' so they share its state.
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
	Public Function CloseConn()
		Return ASPX_Conn.CloseConn()
	End Function
	Public Function CloseRs()
		Return ASPX_Conn.CloseRs()
	End Function
	''' <summary>
	''' Each CE_ and Charsetutf8 property rereads appSettings by key on every access and yields
	''' Nothing when the key is absent.
	''' </summary>
	Public Shared ReadOnly Property CE_Conn()
		Get
			Return System.Configuration.ConfigurationSettings.AppSettings("CE_Conn")
		End Get
	End Property
	Public Shared ReadOnly Property CE_RS()
		Get
			Return System.Configuration.ConfigurationSettings.AppSettings("CE_RS")
		End Get
	End Property
	Public Shared ReadOnly Property CE_FSO()
		Get
			Return System.Configuration.ConfigurationSettings.AppSettings("CE_FSO")
		End Get
	End Property
	Public Shared ReadOnly Property CE_HTTP()
		Get
			Return System.Configuration.ConfigurationSettings.AppSettings("CE_HTTP")
		End Get
	End Property
	Public Shared ReadOnly Property Charsetutf8()
		Get
			Return System.Configuration.ConfigurationSettings.AppSettings("Charsetutf8")
		End Get
	End Property
	''' <summary>
	''' Fixed sizes, consistent with each other: 8 bits times 4 bytes gives the 32 of
	''' BITS_TO_A_WORD.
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
	''' <summary>
	''' m_lOnBits and m_l2Power live in the MD5 helper; setting them here changes the tables that
	''' MD5 uses.
	''' </summary>
	Public Property m_lOnBits()
		Get
			Return ASPX_Function.ASPX_Inc_MD5.m_lOnBits
		End Get
		Set(ByVal value)
			ASPX_Function.ASPX_Inc_MD5.m_lOnBits = value
		End Set
	End Property
	Public Property m_l2Power()
		Get
			Return ASPX_Function.ASPX_Inc_MD5.m_l2Power
		End Get
		Set(ByVal value)
			ASPX_Function.ASPX_Inc_MD5.m_l2Power = value
		End Set
	End Property
	Public Property SytavexLangText()
		Get
			Return ASPX_Function.ASPX_Inc_Language.SytavexLangText
		End Get
		Set(ByVal value)
			ASPX_Function.ASPX_Inc_Language.SytavexLangText = value
		End Set
	End Property
	''' <summary>
	''' ByRef arguments are forwarded ByRef, so any change the helper makes to message or gourl
	''' reaches the caller.
	''' </summary>
	Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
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

	''' <summary>
	''' The four md5 round routines take a ByRef and pass it on ByRef, so the updated a from the
	''' helper returns to the caller.
	''' </summary>
	Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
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
		Return ASPX_Function.SendMyMail(mailsend, tomail, title, content)
	End Function
	Public Function LShift(ByRef lValue, ByRef iShiftBits)
		Return ASPX_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
	End Function
	Public Function RShift(ByRef lValue, ByRef iShiftBits)
		Return ASPX_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
	End Function
	Public Function RotateLeft(ByRef lValue, ByRef iShiftBits)
		Return ASPX_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
	End Function
	Public Function AddUnsigned(ByRef lX, ByRef lY)
		Return ASPX_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
	End Function
	Public Function md5_F(ByRef x, ByRef y, ByRef z)
		Return ASPX_Function.ASPX_Inc_MD5.md5_F(x, y, z)
	End Function
	Public Function md5_G(ByRef x, ByRef y, ByRef z)
		Return ASPX_Function.ASPX_Inc_MD5.md5_G(x, y, z)
	End Function
	Public Function md5_H(ByRef x, ByRef y, ByRef z)
		Return ASPX_Function.ASPX_Inc_MD5.md5_H(x, y, z)
	End Function
	Public Function md5_I(ByRef x, ByRef y, ByRef z)
		Return ASPX_Function.ASPX_Inc_MD5.md5_I(x, y, z)
	End Function
	Public Function ConvertToWordArray(ByRef sMessage)
		Return ASPX_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
	End Function
	Public Function WordToHex(ByRef lValue)
		Return ASPX_Function.ASPX_Inc_MD5.WordToHex(lValue)
	End Function
	''' <summary>
	''' This is the digest used by the login check; the second argument is passed through unchanged
	''' to the helper.
	''' </summary>
	Public Function MD5(ByRef sMessage, ByRef stype)
		Return ASPX_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
	End Function

	''' <summary>
	''' From here on, each routine forwards to ASPX_Inc_Function. ByVal arguments keep the helper
	''' from altering the caller's variables, while the later ByRef ones do not.
	''' </summary>
	Public Function InStrCheck(ByVal cValue, ByVal iValue)
		Return ASPX_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
	End Function
	Public Function CheckRadio(ByVal sValue, ByVal cValue)
		Return ASPX_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
	End Function
	Public Function MCheckRadio(ByVal sValue, ByVal cValue)
		Return ASPX_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
	End Function
	Public Function CheckSelect(ByVal sValue, ByVal cValue)
		Return ASPX_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
	End Function
	Public Function CheckNull(ByVal sValue, ByVal cValue)
		Return ASPX_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
	End Function
	Public Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue)
		Return ASPX_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
	End Function
	Public Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue)
		Return ASPX_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
	End Function
	Public Function FormatDate(ByRef sTime, ByRef Types)
		Return ASPX_Function.ASPX_Inc_Function.FormatDate(sTime, Types)
	End Function
	Public Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
		Return ASPX_Function.ASPX_Inc_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
	End Function
	Public Function TitleSignIcon(ByVal tValue)
		Return ASPX_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
	End Function
	Public Function DiffDay(ByRef sTime)
		Return ASPX_Function.ASPX_Inc_Function.DiffDay(sTime)
	End Function
	Public Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
		Return ASPX_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
	End Function
	Public Function MyState(ByRef s)
		Return ASPX_Function.ASPX_Inc_Function.MyState(s)
	End Function
	Public Function FilterBadWord(ByRef c, ByRef b)
		Return ASPX_Function.ASPX_Inc_Function.FilterBadWord(c, b)
	End Function
	Public Function StopBadWord(ByRef c, ByRef b)
		Return ASPX_Function.ASPX_Inc_Function.StopBadWord(c, b)
	End Function
	Public Function StopReg(ByRef c, ByRef b)
		Return ASPX_Function.ASPX_Inc_Function.StopReg(c, b)
	End Function
	''' <summary>
	''' The string is passed ByRef to the helper, so htmlencode2 and cutStr can change the caller's
	''' variable as well as returning a result.
	''' </summary>
	Public Function htmlencode2(ByRef Sytavex_Net_Str)
		Return ASPX_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
	End Function
	Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
		Return ASPX_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
	End Function
End Class
