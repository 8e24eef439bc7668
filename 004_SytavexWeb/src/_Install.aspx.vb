' Runs a four-step install wizard as an ASP.NET page. Page_Load makes the page its own host object
' and builds the _Conn and _Function helpers, then Sytavex_Net_Page_Init reads Steps from the
' request and picks one branch. Whether the database file already exists decides most of that
' choice: without it, the page offers the check page and then creates an empty database and hands
' off to SQL.aspx. With the file present, only the first-administrator step and the done page run.
' Conn, ConnStr and DB pass to the _Conn helper, and the message, mail, string, date and MD5
' routines pass to _Function or its ASPX_Inc_MD5, ASPX_Inc_Function and ASPX_Inc_Language members.
' Shared constants read the helper classes' shared members or return fixed numbers.
Partial Public Class _Install
	Inherits System.Web.UI.Page

	''' <summary>
	''' Fields declared without As are Object and start as Nothing. Sytavex_Net_Host_Class_Object
	''' stays Nothing until Page_Load sets it.
	''' </summary>
	Public Sytavex_Net_Host_Class_Object, Steps, IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig, DataBaseName, ExtName, SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword, sql, rs, SytavexLanguage, LangSkinResult, LangSkinMessage, LangRunSubErr, LangBarMessage, LangSource, LangAuthor, LangPreNextNo, LangInfoPre, LangInfoNext, LangProPre, LangProNext, LangNothing, LangUserName, LangPassword, LangMemberReg, LangSearchHigh, LangSearchLow, LangSearchNumber, LangSelectDefault, LangSelectClass, LangSearchInfo, LangSearchPro, LangSInfoDefault, LangSProDefault, LangSearchErr, LangSearchAdv, LangSAdvIntro, LangSystemErr, LangSystemMsg, LangTrueName, LangGender, LangBirthday, LangIDNum, LangMarry, LangMarryNo, LangMarryYes, LangHeight, LangHeightUnit, LangLocation, LangWorkYear, LangEnLevel, LangNormal, LangGood, LangVeryGood, LangEnClass, LangEnClassRem, LangLanguage, LangPCLevel, LangEduLevel, LangEdu1, LangEdu2, LangEdu3, LangEdu4, LangEdu5, LangEdu6, LangEduIntro, LangWorkIntro, LangSpecial, LangJobFunction, LangSalary, LangSalaryRem, LangAvaliDay, LangAvaliDay1, LangAvaliDay2, LangAvaliDay3, LangAvaliDay4, LangAvaliDay5, LangAvaliDay6, LangSelfIntro, LangMale, LangFemale, LangAge, LangMobile, LangTel, LangEmail, LangQQ, LangMSN, LangIndustry, LangPosition, LangCompany, LangAddress, LangPostCode, LangHttp, LangTitle, LangContent, LangIsMasterShow, LangYes, LangNo, LangReset, LangSubmit, LangVoteSubmit, LangVoteView, LangVoteViewBtn, LangCodeID, LangPrice, LangMPrice, LangDetail, LangOrder, LangSPrice, LangRMB, LangPageFirst, LangPagePrev, LangPageNext, LangPageLast, LangPageTotal, LangPageUnit, LangPageCount, LangJobSalary, LangJobDetail, LangJobName, LangJobNum, LangJobZone, LangJobEnd, LangJobStart, LangJobManage, LangApplyName, LangApply, LangdownNum, LangdownFile, LangProCode, LangClickSelect, LangNavHome, LangMailSubmit, LangMailCancel, LangMailValue, LangVCodeName, LangVCode, LangVCodeTitle, LangFeedProName, LangFeedProNum, LangFeedBoxMsg
	''' <summary>
	''' Both helpers exist only between Sytavex_Net_InitIncludeFiles and
	''' Sytavex_Net_UnloadIncludeFiles. Every instance forwarder below uses one of them, so outside
	''' that window it throws NullReferenceException.
	''' </summary>
	Public ASPX_Conn As _Conn
	Public ASPX_Function As _Function

	''' <summary>
	''' Builds _Conn first and then _Function. Each helper gets the host object before its own init
	''' runs, so the host is already set during that init.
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
	''' Precondition: Sytavex_Net_InitIncludeFiles has run. If ASPX_Conn is Nothing, or its unload
	''' throws, ASPX_Function is left in place and is not unloaded.
	''' </summary>
	Public Sub Sytavex_Net_UnloadIncludeFiles()
		ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Conn = Nothing
		ASPX_Function.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Function = Nothing
	End Sub

	''' <summary>
	''' Order matters here. The host is set first because InitIncludeFiles copies it into the
	''' helpers, and the helpers must exist before Page_Init reaches DB, ConnStr, Conn and
	''' ReturnMsgBox through them.
	''' </summary>
	Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
		Sytavex_Net_Host_Class_Object = Me
		Sytavex_Net_InitIncludeFiles()
		Sytavex_Net_Page_Init()
	End Sub

	'安装向导 Steps: 1 检查; 2 建立空数据库文件, 再由 SQL.aspx 写入表与初始数据; 3 第一个管理员; 4 完成
	'数据库文件已存在时只允许第 3 步(尚无管理员时)和第 4 步, 不覆盖已有数据库
	Public Sub Sytavex_Net_Page_Init()
		Dim fso, HasDB, cmd
		' Request's default indexer searches the query string, form, cookies and server variables
		' in turn, so Steps comes from the form action's ?Steps=. When Steps is absent it is
		' Nothing, which compares equal to "" under late binding, so the request falls to the step
		' 1 page or the "already exists" message.
		Steps = Request("Steps")
		fso = CreateObject(_Inc_Const.CE_FSO)
		' The file tested is the site-relative path in DB, which is read from ASPX_Conn before
		' ASPX_Conn.Sytavex_Net_Page_Init has run.
		HasDB = fso.FileExists(Server.MapPath("~/" & DB))
		' Step 4 is tested before the database check, so the done page shows whether or not the
		' file exists.
		If Steps = "4" Then
			Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Install</title></head><body><h3>Step 4: done</h3>")
			Response.Write("<p>The site is installed. <a href=""/Admin/Login.aspx"">Sign in to the admin back end</a></p></body></html>")
		ElseIf Steps <> "3" And HasDB Then
			ReturnMsgBox("The database already exists: the site is installed.", "/Admin/Login.aspx")
		ElseIf Steps = "2" Then
			' No database file exists at this point. ADOX Catalog.Create makes an empty database
			' from ConnStr, and Response.Redirect(url) ends the response, so nothing after it runs
			' in this request.
			CreateObject("ADOX.Catalog").Create(ConnStr)
			Response.Redirect("SQL.aspx")
		ElseIf Steps <> "3" Then
			Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Install</title></head><body><h3>Step 1: check</h3>")
			Response.Write("<p>Database " & DB & ": not there yet, it will be created.</p>")
			Response.Write("<p>Schema data/Sytavex.sql: " & IIf(fso.FileExists(Server.MapPath("~/data/Sytavex.sql")), "found", "missing") & "</p>")
			Response.Write("<form method=""post"" action=""Install.aspx?Steps=2""><input type=""submit"" value=""Create the database"" /></form></body></html>")
		ElseIf Not HasDB Then
			ReturnMsgBox("Create the database first.", "Install.aspx")
		Else
			' Runs only in this branch and before Conn is used; no other branch opens a
			' connection.
			ASPX_Conn.Sytavex_Net_Page_Init()
			rs = CreateObject(_Inc_Const.CE_RS)
			' Cursor type 1 with lock type 1 opens a read-only keyset recordset. Only whether any
			' row exists matters, so one existing administrator blocks every further insert.
			rs.Open("select ID from Sytavex_Admin", Conn, 1, 1)
			If Not rs.EOF Then
				' "0" is an internal marker used below to choose the "already installed" message.
				' It cannot come from the request here, because this branch is reached only with
				' Steps=3.
				Steps = "0"
			ElseIf Trim(Request.Form("AdminName")) <> "" And Request.Form("PassWord") <> "" And Request.Form("PassWord") = Request.Form("PassWord2") Then
				cmd = CreateObject("ADODB.Command")
				cmd.ActiveConnection = Conn
				' The two ? placeholders are filled in order by the parameters appended below, so
				' the name and hash reach the SQL as values rather than as text spliced into the
				' statement. LoginTimes starts at 0, and AddTime comes from the database's own
				' Now().
				cmd.CommandText = "insert into Sytavex_Admin (AdminName,PassWord,LoginTimes,AddTime) values (?,?,0,Now())"
				' 202 is ADO's adVarWChar type and 1 is adParamInput. A size of 50 leaves room for
				' the trimmed name, which the form caps at 20 characters.
				cmd.Parameters.Append(cmd.CreateParameter("name", 202, 1, 50, Trim(Request.Form("AdminName"))))
				' Only the MD5 result is stored, never the typed password, and the literal 32 is
				' passed as MD5's second argument.
				cmd.Parameters.Append(cmd.CreateParameter("pass", 202, 1, 50, MD5(CStr(Request.Form("PassWord")), 32)))
				cmd.Execute()
				Steps = "4"
			End If
			' The recordset and connection are closed before any redirect, because
			' Response.Redirect ends the request and code after it would not run.
			rs.Close()
			CloseConn()
			' After a successful insert, redirecting to Steps=4 means a browser refresh reloads
			' the done page instead of posting the form again.
			If Steps = "4" Then
				Response.Redirect("Install.aspx?Steps=4")
			ElseIf Steps = "0" Then
				ReturnMsgBox("An administrator already exists: the site is installed.", "/Admin/Login.aspx")
			ElseIf Request.Form("AdminName") Is Nothing Then
				Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Install</title></head><body><h3>Step 3: first administrator</h3>")
				Response.Write("<form method=""post"" action=""Install.aspx?Steps=3""><p>Administrator name: <input type=""text"" name=""AdminName"" maxlength=""20"" /></p>")
				Response.Write("<p>Password: <input type=""password"" name=""PassWord"" maxlength=""20"" /></p><p>Password again: <input type=""password"" name=""PassWord2"" maxlength=""20"" /></p>")
				Response.Write("<p><input type=""submit"" value=""Save"" /></p></form></body></html>")
			Else
				ReturnMsgBox("Enter the administrator name and the same password twice.", "")
			End If
		End If
	End Sub

	''' <summary>
	''' Conn, ConnStr and DB hold no value of their own. Each get and set goes to the same-named
	''' member of ASPX_Conn, so a value set on this page is exactly what the helper sees.
	''' </summary>
	Public Property Conn() As Object
		Get
			Conn = ASPX_Conn.Conn
		End Get
		Set (Value As Object)
			ASPX_Conn.Conn = Value
		End Set
	End Property

	Public Property ConnStr() As Object
		Get
			ConnStr = ASPX_Conn.ConnStr
		End Get
		Set (Value As Object)
			ASPX_Conn.ConnStr = Value
		End Set
	End Property

	Public Property DB() As Object
		Get
			DB = ASPX_Conn.DB
		End Get
		Set (Value As Object)
			ASPX_Conn.DB = Value
		End Set
	End Property

	Public Function CloseConn()
		CloseConn = ASPX_Conn.CloseConn()
	End Function

	Public Function CloseRs()
		CloseRs = ASPX_Conn.CloseRs()
	End Function

	''' <summary>
	''' These shared members work without an instance and before the helpers exist, unlike the
	''' instance forwarders. Each reads the shared member of the same name on _Conn, _Function or
	''' _Inc_Function.
	''' </summary>
	Public Shared ReadOnly Property CE_Conn() As Object
		Get
			CE_Conn = _Conn.CE_Conn
		End Get
	End Property

	Public Shared ReadOnly Property CE_RS() As Object
		Get
			CE_RS = _Conn.CE_RS
		End Get
	End Property

	Public Shared ReadOnly Property CE_FSO() As Object
		Get
			CE_FSO = _Function.CE_FSO
		End Get
	End Property

	Public Shared ReadOnly Property CE_HTTP() As Object
		Get
			CE_HTTP = _Function.CE_HTTP
		End Get
	End Property

	Public Shared ReadOnly Property Charsetutf8() As Object
		Get
			Charsetutf8 = _Inc_Function.Charsetutf8
		End Get
	End Property

	''' <summary>
	''' These three constants fix the MD5 word sizes: 8 bits per byte times 4 bytes per word gives
	''' the 32 bits per word returned below.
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

	''' <summary>
	''' The setter converts with CType to Object(), so assigning anything that is not an Object
	''' array throws InvalidCastException before the helper's table changes.
	''' </summary>
	Public Property m_lOnBits() As Object
		Get
			m_lOnBits = ASPX_Function.ASPX_Inc_MD5.m_lOnBits
		End Get
		Set (Value As Object)
			ASPX_Function.ASPX_Inc_MD5.m_lOnBits = CType(Value, Object())
		End Set
	End Property

	Public Property m_l2Power() As Object
		Get
			m_l2Power = ASPX_Function.ASPX_Inc_MD5.m_l2Power
		End Get
		Set (Value As Object)
			ASPX_Function.ASPX_Inc_MD5.m_l2Power = CType(Value, Object())
		End Set
	End Property

	''' <summary>
	''' Uses the same pass-through and cast as the MD5 tables, but the target is the language text
	''' array on ASPX_Inc_Language.
	''' </summary>
	Public Property SytavexLangText() As Object
		Get
			SytavexLangText = ASPX_Function.ASPX_Inc_Language.SytavexLangText
		End Get
		Set (Value As Object)
			ASPX_Function.ASPX_Inc_Language.SytavexLangText = CType(Value, Object())
		End Set
	End Property

	''' <summary>
	''' Page_Init uses ReturnMsgBox for every error and "already installed" outcome. It passes an
	''' empty URL when the administrator form was invalid.
	''' </summary>
	Public Sub ReturnMsgBox(ByRef message As Object, ByRef gourl As Object)
		ASPX_Function.ReturnMsgBox(message, gourl)
	End Sub

	Public Sub ReturnMsgBoxB2(ByRef message As Object)
		ASPX_Function.ReturnMsgBoxB2(message)
	End Sub

	Public Sub ReturnMsgBoxB3(ByRef message As Object)
		ASPX_Function.ReturnMsgBoxB3(message)
	End Sub

	Public Sub ReturnMsgBoxB4(ByRef message As Object)
		ASPX_Function.ReturnMsgBoxB4(message)
	End Sub

	''' <summary>
	''' The parameters are ByRef and are passed on as the same variables. Values the MD5 helper
	''' writes into a, b, c or d reach the original caller only if that helper also takes them
	''' ByRef.
	''' </summary>
	Public Sub md5_FF(ByRef a As Object, ByRef b As Object, ByRef c As Object, ByRef d As Object, ByRef x As Object, ByRef s As Object, ByRef ac As Object)
		ASPX_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
	End Sub

	Public Sub md5_GG(ByRef a As Object, ByRef b As Object, ByRef c As Object, ByRef d As Object, ByRef x As Object, ByRef s As Object, ByRef ac As Object)
		ASPX_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
	End Sub

	Public Sub md5_HH(ByRef a As Object, ByRef b As Object, ByRef c As Object, ByRef d As Object, ByRef x As Object, ByRef s As Object, ByRef ac As Object)
		ASPX_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
	End Sub

	Public Sub md5_II(ByRef a As Object, ByRef b As Object, ByRef c As Object, ByRef d As Object, ByRef x As Object, ByRef s As Object, ByRef ac As Object)
		ASPX_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
	End Sub

	Public Function SendMyMail(ByRef mailsend As Object, ByRef tomail As Object, ByRef title As Object, ByRef content As Object)
		SendMyMail = ASPX_Function.SendMyMail(mailsend, tomail, title, content)
	End Function

	''' <summary>
	''' LShift through WordToHex return ASPX_Inc_MD5's results unchanged; this page adds no logic to
	''' them.
	''' </summary>
	Public Function LShift(ByRef lValue As Object, ByRef iShiftBits As Object)
		LShift = ASPX_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
	End Function

	Public Function RShift(ByRef lValue As Object, ByRef iShiftBits As Object)
		RShift = ASPX_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
	End Function

	Public Function RotateLeft(ByRef lValue As Object, ByRef iShiftBits As Object)
		RotateLeft = ASPX_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
	End Function

	Public Function AddUnsigned(ByRef lX As Object, ByRef lY As Object)
		AddUnsigned = ASPX_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
	End Function

	Public Function md5_F(ByRef x As Object, ByRef y As Object, ByRef z As Object)
		md5_F = ASPX_Function.ASPX_Inc_MD5.md5_F(x, y, z)
	End Function

	Public Function md5_G(ByRef x As Object, ByRef y As Object, ByRef z As Object)
		md5_G = ASPX_Function.ASPX_Inc_MD5.md5_G(x, y, z)
	End Function

	Public Function md5_H(ByRef x As Object, ByRef y As Object, ByRef z As Object)
		md5_H = ASPX_Function.ASPX_Inc_MD5.md5_H(x, y, z)
	End Function

	Public Function md5_I(ByRef x As Object, ByRef y As Object, ByRef z As Object)
		md5_I = ASPX_Function.ASPX_Inc_MD5.md5_I(x, y, z)
	End Function

	Public Function ConvertToWordArray(ByRef sMessage As Object)
		ConvertToWordArray = ASPX_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
	End Function

	Public Function WordToHex(ByRef lValue As Object)
		WordToHex = ASPX_Function.ASPX_Inc_MD5.WordToHex(lValue)
	End Function

	''' <summary>
	''' Page_Init calls this with a CStr-converted password and the literal 32. VB passes these
	''' expressions to the ByRef parameters through temporaries, so neither the form value nor the
	''' caller's data can be changed.
	''' </summary>
	Public Function MD5(ByRef sMessage As Object, ByRef stype As Object)
		MD5 = ASPX_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
	End Function

	''' <summary>
	''' These checks take ByVal arguments and only return ASPX_Inc_Function's result. None of them
	''' is used by the install steps in this class.
	''' </summary>
	Public Function InStrCheck(ByVal cValue As Object, ByVal iValue As Object)
		InStrCheck = ASPX_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
	End Function

	Public Function CheckRadio(ByVal sValue As Object, ByVal cValue As Object)
		CheckRadio = ASPX_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
	End Function

	Public Function MCheckRadio(ByVal sValue As Object, ByVal cValue As Object)
		MCheckRadio = ASPX_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
	End Function

	Public Function CheckSelect(ByVal sValue As Object, ByVal cValue As Object)
		CheckSelect = ASPX_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
	End Function

	Public Function CheckNull(ByVal sValue As Object, ByVal cValue As Object)
		CheckNull = ASPX_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
	End Function

	Public Function CheckIsNo(ByVal sValue As Object, ByVal isValue As Object, ByVal noValue As Object)
		CheckIsNo = ASPX_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
	End Function

	Public Function CheckIsValue(ByVal cValue As Object, ByVal tValue As Object, ByVal isValue As Object)
		CheckIsValue = ASPX_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
	End Function

	Public Function FormatDate(ByRef sTime As Object, ByRef Types As Object)
		FormatDate = ASPX_Function.ASPX_Inc_Function.FormatDate(sTime, Types)
	End Function

	Public Function DateToStr(ByRef Sytavex_Net_DateTime As Object, ByRef ShowType As Object)
		DateToStr = ASPX_Function.ASPX_Inc_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
	End Function

	Public Function TitleSignIcon(ByVal tValue As Object)
		TitleSignIcon = ASPX_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
	End Function

	Public Function DiffDay(ByRef sTime As Object)
		DiffDay = ASPX_Function.ASPX_Inc_Function.DiffDay(sTime)
	End Function

	Public Function IsNewIcon(ByRef sTime As Object, ByRef sShow As Object, ByRef sDay As Object)
		IsNewIcon = ASPX_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
	End Function

	Public Function MyState(ByRef s As Object)
		MyState = ASPX_Function.ASPX_Inc_Function.MyState(s)
	End Function

	Public Function FilterBadWord(ByRef c As Object, ByRef b As Object)
		FilterBadWord = ASPX_Function.ASPX_Inc_Function.FilterBadWord(c, b)
	End Function

	Public Function StopBadWord(ByRef c As Object, ByRef b As Object)
		StopBadWord = ASPX_Function.ASPX_Inc_Function.StopBadWord(c, b)
	End Function

	Public Function StopReg(ByRef c As Object, ByRef b As Object)
		StopReg = ASPX_Function.ASPX_Inc_Function.StopReg(c, b)
	End Function

	''' <summary>
	''' Like FormatDate through StopReg, these two forwarders pass ByRef, unlike the ByVal check
	''' helpers above.
	''' </summary>
	Public Function htmlencode2(ByRef Sytavex_Net_Str As Object)
		htmlencode2 = ASPX_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
	End Function

	Public Function cutStr(ByRef Sytavex_Net_Str As Object, ByRef strlen As Object)
		cutStr = ASPX_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
	End Function

End Class
