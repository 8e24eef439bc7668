' Handles a member-registration form post and adds the new member to Sytavex_Member. On load the
' page makes itself the host object, builds six helper objects and runs their Page_Init, then
' Sytavex_Net_Page_Init checks the form, looks up the name with a parameterized ADODB select,
' inserts the member row with an MD5 of the password, sends an optional welcome mail and redirects
' to RegOK.aspx. The rest of the class is pass-through properties and wrappers that forward to
' those helpers. The helpers are the page's only shared state, so Sytavex_Net_InitIncludeFiles
' must run before Page_Init or any forwarding member is used.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.OleDb
Imports System.Web
Imports System.Web.HttpServerUtility
Imports System.Web.UI
Imports System.Web.Mail
Imports System.Math
Imports Microsoft.VisualBasic.FileIO
Imports System.Security
Imports System.Security.Cryptography

Partial Public Class _MemberCENTER_RegSave : Inherits System.Web.UI.Page
	'程序变量申明
	Public Sytavex_Net_Host_Class_Object, Sytavex_Net_Action, rs, sql, mailtitle, mailbody, IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig, DataBaseName, ExtName, SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword, SytavexLanguage, LangSkinResult, LangSkinMessage, LangRunSubErr, LangBarMessage, LangSource, LangAuthor, LangPreNextNo, LangInfoPre, LangInfoNext, LangProPre, LangProNext, LangNothing, LangUserName, LangPassword, LangMemberReg, LangSearchHigh, LangSearchLow, LangSearchNumber, LangSelectDefault, LangSelectClass, LangSearchInfo, LangSearchPro, LangSInfoDefault, LangSProDefault, LangSearchErr, LangSearchAdv, LangSAdvIntro, LangSystemErr, LangSystemMsg, LangTrueName, LangGender, LangBirthday, LangIDNum, LangMarry, LangMarryNo, LangMarryYes, LangHeight, LangHeightUnit, LangLocation, LangWorkYear, LangEnLevel, LangNormal, LangGood, LangVeryGood, LangEnClass, LangEnClassRem, LangLanguage, LangPCLevel, LangEduLevel, LangEdu1, LangEdu2, LangEdu3, LangEdu4, LangEdu5, LangEdu6, LangEduIntro, LangWorkIntro, LangSpecial, LangJobFunction, LangSalary, LangSalaryRem, LangAvaliDay, LangAvaliDay1, LangAvaliDay2, LangAvaliDay3, LangAvaliDay4, LangAvaliDay5, LangAvaliDay6, LangSelfIntro, LangMale, LangFemale, LangAge, LangMobile, LangTel, LangEmail, LangQQ, LangMSN, LangIndustry, LangPosition, LangCompany, LangAddress, LangPostCode, LangHttp, LangTitle, LangContent, LangIsMasterShow, LangYes, LangNo, LangReset, LangSubmit, LangVoteSubmit, LangVoteView, LangVoteViewBtn, LangCodeID, LangPrice, LangMPrice, LangDetail, LangOrder, LangSPrice, LangRMB, LangPageFirst, LangPagePrev, LangPageNext, LangPageLast, LangPageTotal, LangPageUnit, LangPageCount, LangJobSalary, LangJobDetail, LangJobName, LangJobNum, LangJobZone, LangJobEnd, LangJobStart, LangJobManage, LangApplyName, LangApply, LangdownNum, LangdownFile, LangProCode, LangClickSelect, LangNavHome, LangMailSubmit, LangMailCancel, LangMailValue, LangVCodeName, LangVCode, LangVCodeTitle, LangFeedProName, LangFeedProNum, LangFeedBoxMsg
	''' <summary>
	''' These fields stay Nothing until Sytavex_Net_InitIncludeFiles runs. All instance
	''' properties and helper wrappers in this class read through them.
	''' </summary>
	Public ASPX_Conn As _Conn
	''' <summary>
	''' Besides its own methods, ASPX_Function holds the nested ASPX_Inc_MD5, ASPX_Inc_Language and
	''' ASPX_Inc_Function objects that many wrappers below reach through it. That makes these
	''' wrappers depend on this one field being set.
	''' </summary>
	Public ASPX_Function As _Function
	Public ASPX_Inc_ConfigMember As _Inc_ConfigMember
	Public ASPX_Inc_ConfigSetting As _Inc_ConfigSetting
	Public ASPX_Inc_ConfigMail As _Inc_ConfigMail
	Public ASPX_Inc_ConfigFilter As _Inc_ConfigFilter


	''' <summary>
	''' Creates the helpers in a fixed order: connection, functions, member, setting, mail, then
	''' filter config. Each helper gets the host reference before its own
	''' Sytavex_Net_InitIncludeFiles call, so that call already sees this page as its host. Calling
	''' this twice replaces every helper with a fresh one.
	''' </summary>
	Public Sub Sytavex_Net_InitIncludeFiles()
		'Include文件后继承方法
		ASPX_Conn = New _Conn()
		' Sytavex_Net_Host_Class_Object is an untyped public field. Page_Load sets it to Me just
		' before calling this sub, so every helper receives this page. If the sub were called
		' first, each helper would get Nothing.
		ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
		ASPX_Conn.Sytavex_Net_InitIncludeFiles()
		ASPX_Function = New _Function()
		ASPX_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
		ASPX_Function.Sytavex_Net_InitIncludeFiles()
		ASPX_Inc_ConfigMember = New _Inc_ConfigMember()
		ASPX_Inc_ConfigMember.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
		ASPX_Inc_ConfigMember.Sytavex_Net_InitIncludeFiles()
		ASPX_Inc_ConfigSetting = New _Inc_ConfigSetting()
		ASPX_Inc_ConfigSetting.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
		ASPX_Inc_ConfigSetting.Sytavex_Net_InitIncludeFiles()
		ASPX_Inc_ConfigMail = New _Inc_ConfigMail()
		ASPX_Inc_ConfigMail.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
		ASPX_Inc_ConfigMail.Sytavex_Net_InitIncludeFiles()
		ASPX_Inc_ConfigFilter = New _Inc_ConfigFilter()
		ASPX_Inc_ConfigFilter.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
		ASPX_Inc_ConfigFilter.Sytavex_Net_InitIncludeFiles()

	End Sub

	''' <summary>
	''' Unloads each helper and then clears its field, in the same order they were created. It needs
	''' Sytavex_Net_InitIncludeFiles to have run first, because calling a method on a field that is
	''' still Nothing throws a NullReferenceException.
	''' </summary>
	Public Sub Sytavex_Net_UnloadIncludeFiles()
		'Include文件前释放方法
		ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Conn = Nothing
		ASPX_Function.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Function = Nothing
		ASPX_Inc_ConfigMember.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Inc_ConfigMember = Nothing
		ASPX_Inc_ConfigSetting.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Inc_ConfigSetting = Nothing
		ASPX_Inc_ConfigMail.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Inc_ConfigMail = Nothing
		ASPX_Inc_ConfigFilter.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Inc_ConfigFilter = Nothing


	End Sub

	'注册保存: 检查注册是否开放, 名称(非空, 非保留名称, 未被注册), 两次密码一致及 E-mail; 会员设置 IsLogin 为 0 时帐号待审核, RegMail 为 1 时发送欢迎邮件
	Public Sub Sytavex_Net_Page_Init()
		' Helpers are page-initialised in creation order, before any field is read. IsReg,
		' IsLogin, RegMail, Nostr, SiteName and WelcomeInfo below all come from these helpers, so
		' reading them earlier would see whatever state they had before their Page_Init ran.
		ASPX_Conn.Sytavex_Net_Page_Init()
		ASPX_Function.Sytavex_Net_Page_Init()
		ASPX_Inc_ConfigMember.Sytavex_Net_Page_Init()
		ASPX_Inc_ConfigSetting.Sytavex_Net_Page_Init()
		ASPX_Inc_ConfigMail.Sytavex_Net_Page_Init()
		ASPX_Inc_ConfigFilter.Sytavex_Net_Page_Init()
		' Appending "" turns a missing form field (Nothing) into an empty string, so the Trim
		' calls and the comparisons below always get a string. The password is not trimmed, so
		' spaces at either end are part of it. cmd and f are untyped, late-bound variables.
		Dim UserName = Trim(Request.Form("UserName") & ""), PassWord = CStr(Request.Form("PassWord") & ""), Email = Trim(Request.Form("Email") & ""), cmd, f
		' Val of the config value plus "" makes an empty or non-numeric setting count as 0, which
		' is treated as closed. For example, "1" gives 1 and registration stays open, while "" or
		' "x" gives 0 and sends the user to Index.aspx.
		If Val(IsReg & "") = 0 Then ReturnMsgBox("Registration is closed.", "Index.aspx")
		' The checks run in a fixed order: closed registration, empty name or password, password
		' mismatch, empty e-mail, reserved name, then taken name. Each check passes its message to
		' ReturnMsgBox; an empty second argument is given for every check except the closed one.
		If UserName = "" Or PassWord = "" Then ReturnMsgBox("Please enter a user name and a password.", "")
		' The confirmation field is compared exactly as sent, with no Trim. For example, "abc "
		' and "abc" count as different.
		If PassWord <> Request.Form("PassWord2") & "" Then ReturnMsgBox("The two passwords differ.", "")
		If Email = "" Then ReturnMsgBox("Please enter your e-mail address.", "")
		' StopReg checks the name against the Nostr list from the filter config. This runs before
		' any database work, so a reserved name never reaches a query.
		If StopReg(UserName, Nostr) Then ReturnMsgBox("The name " & UserName & " may not be used.", "")
		' Builds a late-bound ADO Command on the shared connection. The "?" placeholders are
		' filled by position from the Parameters collection, so the user name is sent as a value
		' and never spliced into the SQL text.
		cmd = Interaction.CreateObject("ADODB.Command")
		cmd.ActiveConnection = Conn
		cmd.CommandText = "select ID from Sytavex_Member where UserName=?"
		' Uses the well-known ADO constants: 202 is adVarWChar, 1 is adParamInput, and 50 is the
		' declared size.
		cmd.Parameters.Append(cmd.CreateParameter("name", 202, 1, 50, UserName))
		rs = cmd.Execute()
		' Any matching row means the name is already registered. The lookup is an exact match on
		' UserName as the database compares it.
		If Not rs.EOF Then ReturnMsgBox("The name " & UserName & " is already taken.", "")
		' rs is a class-level field, so this recordset is closed here rather than left to the end
		' of the page.
		rs.Close()
		' A new Command is created instead of reusing the first one. The select's "name" parameter
		' would otherwise still be in the collection and shift every placeholder of the insert by
		' one.
		cmd = Interaction.CreateObject("ADODB.Command")
		cmd.ActiveConnection = Conn
		' There are 14 placeholders, bound strictly by position: UserName, PassWord, Gender and
		' IsCheck come first, then the ten looped fields. AddTime comes from the database's Now()
		' rather than the web server clock. Adding a column means adding its "?" and its Append in
		' the same position.
		cmd.CommandText = "insert into Sytavex_Member (UserName,PassWord,Gender,IsCheck,TrueName,Email,Tel,Mobile,QQ,MSN,Company,Address,PostCode,Http,AddTime) values (?,?,?,?,?,?,?,?,?,?,?,?,?,?,Now())"
		cmd.Parameters.Append(cmd.CreateParameter("name", 202, 1, 50, UserName))
		' Only the MD5 helper's output is stored, never the plain password. Any code that checks
		' this password must hash it through the same MD5 call with the same second argument, or
		' the values will not match.
		cmd.Parameters.Append(cmd.CreateParameter("pass", 202, 1, 50, MD5(PassWord, 32)))
		' Here 3 is adInteger with size 4. A missing or non-numeric Gender gives Val 0, so 0 is
		' stored. For example, "2" stores 2.
		cmd.Parameters.Append(cmd.CreateParameter("gender", 3, 1, 4, Val(Request.Form("Gender") & "")))
		' IsCheck is 0 only when IsLogin has a Val of 0; any other number gives 1. For example,
		' IsLogin "0" or "" stores 0, while "1" or "5" stores 1.
		cmd.Parameters.Append(cmd.CreateParameter("check", 3, 1, 4, IIf(Val(IsLogin & "") = 0, 0, 1)))
		' The list order must match the ten column names after IsCheck in the insert text. Each
		' parameter reads the form field of the same name, trimmed, with size 255. Email is
		' therefore read from the form again, in the same trimmed form as the Email variable.
		For Each f In Split("TrueName,Email,Tel,Mobile,QQ,MSN,Company,Address,PostCode,Http", ",")
			cmd.Parameters.Append(cmd.CreateParameter(f, 202, 1, 255, Trim(Request.Form(f) & "")))
		Next
		' The insert returns no rows, so its result is not kept.
		cmd.Execute()
		' The mail is sent only after the insert has run, and only when RegMail has a non-zero
		' Val. SiteName is passed as the sender argument and also used in the subject, and
		' WelcomeInfo from the member config is the body.
		If Val(RegMail & "") <> 0 Then SendMyMail(SiteName, Email, "Welcome to " & SiteName, WelcomeInfo)
		' Response.Redirect with one argument ends the current response, so this is the last step
		' of a successful registration.
		Response.Redirect("RegOK.aspx")
	End Sub
	Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
		If 0 = 0 Then
			' The page makes itself the host before building the helpers, because
			' Sytavex_Net_InitIncludeFiles copies this field into each one.
			Sytavex_Net_Host_Class_Object = Me
			Call Sytavex_Net_InitIncludeFiles()
		End If
		' Runs only after the helpers exist, since its first lines call into every one of them.
		Call Sytavex_Net_Page_Init()
	End Sub

	''' <summary>
	''' This is the shared connection that Page_Init assigns to each command's ActiveConnection.
	''' Setting it replaces the connection held by ASPX_Conn itself.
	''' </summary>
	Public Property Conn() As Object
		Get
			Return ASPX_Conn.Conn
		End Get
		Set(ByVal value As Object)
			ASPX_Conn.Conn = value
		End Set
	End Property

	Public Property ConnStr() As Object
		Get
			Return ASPX_Conn.ConnStr
		End Get
		Set(ByVal value As Object)
			ASPX_Conn.ConnStr = value
		End Set
	End Property

	Public Property DB() As Object
		Get
			Return ASPX_Conn.DB
		End Get
		Set(ByVal value As Object)
			ASPX_Conn.DB = value
		End Set
	End Property

	''' <summary>
	''' Forwards to the connection helper and returns whatever it returns.
	''' </summary>
	Public Function CloseConn()
		Return ASPX_Conn.CloseConn()
	End Function

	Public Function CloseRs()
		Return ASPX_Conn.CloseRs()
	End Function

	''' <summary>
	''' The CE_ properties are Shared constants that return fixed name strings. They can be read
	''' without an instance and without the helpers being initialised.
	''' </summary>
	Public Shared ReadOnly Property CE_Conn()
		Get
			Return "ASPX_Conn"
		End Get
	End Property

	Public Shared ReadOnly Property CE_RS()
		Get
			Return "ASPX_RS"
		End Get
	End Property

	Public Shared ReadOnly Property CE_FSO()
		Get
			Return "ASPX_FSO"
		End Get
	End Property

	Public Shared ReadOnly Property CE_HTTP()
		Get
			Return "ASPX_HTTP"
		End Get
	End Property

	''' <summary>
	''' A Shared constant, readable before the helpers exist.
	''' </summary>
	Public Shared ReadOnly Property Charsetutf8()
		Get
			Return "UTF-8"
		End Get
	End Property

	''' <summary>
	''' Together with the next two constants: 4 bytes per word times 8 bits per byte gives the 32
	''' returned by BITS_TO_A_WORD.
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
	''' Reads and writes reach two levels down, into ASPX_Function.ASPX_Inc_MD5, so ASPX_Function
	''' must be set and its MD5 object present.
	''' </summary>
	Public Property m_lOnBits() As Object
		Get
			Return ASPX_Function.ASPX_Inc_MD5.m_lOnBits
		End Get
		Set(ByVal value As Object)
			ASPX_Function.ASPX_Inc_MD5.m_lOnBits = value
		End Set
	End Property

	Public Property m_l2Power() As Object
		Get
			Return ASPX_Function.ASPX_Inc_MD5.m_l2Power
		End Get
		Set(ByVal value As Object)
			ASPX_Function.ASPX_Inc_MD5.m_l2Power = value
		End Set
	End Property

	''' <summary>
	''' Forwards to the language object nested in ASPX_Function.
	''' </summary>
	Public Property SytavexLangText() As Object
		Get
			Return ASPX_Function.ASPX_Inc_Language.SytavexLangText
		End Get
		Set(ByVal value As Object)
			ASPX_Function.ASPX_Inc_Language.SytavexLangText = value
		End Set
	End Property

	''' <summary>
	''' Page_Init passes string literals here, so the ByRef parameters receive temporary copies and
	''' nothing of the caller's changes.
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
	''' The round-step wrappers take every argument ByRef and forward it unchanged. If the helper
	''' also takes them ByRef, its writes to a, b, c or d land in the caller's own variables.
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

	''' <summary>
	''' Page_Init uses this for the welcome mail, passing SiteName as sender, the trimmed Email, a
	''' subject and WelcomeInfo. The result is returned but Page_Init ignores it.
	''' </summary>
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
	''' Page_Init calls this to hash the password before the insert.
	''' </summary>
	Public Function MD5(ByRef sMessage, ByRef stype)
		Return ASPX_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
	End Function

	''' <summary>
	''' The ASPX_Inc_Function wrappers take their arguments ByVal, so the helper cannot change the
	''' caller's variables through them.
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

	''' <summary>
	''' Page_Init calls this with the user name and Nostr; a True result blocks the registration.
	''' </summary>
	Public Function StopReg(ByRef c, ByRef b)
		Return ASPX_Function.ASPX_Inc_Function.StopReg(c, b)
	End Function

	Public Function htmlencode2(ByRef Sytavex_Net_Str)
		Return ASPX_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
	End Function

	Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
		Return ASPX_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
	End Function

	''' <summary>
	''' The member-config properties read and write the ASPX_Inc_ConfigMember helper's fields
	''' directly, so a value set here is what the helper itself sees.
	''' </summary>
	Public Property sqlmember() As Object
		Get
			Return ASPX_Inc_ConfigMember.sqlmember
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigMember.sqlmember = value
		End Set
	End Property

	Public Property rsmember() As Object
		Get
			Return ASPX_Inc_ConfigMember.rsmember
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigMember.rsmember = value
		End Set
	End Property

	Public Property cachememberdata() As Object
		Get
			Return ASPX_Inc_ConfigMember.cachememberdata
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigMember.cachememberdata = value
		End Set
	End Property

	Public Property TermTitle() As Object
		Get
			Return ASPX_Inc_ConfigMember.TermTitle
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigMember.TermTitle = value
		End Set
	End Property

	''' <summary>
	''' Sent as the body of the welcome mail when RegMail is non-zero.
	''' </summary>
	Public Property WelcomeInfo() As Object
		Get
			Return ASPX_Inc_ConfigMember.WelcomeInfo
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigMember.WelcomeInfo = value
		End Set
	End Property

	Public Property TermContent() As Object
		Get
			Return ASPX_Inc_ConfigMember.TermContent
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigMember.TermContent = value
		End Set
	End Property

	''' <summary>
	''' Page_Init turns this into a number with Val, where anything that yields 0 closes
	''' registration.
	''' </summary>
	Public Property IsReg() As Object
		Get
			Return ASPX_Inc_ConfigMember.IsReg
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigMember.IsReg = value
		End Set
	End Property

	''' <summary>
	''' A Val of 0 skips the welcome mail; any other number sends it.
	''' </summary>
	Public Property RegMail() As Object
		Get
			Return ASPX_Inc_ConfigMember.RegMail
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigMember.RegMail = value
		End Set
	End Property

	Public Property IsLock() As Object
		Get
			Return ASPX_Inc_ConfigMember.IsLock
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigMember.IsLock = value
		End Set
	End Property

	''' <summary>
	''' Decides the IsCheck value stored for a new member: 0 when its Val is 0, otherwise 1.
	''' </summary>
	Public Property IsLogin() As Object
		Get
			Return ASPX_Inc_ConfigMember.IsLogin
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigMember.IsLogin = value
		End Set
	End Property

	''' <summary>
	''' The site-setting properties forward to ASPX_Inc_ConfigSetting in the same read-through,
	''' write-through way.
	''' </summary>
	Public Property sqlsetting() As Object
		Get
			Return ASPX_Inc_ConfigSetting.sqlsetting
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.sqlsetting = value
		End Set
	End Property

	Public Property rssetting() As Object
		Get
			Return ASPX_Inc_ConfigSetting.rssetting
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.rssetting = value
		End Set
	End Property

	Public Property cachesysdata() As Object
		Get
			Return ASPX_Inc_ConfigSetting.cachesysdata
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.cachesysdata = value
		End Set
	End Property

	Public Property TemplateHtml() As Object
		Get
			Return ASPX_Inc_ConfigSetting.TemplateHtml
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.TemplateHtml = value
		End Set
	End Property

	Public Property FName() As Object
		Get
			Return ASPX_Inc_ConfigSetting.FName
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.FName = value
		End Set
	End Property

	Public Property MainMenuID() As Object
		Get
			Return ASPX_Inc_ConfigSetting.MainMenuID
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.MainMenuID = value
		End Set
	End Property

	''' <summary>
	''' Used both as the sender argument and inside the subject of the welcome mail.
	''' </summary>
	Public Property SiteName() As Object
		Get
			Return ASPX_Inc_ConfigSetting.SiteName
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.SiteName = value
		End Set
	End Property

	Public Property SiteIsClose() As Object
		Get
			Return ASPX_Inc_ConfigSetting.SiteIsClose
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.SiteIsClose = value
		End Set
	End Property

	Public Property CloseIntro() As Object
		Get
			Return ASPX_Inc_ConfigSetting.CloseIntro
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.CloseIntro = value
		End Set
	End Property

	Public Property CompanyName() As Object
		Get
			Return ASPX_Inc_ConfigSetting.CompanyName
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.CompanyName = value
		End Set
	End Property

	Public Property CreatTime() As Object
		Get
			Return ASPX_Inc_ConfigSetting.CreatTime
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.CreatTime = value
		End Set
	End Property

	Public Property SiteICP() As Object
		Get
			Return ASPX_Inc_ConfigSetting.SiteICP
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.SiteICP = value
		End Set
	End Property

	Public Property AdminMail() As Object
		Get
			Return ASPX_Inc_ConfigSetting.AdminMail
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.AdminMail = value
		End Set
	End Property

	Public Property HtmlPath() As Object
		Get
			Return ASPX_Inc_ConfigSetting.HtmlPath
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.HtmlPath = value
		End Set
	End Property

	Public Property FNExtName() As Object
		Get
			Return ASPX_Inc_ConfigSetting.FNExtName
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.FNExtName = value
		End Set
	End Property

	Public Property FNType() As Object
		Get
			Return ASPX_Inc_ConfigSetting.FNType
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.FNType = value
		End Set
	End Property

	Public Property ProFNType() As Object
		Get
			Return ASPX_Inc_ConfigSetting.ProFNType
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.ProFNType = value
		End Set
	End Property

	Public Property PerPageInfo() As Object
		Get
			Return ASPX_Inc_ConfigSetting.PerPageInfo
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.PerPageInfo = value
		End Set
	End Property

	Public Property PerPagePic() As Object
		Get
			Return ASPX_Inc_ConfigSetting.PerPagePic
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.PerPagePic = value
		End Set
	End Property

	Public Property PerPagePro() As Object
		Get
			Return ASPX_Inc_ConfigSetting.PerPagePro
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.PerPagePro = value
		End Set
	End Property

	Public Property PerPageShop() As Object
		Get
			Return ASPX_Inc_ConfigSetting.PerPageShop
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.PerPageShop = value
		End Set
	End Property

	Public Property PerPageDown() As Object
		Get
			Return ASPX_Inc_ConfigSetting.PerPageDown
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.PerPageDown = value
		End Set
	End Property

	Public Property PerPageJob() As Object
		Get
			Return ASPX_Inc_ConfigSetting.PerPageJob
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.PerPageJob = value
		End Set
	End Property

	Public Property NewIsClose() As Object
		Get
			Return ASPX_Inc_ConfigSetting.NewIsClose
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.NewIsClose = value
		End Set
	End Property

	Public Property NewDays() As Object
		Get
			Return ASPX_Inc_ConfigSetting.NewDays
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.NewDays = value
		End Set
	End Property

	Public Property SysSkinID() As Object
		Get
			Return ASPX_Inc_ConfigSetting.SysSkinID
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.SysSkinID = value
		End Set
	End Property

	Public Property CateJobID() As Object
		Get
			Return ASPX_Inc_ConfigSetting.CateJobID
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.CateJobID = value
		End Set
	End Property

	Public Property IndexTitle() As Object
		Get
			Return ASPX_Inc_ConfigSetting.IndexTitle
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.IndexTitle = value
		End Set
	End Property

	Public Property IndexFileName() As Object
		Get
			Return ASPX_Inc_ConfigSetting.IndexFileName
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.IndexFileName = value
		End Set
	End Property

	Public Property IndexKeywords() As Object
		Get
			Return ASPX_Inc_ConfigSetting.IndexKeywords
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.IndexKeywords = value
		End Set
	End Property

	Public Property IndexDescription() As Object
		Get
			Return ASPX_Inc_ConfigSetting.IndexDescription
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.IndexDescription = value
		End Set
	End Property

	Public Property SplitText() As Object
		Get
			Return ASPX_Inc_ConfigSetting.SplitText
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.SplitText = value
		End Set
	End Property

	Public Property rsskin() As Object
		Get
			Return ASPX_Inc_ConfigSetting.rsskin
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.rsskin = value
		End Set
	End Property

	Public Property sqlskin() As Object
		Get
			Return ASPX_Inc_ConfigSetting.sqlskin
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.sqlskin = value
		End Set
	End Property

	Public Property show_indextemplate() As Object
		Get
			Return ASPX_Inc_ConfigSetting.show_indextemplate
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.show_indextemplate = value
		End Set
	End Property

	Public Property show_cssjs() As Object
		Get
			Return ASPX_Inc_ConfigSetting.show_cssjs
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.show_cssjs = value
		End Set
	End Property

	Public Property show_header() As Object
		Get
			Return ASPX_Inc_ConfigSetting.show_header
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.show_header = value
		End Set
	End Property

	Public Property show_bottom() As Object
		Get
			Return ASPX_Inc_ConfigSetting.show_bottom
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.show_bottom = value
		End Set
	End Property

	Public Property show_searchtemplate() As Object
		Get
			Return ASPX_Inc_ConfigSetting.show_searchtemplate
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.show_searchtemplate = value
		End Set
	End Property

	Public Property show_sitemaptemplate() As Object
		Get
			Return ASPX_Inc_ConfigSetting.show_sitemaptemplate
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.show_sitemaptemplate = value
		End Set
	End Property

	Public Property dataskin() As Object
		Get
			Return ASPX_Inc_ConfigSetting.dataskin
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigSetting.dataskin = value
		End Set
	End Property

	''' <summary>
	''' The mail-config properties forward to ASPX_Inc_ConfigMail, the helper that holds the mail
	''' settings.
	''' </summary>
	Public Property sqlcmail() As Object
		Get
			Return ASPX_Inc_ConfigMail.sqlcmail
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigMail.sqlcmail = value
		End Set
	End Property

	Public Property rscmail() As Object
		Get
			Return ASPX_Inc_ConfigMail.rscmail
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigMail.rscmail = value
		End Set
	End Property

	Public Property cachemaildata() As Object
		Get
			Return ASPX_Inc_ConfigMail.cachemaildata
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigMail.cachemaildata = value
		End Set
	End Property

	Public Property MailObject() As Object
		Get
			Return ASPX_Inc_ConfigMail.MailObject
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigMail.MailObject = value
		End Set
	End Property

	Public Property MailServer() As Object
		Get
			Return ASPX_Inc_ConfigMail.MailServer
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigMail.MailServer = value
		End Set
	End Property

	Public Property MailName() As Object
		Get
			Return ASPX_Inc_ConfigMail.MailName
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigMail.MailName = value
		End Set
	End Property

	Public Property MailPassword() As Object
		Get
			Return ASPX_Inc_ConfigMail.MailPassword
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigMail.MailPassword = value
		End Set
	End Property

	Public Property MailAddress() As Object
		Get
			Return ASPX_Inc_ConfigMail.MailAddress
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigMail.MailAddress = value
		End Set
	End Property

	''' <summary>
	''' The filter properties forward to ASPX_Inc_ConfigFilter.
	''' </summary>
	Public Property sqlfilter() As Object
		Get
			Return ASPX_Inc_ConfigFilter.sqlfilter
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigFilter.sqlfilter = value
		End Set
	End Property

	Public Property rsfilter() As Object
		Get
			Return ASPX_Inc_ConfigFilter.rsfilter
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigFilter.rsfilter = value
		End Set
	End Property

	Public Property cachefilterdata() As Object
		Get
			Return ASPX_Inc_ConfigFilter.cachefilterdata
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigFilter.cachefilterdata = value
		End Set
	End Property

	''' <summary>
	''' Passed to StopReg with the user name to test for reserved names.
	''' </summary>
	Public Property Nostr() As Object
		Get
			Return ASPX_Inc_ConfigFilter.Nostr
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigFilter.Nostr = value
		End Set
	End Property

	Public Property Badstr() As Object
		Get
			Return ASPX_Inc_ConfigFilter.Badstr
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigFilter.Badstr = value
		End Set
	End Property

	''' <summary>
	''' Forwards to the filter helper; Page_Init does not read it.
	''' </summary>
	Public Property LimitUser() As Object
		Get
			Return ASPX_Inc_ConfigFilter.LimitUser
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigFilter.LimitUser = value
		End Set
	End Property

	Public Property LimitIP() As Object
		Get
			Return ASPX_Inc_ConfigFilter.LimitIP
		End Get
		Set(ByVal value As Object)
			ASPX_Inc_ConfigFilter.LimitIP = value
		End Set
	End Property

End Class
