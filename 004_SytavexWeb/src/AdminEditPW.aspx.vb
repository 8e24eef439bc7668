' Serves a page where an administrator changes their own password: a plain request gets a
' two-field form, and a post back with Action=Save checks the old password against the
' Sytavex_Admin row for the cookie's UserID and then stores the new one. Page_Load stores the host
' reference, builds the connection, admin and function modules, and only then runs
' Sytavex_Net_Page_Init, which needs all three. Both passwords are trimmed and passed through MD5
' before they reach the database, and the new value is also written into the cookie named by
' sys_GuestCookieName. Most other members forward to ASPX_Conn, to ASPX_Admin_Function, or to the
' MD5, NoHack, Function and Base64 modules nested in it, so the page can call those helpers by
' their plain names.
Partial Public Class _Admin_AdminEditPW
	Inherits System.Web.UI.Page
	''' <summary>
	''' Set to the page itself in Page_Load and handed to each module before that module
	''' initialises.
	''' </summary>
	Public Sytavex_Net_Host_Class_Object
	''' <summary>
	''' Late-bound fields shared with the modules; on this page only rs (the lookup result) and
	''' AdminCheckID (the id from the cookie) are assigned.
	''' </summary>
	Public sql, rs, IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig, DataBaseName, ExtName, SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword, AdminCheckID, AdminCheckUserName, AdminCheckPassWord, AdminCheckIsAdmin, AdminCheckLoginState
	''' <summary>
	''' These three are Nothing until Sytavex_Net_InitIncludeFiles runs. Every forwarding property
	''' and function below dereferences one of them, so any use before Page_Load has run throws.
	''' </summary>
	Public ASPX_Conn As [_Conn]
	Public ASPX_Admin_Admin As [_Admin_Admin]
	Public ASPX_Admin_Function As [_Admin_Function]

	''' <summary>
	''' Each module receives the host reference before its own Sytavex_Net_InitIncludeFiles runs, so
	''' that step already sees the page. Swapping the two lines would run a module's init before it
	''' has the page. Call this only after Sytavex_Net_Host_Class_Object is set.
	''' </summary>
	Public Sub Sytavex_Net_InitIncludeFiles()   '加载类文档 
		ASPX_Conn = New [_Conn]()
		ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
		ASPX_Conn.Sytavex_Net_InitIncludeFiles()
		ASPX_Admin_Admin = New [_Admin_Admin]()
		ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
		ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
		ASPX_Admin_Function = New [_Admin_Function]()
		ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
		ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
	End Sub

	''' <summary>
	''' Each module is unloaded before its field is cleared. Calling this before
	''' Sytavex_Net_InitIncludeFiles, or calling it twice, throws a NullReferenceException on the
	''' first line, because ASPX_Conn is then Nothing.
	''' </summary>
	Public Sub Sytavex_Net_UnloadIncludeFiles()   '卸载类文档
		ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Conn = Nothing
		ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Admin_Admin = Nothing
		ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Admin_Function = Nothing
	End Sub

	'修改自己的密码: 表单提交到本页 Action=Save,先核对旧密码
	Public Sub Sytavex_Net_Page_Init()
		' Each module's own page setup runs first, in load order, even when the request only needs
		' the blank form.
		ASPX_Conn.Sytavex_Net_Page_Init()
		ASPX_Admin_Admin.Sytavex_Net_Page_Init()
		ASPX_Admin_Function.Sytavex_Net_Page_Init()
		' The comparison is case-sensitive, and a missing Action value compares as empty. So a GET
		' with no query string, or one with Action=save in lower case, shows the form and never
		' reaches the database.
		If Request.QueryString("Action") <> "Save" Then
			Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Change password</title></head><body>")
			' The form posts back to this page with Action=Save in the query string. Its field
			' names OldPassWord and PassWord must match the Request.Form keys read below.
			Response.Write("<form method=""post"" action=""AdminEditPW.aspx?Action=Save"">")
			Response.Write("<p>Old password: <input type=""password"" name=""OldPassWord"" maxlength=""50"" /></p>")
			Response.Write("<p>New password: <input type=""password"" name=""PassWord"" maxlength=""50"" /></p>")
			Response.Write("<p><input type=""submit"" value=""Save"" /></p></form></body></html>")
			' Ends the request here, so rendering the form never also runs the save path.
			Exit Sub
		End If
		' Val turns the cookie text into a number and yields 0 for missing or non-numeric text.
		' For example, "12" gives 12, while "" or "abc" give 0, and the lookup then matches only a
		' row whose ID is 0.
		AdminCheckID = Val(Sytavex_Net_SysPara.cookieaccess_item(Sytavex_Net_SysPara.sys_GuestCookieName, "UserID"))
		' Trimmed here, so a new password of only spaces becomes "" and is rejected by the
		' emptiness check.
		Dim PassWord = Trim(Request.Form("PassWord"))
		Dim cmd = CreateObject("ADODB.Command")
		' Conn forwards to ASPX_Conn.Conn, which must already be open when this runs.
		cmd.ActiveConnection = Conn
		' ADO binds ? placeholders by position, so parameters must be appended in the order the
		' placeholders appear.
		cmd.CommandText = "select ID from Sytavex_Admin where ID=? and PassWord=?"
		' ADO type 3 is adInteger and direction 1 is adParamInput. The id is bound as a 4-byte
		' integer.
		cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, AdminCheckID))
		' Type 202 is adVarWChar, sized 50. The old password is trimmed and hashed exactly as the
		' new one is on the update, so the stored value and this check agree.
		cmd.Parameters.Append(cmd.CreateParameter("pass", 202, 1, 50, MD5(Trim(Request.Form("OldPassWord")), 32)))
		rs = cmd.Execute()
		' An empty recordset means no row has both this id and this hash. The old password is
		' checked before the new password is tested for emptiness.
		If rs.EOF Then ReturnMsgBox("The old password is wrong.", "")
		If PassWord = "" Then ReturnMsgBox("The new password must not be empty.", "")
		' Closes the lookup recordset before a second command is built on the same connection.
		rs.Close()
		' A new command object is needed because the first one still holds the two lookup
		' parameters. Appending more parameters to it would bind four values to two placeholders.
		cmd = CreateObject("ADODB.Command")
		cmd.ActiveConnection = Conn
		cmd.CommandText = "update Sytavex_Admin set PassWord=? where ID=?"
		' The password is appended before the id here, the reverse of the lookup, because in this
		' UPDATE the PassWord placeholder comes before the ID placeholder.
		cmd.Parameters.Append(cmd.CreateParameter("pass", 202, 1, 50, MD5(PassWord, 32)))
		cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, AdminCheckID))
		cmd.Execute()
		'新密码写回后台 Cookie, 登录状态检查比对的是它
		Response.Cookies.Set(Request.Cookies(Sytavex_Net_SysPara.sys_GuestCookieName))
		' Stores the result of the same MD5 call used for the database write, so the cookie and
		' the row hold equal values.
		Response.Cookies(Sytavex_Net_SysPara.sys_GuestCookieName)("PassWord") = MD5(PassWord, 32)
		ReturnMsgBox("Password changed.", "AdminEditPW.aspx")
	End Sub

	''' <summary>
	''' The order here matters. The page must be stored in Sytavex_Net_Host_Class_Object before the
	''' modules are created, because each module is given that reference while it loads.
	''' Sytavex_Net_Page_Init runs last, once Conn and the helper modules exist.
	''' </summary>
	Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
		Sytavex_Net_Host_Class_Object = Me
		Me.Sytavex_Net_InitIncludeFiles()
		Me.Sytavex_Net_Page_Init()
	End Sub

	''' <summary>
	''' Reads and writes go straight to ASPX_Conn.Conn. Assigning it here replaces the connection
	''' that the connection module itself uses.
	''' </summary>
	Public Property [Conn]() As Object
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
	''' Returns whatever ASPX_Conn.CloseConn returns. No call in this page uses it.
	''' </summary>
	Public Function CloseConn()
		Dim sResult
		sResult = ASPX_Conn.CloseConn()
		CloseConn = sResult
	End Function

	Public Function CloseRs()
		Dim sResult
		sResult = ASPX_Conn.CloseRs()
		CloseRs = sResult
	End Function

	''' <summary>
	''' This and the next four shared properties each return a fixed number as text, for example
	''' "145" here. They need no instance, so they work even before the modules are loaded.
	''' </summary>
	Public Shared ReadOnly Property CE_Conn() As Object
		Get
			Return CStr(145)
		End Get
	End Property

	Public Shared ReadOnly Property CE_RS() As Object
		Get
			Return CStr(146)
		End Get
	End Property

	Public Shared ReadOnly Property CE_FSO() As Object
		Get
			Return CStr(147)
		End Get
	End Property

	Public Shared ReadOnly Property CE_HTTP() As Object
		Get
			Return CStr(148)
		End Get
	End Property

	Public Shared ReadOnly Property Charsetutf8() As Object
		Get
			Return CStr(149)
		End Get
	End Property

	''' <summary>
	''' Together with the next two properties, this gives fixed sizes where BITS_TO_A_WORD equals
	''' BITS_TO_A_BYTE times BYTES_TO_A_WORD: 8 × 4 = 32.
	''' </summary>
	Public Shared ReadOnly Property BITS_TO_A_BYTE() As Object
		Get
			Return 8
		End Get
	End Property

	Public Shared ReadOnly Property BYTES_TO_A_WORD() As Object
		Get
			Return 4
		End Get
	End Property

	Public Shared ReadOnly Property BITS_TO_A_WORD() As Object
		Get
			Return 32
		End Get
	End Property

	''' <summary>
	''' Returns the text "130". It is not linked to sBASE_64_CHARACTERS, which reads the live value
	''' from the Base64 module.
	''' </summary>
	Public Shared ReadOnly Property BASE_64_CHARACTERS() As Object
		Get
			Return CStr(130)
		End Get
	End Property

	''' <summary>
	''' From here on, each property reads and writes a field of ASPX_Admin_Function or of one of its
	''' nested modules. Setting one through the page changes the state that module itself sees.
	''' </summary>
	Public Property InstalledObjects() As Object
		Get
			Return ASPX_Admin_Function.InstalledObjects
		End Get
		Set(ByVal value As Object)
			ASPX_Admin_Function.InstalledObjects = value
		End Set
	End Property

	Public Property o() As Object
		Get
			Return ASPX_Admin_Function.o
		End Get
		Set(ByVal value As Object)
			ASPX_Admin_Function.o = value
		End Set
	End Property

	''' <summary>
	''' Forwards to the MD5 module's own state, which its hashing functions read. Writing a
	''' different value through here changes the output of every later MD5 call on this page.
	''' </summary>
	Public Property m_lOnBits() As Object
		Get
			Return ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
		End Get
		Set(ByVal value As Object)
			ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
		End Set
	End Property

	Public Property m_l2Power() As Object
		Get
			Return ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
		End Get
		Set(ByVal value As Object)
			ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
		End Set
	End Property

	''' <summary>
	''' The NoHack fields are reached only through ASPX_Admin_Function.ASPX_Inc_NoHack, so they
	''' exist only after the function module has loaded.
	''' </summary>
	Public Property server_v1() As Object
		Get
			Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
		End Get
		Set(ByVal value As Object)
			ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
		End Set
	End Property

	Public Property server_v2() As Object
		Get
			Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
		End Get
		Set(ByVal value As Object)
			ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
		End Set
	End Property

	Public Property CSB_NoSqlHack_AllStr() As Object
		Get
			Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
		End Get
		Set(ByVal value As Object)
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
		End Set
	End Property

	Public Property CSB_NoSqlHack_Str() As Object
		Get
			Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
		End Get
		Set(ByVal value As Object)
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
		End Set
	End Property

	Public Property CSB_NoSqlHack_ComeUrlGet() As Object
		Get
			Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
		End Get
		Set(ByVal value As Object)
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
		End Set
	End Property

	Public Property CSB_NoSqlHack_ComeUrlPost() As Object
		Get
			Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
		End Get
		Set(ByVal value As Object)
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
		End Set
	End Property

	Public Property CSB_NoSqlHack_Get() As Object
		Get
			Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
		End Get
		Set(ByVal value As Object)
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
		End Set
	End Property

	Public Property CSB_NoSqlHack_Post() As Object
		Get
			Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
		End Get
		Set(ByVal value As Object)
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
		End Set
	End Property

	Public Property CSB_NoSqlHack_i() As Object
		Get
			Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
		End Get
		Set(ByVal value As Object)
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
		End Set
	End Property

	''' <summary>
	''' Differs from the shared BASE_64_CHARACTERS above: this one reads the Base64 module's current
	''' field rather than a constant.
	''' </summary>
	Public Property sBASE_64_CHARACTERS() As Object
		Get
			Return ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
		End Get
		Set(ByVal value As Object)
			ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
		End Set
	End Property

#Region "类 _Admin_Function 函数及过程"
	''' <summary>
	''' Used at each exit of the save path: with an empty gourl for the two failures, and with
	''' AdminEditPW.aspx after a successful change.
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
	''' The four md5_ round wrappers take seven arguments and pass them on unchanged to the nested
	''' MD5 module.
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

	''' <summary>
	''' This and the other functions in this region return exactly what ASPX_Admin_Function returns
	''' for the same arguments, and keep no state of their own.
	''' </summary>
	Public Function CheckSytavexDomain()
		Dim sResult
		sResult = ASPX_Admin_Function.CheckSytavexDomain()
		CheckSytavexDomain = sResult
	End Function

	Public Function SytavexDomainFree()
		Dim sResult
		sResult = ASPX_Admin_Function.SytavexDomainFree()
		SytavexDomainFree = sResult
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
	''' RD and Path take their argument ByVal, unlike most wrappers here, so the caller's variable
	''' is never the one passed on.
	''' </summary>
	Public Function RD(ByVal sPath)
		Dim sResult
		sResult = ASPX_Admin_Function.RD(sPath)
		RD = sResult
	End Function

	Public Function Path(ByVal sPath)
		Dim sResult
		sResult = ASPX_Admin_Function.Path(sPath)
		Path = sResult
	End Function

	Public Function bc(ByRef t, ByRef s)
		bc = ASPX_Admin_Function.bc(t, s)
	End Function

	Public Function getcode()
		Dim sResult
		sResult = ASPX_Admin_Function.getcode()
		getcode = sResult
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
#End Region

#Region "Class _Inc_MD5 类文档 函数及过程"
	''' <summary>
	''' The wrappers in this region expose the MD5 module's bit and word helpers on the page; each
	''' returns that module's result as is.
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

	''' <summary>
	''' Called three times in the save path with a second argument of 32. The lookup compares
	''' against its result, and the update and the cookie both store it.
	''' </summary>
	Public Function MD5(ByRef sMessage, ByRef stype)
		MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
	End Function
#End Region

#Region "类文档 _Inc_Function.asp 函数及过程"
	''' <summary>
	''' The wrappers in this region reach ASPX_Admin_Function.ASPX_Inc_Function, so they fail if
	''' called before the function module has loaded.
	''' </summary>
	Public Function InStrCheck(ByVal cValue, ByVal iValue)
		Dim sResult
		sResult = ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
		InStrCheck = sResult
	End Function

	Public Function CheckRadio(ByVal sValue, ByVal cValue)
		Dim sResult
		sResult = ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
		CheckRadio = sResult
	End Function

	Public Function MCheckRadio(ByVal sValue, ByVal cValue)
		Dim sResult
		sResult = ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
		MCheckRadio = sResult
	End Function

	Public Function CheckSelect(ByVal sValue, ByVal cValue)
		Dim sResult
		sResult = ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
		CheckSelect = sResult
	End Function

	Public Function CheckNull(ByVal sValue, ByVal cValue)
		Dim sResult
		sResult = ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
		CheckNull = sResult
	End Function

	Public Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue)
		Dim sResult
		sResult = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
		CheckIsNo = sResult
	End Function

	Public Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue)
		Dim sResult
		sResult = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
		CheckIsValue = sResult
	End Function

	Public Function TitleSignIcon(ByVal tValue)
		Dim sResult
		sResult = ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
		TitleSignIcon = sResult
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
#End Region

#Region "类文档 _Inc_Base64.asp 函数及过程"
	''' <summary>
	''' The wrappers in this region forward to the Base64 module. All but strAnsi2Unicode take their
	''' argument ByVal.
	''' </summary>
	Public Function Base64Encode(ByVal asContents)
		Dim sResult
		sResult = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
		Base64Encode = sResult
	End Function

	Public Function Base64Decode(ByVal asContents)
		Dim sResult
		sResult = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
		Base64Decode = sResult
	End Function

	Public Function strUnicodeLen(ByVal asContents)
		Dim sResult
		sResult = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
		strUnicodeLen = sResult
	End Function

	Public Function strUnicode2Ansi(ByVal asContents)
		Dim sResult
		sResult = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
		strUnicode2Ansi = sResult
	End Function

	Public Function strAnsi2Unicode(ByRef asContents)
		strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
	End Function
#End Region
End Class
