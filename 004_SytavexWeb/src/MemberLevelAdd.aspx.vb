' An admin page that adds, edits or deletes rows of Sytavex_MemberLevel through one parameterized
' ADODB command, then reports the outcome with a message box. On load it stores itself as the host
' object and builds three helpers: connection, admin and admin function. Each helper receives that
' host before running its own init, and each helper's page init runs before the request is read.
' The database connection and many utility routines live in those helpers, and most of this class
' consists of properties and methods that forward to them. Those members only work after the
' helpers are built and before they are unloaded. Shared read-only properties return fixed values
' set in their getters.
Partial Public Class _Admin_MemberLevelAdd
	Inherits System.Web.UI.Page
	''' <summary>
	''' Holds the page object that Page_Load assigns before any helper exists; every helper is
	''' handed this same reference so it can reach back into the page.
	''' </summary>
	Public Sytavex_Net_Host_Class_Object
	Public AdminCheckID,AdminCheckUserName,AdminCheckPassWord,AdminCheckIsAdmin,AdminCheckLoginState
	Public ASPX_Conn As _Conn
	Public ASPX_Admin_Admin As _Admin_Admin
	Public ASPX_Admin_Function As _Admin_Function
	''' <summary>
	''' Creates the helpers in a fixed order, connection first. For each one it assigns the host
	''' before calling that helper's init, so the helper's init can already use the host.
	''' Sytavex_Net_Host_Class_Object must be set before this runs, as Page_Load does.
	''' </summary>
	Sub Sytavex_Net_InitIncludeFiles()
		ASPX_Conn = new _Conn()
		ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
		call ASPX_Conn.Sytavex_Net_InitIncludeFiles()
		ASPX_Admin_Admin = new _Admin_Admin()
		ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
		call ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
		ASPX_Admin_Function = new _Admin_Function()
		ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
		call ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
	End Sub

	''' <summary>
	''' Only valid after Sytavex_Net_InitIncludeFiles has run. Before that both fields are Nothing
	''' and the first call throws NullReferenceException.
	''' </summary>
	Sub Sytavex_Net_UnloadIncludeFiles()
		' Helpers are released in the order they were created, and each is unloaded before its
		' field is cleared, because the unload call still needs the object.
		call ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Conn = nothing
		call ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Admin_Admin = nothing
		call ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Admin_Function = nothing
	End Sub

	'保存会员级别: Action=Add 添加, Action=Edit&ID= 修改, Action=Del&ID= 删除(还有会员属于它时不删); 名称不能为空
	Public Sub Sytavex_Net_Page_Init()
		' Helper page inits run before the request is read and in creation order; the Conn
		' property used below depends on ASPX_Conn being set up by then.
		ASPX_Conn.Sytavex_Net_Page_Init()
		ASPX_Admin_Admin.Sytavex_Net_Page_Init()
		ASPX_Admin_Function.Sytavex_Net_Page_Init()
		' Appending "" turns a missing query string or form value into an empty string, so Trim,
		' the comparisons and Val always receive text. Val yields 0 for a missing or non-numeric
		' ID: "abc" gives 0 and "12x" gives 12.
		Dim Action = Request.QueryString("Action") & "", LevelName = Trim(Request.Form("LevelName") & ""), ID = Val(Request.QueryString("ID") & "")
		' The command is created by late binding, so its members are resolved only at run time.
		Dim cmd = CreateObject("ADODB.Command")
		' Conn reads through to ASPX_Conn.Conn, so the helpers must already be initialized here.
		cmd.ActiveConnection = Conn
		If Action = "Del" Then
			' Deletion first counts members whose LevelID equals the requested ID, the same value
			' the delete will target.
			cmd.CommandText = "select count(*) from Sytavex_Member where LevelID=?"
			' In ADO, type 3 with direction 1 is an input integer of size 4. This single id
			' parameter stays on the command and is reused by the delete statement, which also has
			' exactly one placeholder.
			cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, ID))
			' Execute returns a recordset whose first field holds the count. Any value above zero
			' sends the level-in-use message pointing back to the list page.
			If cmd.Execute()(0) > 0 Then ReturnMsgBox("Members still belong to this level.", "MemberLevel.aspx")
			' Replacing CommandText keeps the parameter already appended, so the id bound for the
			' count also binds to ID=? here.
			cmd.CommandText = "delete from Sytavex_MemberLevel where ID=?"
		Else
			' Trim ran earlier, so a name of only spaces also counts as empty. The empty second
			' argument gives no target page, unlike the other messages here.
			If LevelName = "" Then ReturnMsgBox("The level name must not be empty.", "")
			' ADO binds ? placeholders by position, not by name, so the name must be appended
			' first and orders second to match both the insert and the update. Type 202 is a
			' variable-length Unicode string, declared here with size 50.
			cmd.Parameters.Append(cmd.CreateParameter("name", 202, 1, 50, LevelName))
			' Orders goes through Val, so a blank or non-numeric field stores 0.
			cmd.Parameters.Append(cmd.CreateParameter("orders", 3, 1, 4, Val(Request.Form("Orders") & "")))
			' Only the exact text "Add" inserts. Any other action that is not "Del", including an
			' empty one, falls through to the update.
			If Action = "Add" Then
				cmd.CommandText = "insert into Sytavex_MemberLevel (LevelName,Orders) values (?,?)"
			Else
				' Example: for Action=Edit&ID=7 with LevelName " Gold " and Orders "3", the bound
				' values are "Gold", 3 and 7, which sets LevelName=Gold and Orders=3 on row 7.
				' Without an ID, 0 is bound.
				cmd.CommandText = "update Sytavex_MemberLevel set LevelName=?,Orders=? where ID=?"
				' The id is appended last because its placeholder comes last in the update text.
				cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, ID))
			End If
		End If
		' Runs whichever statement the branches chose, with parameters bound in the order they
		' were appended.
		cmd.Execute()
		' The success message and list-page target are the same for insert, update and delete.
		ReturnMsgBox("Saved.", "MemberLevel.aspx")
	End Sub

	''' <summary>
	''' Order matters: the host is set before the helpers are built, and the helpers are built
	''' before Sytavex_Net_Page_Init and Conn use them.
	''' </summary>
	Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
		Sytavex_Net_Host_Class_Object = Me
		call Sytavex_Net_InitIncludeFiles()
		call Sytavex_Net_Page_Init()
	End Sub

	'数据库连接在 ASPX_Conn 中
	Public Property Conn()
		Get
			' Both accessors go straight to ASPX_Conn, so they raise NullReferenceException
			' whenever ASPX_Conn is Nothing, before init or after unload.
			Conn = ASPX_Conn.Conn
		End Get
		Set(ByVal value)
			ASPX_Conn.Conn = value
		End Set
	End Property

	''' <summary>
	''' Each shared property returns a fixed value set in its getter and typed as Object, so
	''' comparisons with it use late-bound rules.
	''' </summary>
	public shared readonly property CE_Conn as object
		get
			' Returns an empty string, not Nothing.
			CE_Conn = ""
		end get
	end property

	public shared readonly property CE_RS as object
		get
			CE_RS = ""
		end get
	end property

	public shared readonly property CE_FSO as object
		get
			CE_FSO = ""
		end get
	end property

	public shared readonly property CE_HTTP as object
		get
			CE_HTTP = ""
		end get
	end property

	public shared readonly property Charsetutf8 as object
		get
			Charsetutf8 = ""
		end get
	end property

	public shared readonly property BITS_TO_A_BYTE as object
		get
			' These three word-size values are separate getters; changing one does not change the
			' others.
			BITS_TO_A_BYTE = 8
		end get
	end property

	public shared readonly property BYTES_TO_A_WORD as object
		get
			BYTES_TO_A_WORD = 4
		end get
	end property

	public shared readonly property BITS_TO_A_WORD as object
		get
			' Equals BITS_TO_A_BYTE times BYTES_TO_A_WORD, 8 × 4 = 32.
			BITS_TO_A_WORD = 32
		end get
	end property

	public shared readonly property BASE_64_CHARACTERS as object
		get
			BASE_64_CHARACTERS = ""
		end get
	end property

	''' <summary>
	''' From here, each instance property reads or writes a member of ASPX_Admin_Function, or of one
	''' of its nested objects, at the moment of access. A value set through the page is therefore
	''' what the helper sees, and the other way round.
	''' </summary>
	public property InstalledObjects as object
		get
			InstalledObjects = ASPX_Admin_Function.InstalledObjects
		end get
		set
			ASPX_Admin_Function.InstalledObjects = value
		end set
	end property

	public property o as object
		get
			o = ASPX_Admin_Function.o
		end get
		set
			ASPX_Admin_Function.o = value
		end set
	end property

	public property m_lOnBits as object
		get
			' Goes two levels deep, through ASPX_Admin_Function and then its ASPX_Inc_MD5 member,
			' so both must be non-null at access time.
			m_lOnBits = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
		end get
		set
			ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
		end set
	end property

	public property m_l2Power as object
		get
			m_l2Power = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
		end get
		set
			ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
		end set
	end property

	public property server_v1 as object
		get
			' Same two-level path, here through the ASPX_Inc_NoHack member, which must also be
			' set.
			server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
		end get
		set
			ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
		end set
	end property

	public property server_v2 as object
		get
			server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
		end get
		set
			ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
		end set
	end property

	public property CSB_NoSqlHack_AllStr as object
		get
			CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
		end get
		set
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
		end set
	end property

	public property CSB_NoSqlHack_Str as object
		get
			CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
		end get
		set
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
		end set
	end property

	public property CSB_NoSqlHack_ComeUrlGet as object
		get
			CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
		end get
		set
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
		end set
	end property

	public property CSB_NoSqlHack_ComeUrlPost as object
		get
			CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
		end get
		set
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
		end set
	end property

	public property CSB_NoSqlHack_Get as object
		get
			CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
		end get
		set
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
		end set
	end property

	public property CSB_NoSqlHack_Post as object
		get
			CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
		end get
		set
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
		end set
	end property

	public property CSB_NoSqlHack_i as object
		get
			CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
		end get
		set
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
		end set
	end property

	public property sBASE_64_CHARACTERS as object
		get
			' Forwards to the Base64 helper and is unrelated to the shared BASE_64_CHARACTERS
			' above, which returns an empty string.
			sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
		end get
		set
			ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
		end set
	end property

	''' <summary>
	''' The methods from here on pass their arguments straight to a helper and return its result
	''' unchanged, adding no checks of their own. Sytavex_Net_Page_Init routes every message it
	''' shows through this one.
	''' </summary>
	Public Sub ReturnMsgBox(byRef message, byRef gourl)
	call ASPX_Admin_Function.ReturnMsgBox(message,gourl)
	End Sub

	Public Sub ReturnNoBox(byRef gourl)
	call ASPX_Admin_Function.ReturnNoBox(gourl)
	End Sub

	Public Sub ReturnHtmlInfo(byRef title, byRef info, byRef gourl)
	call ASPX_Admin_Function.ReturnHtmlInfo(title,info,gourl)
	End Sub

	Public Sub ReturnHtmlInfo2(byRef title, byRef info)
	call ASPX_Admin_Function.ReturnHtmlInfo2(title,info)
	End Sub

	Public Sub ReturnErrMessage(byRef title, byRef info)
	call ASPX_Admin_Function.ReturnErrMessage(title,info)
	End Sub

	''' <summary>
	''' The four md5 round subs pass all seven arguments, in order, to the MD5 helper reached
	''' through ASPX_Admin_Function.
	''' </summary>
	Public Sub md5_FF(byRef a, byRef b, byRef c, byRef d, byRef x, byRef s, byRef ac)
	call ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a,b,c,d,x,s,ac)
	End Sub

	Public Sub md5_GG(byRef a, byRef b, byRef c, byRef d, byRef x, byRef s, byRef ac)
	call ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a,b,c,d,x,s,ac)
	End Sub

	Public Sub md5_HH(byRef a, byRef b, byRef c, byRef d, byRef x, byRef s, byRef ac)
	call ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a,b,c,d,x,s,ac)
	End Sub

	Public Sub md5_II(byRef a, byRef b, byRef c, byRef d, byRef x, byRef s, byRef ac)
	call ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a,b,c,d,x,s,ac)
	End Sub

	Public Function CheckSytavexDomain()
	CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain()
	End Function

	Public Function SytavexDomainFree()
	SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree()
	End Function

	Public Function CheckFile(byRef FilePath)
	CheckFile = ASPX_Admin_Function.CheckFile(FilePath)
	End Function

	Public Function ReadText(byRef Fileurl, byRef Charset)
	ReadText = ASPX_Admin_Function.ReadText(Fileurl,Charset)
	End Function

	Public Function IsObjInstalled(byRef strClassString)
	IsObjInstalled = ASPX_Admin_Function.IsObjInstalled(strClassString)
	End Function

	Public Function CreateDir(byRef sPATH)
	CreateDir = ASPX_Admin_Function.CreateDir(sPATH)
	End Function

	Public Function CreateFolder(byRef sPATH)
	CreateFolder = ASPX_Admin_Function.CreateFolder(sPATH)
	End Function

	Public Function DelFile(byRef fPath)
	DelFile = ASPX_Admin_Function.DelFile(fPath)
	End Function

	Public Function rannumkey(byRef digits)
	rannumkey = ASPX_Admin_Function.rannumkey(digits)
	End Function

	Public Function FormatDate(byRef sTime, byRef Types)
	FormatDate = ASPX_Admin_Function.FormatDate(sTime,Types)
	End Function

	Public Function gotTopic(byRef Sytavex_Net_Str, byRef strlen)
	gotTopic = ASPX_Admin_Function.gotTopic(Sytavex_Net_Str,strlen)
	End Function

	Public Function getFileInfo(byRef FileName)
	getFileInfo = ASPX_Admin_Function.getFileInfo(FileName)
	End Function

	Public Function getPathList(byRef pathName)
	getPathList = ASPX_Admin_Function.getPathList(pathName)
	End Function

	Public Function getFileIcons(byRef Sytavex_Net_Str)
	getFileIcons = ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
	End Function

	Public Function GetTotalSize(byRef GetLocal, byRef Sytavex_Net_GetType)
	GetTotalSize = ASPX_Admin_Function.GetTotalSize(GetLocal,Sytavex_Net_GetType)
	End Function

	Public Function DateToStr(byRef Sytavex_Net_DateTime, byRef ShowType)
	DateToStr = ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime,ShowType)
	End Function

	Public Function randomStr(byRef intLength)
	randomStr = ASPX_Admin_Function.randomStr(intLength)
	End Function

	Public Function CopyFiles(byRef TempSource, byRef TempEnd)
	CopyFiles = ASPX_Admin_Function.CopyFiles(TempSource,TempEnd)
	End Function

	Public Function DeleteFiles(byRef FilePath)
	DeleteFiles = ASPX_Admin_Function.DeleteFiles(FilePath)
	End Function

	Public Function FileExist(byRef FilePath)
	FileExist = ASPX_Admin_Function.FileExist(FilePath)
	End Function

	Public Function DisI(byRef b)
	DisI = ASPX_Admin_Function.DisI(b)
	End Function

	''' <summary>
	''' Unlike most forwarders here, RD and Path take their argument ByVal.
	''' </summary>
	Public Function RD(byVal sPath)
	RD = ASPX_Admin_Function.RD(sPath)
	End Function

	''' <summary>
	''' The brackets escape the name Path so it can be declared as a member of this class.
	''' </summary>
	Public Function [Path](byVal sPath)
	[Path] = ASPX_Admin_Function.[Path](sPath)
	End Function

	Public Function bc(byRef t, byRef s)
	bc = ASPX_Admin_Function.bc(t,s)
	End Function

	Public Function getcode()
	getcode = ASPX_Admin_Function.getcode()
	End Function

	Public Function SendMyMail(byRef mailsend, byRef tomail, byRef title, byRef content)
	SendMyMail = ASPX_Admin_Function.SendMyMail(mailsend,tomail,title,content)
	End Function

	Public Function PermitLevelIF(byRef levelstr)
	PermitLevelIF = ASPX_Admin_Function.PermitLevelIF(levelstr)
	End Function

	Public Function LoadHtmlStr(byRef sPath)
	LoadHtmlStr = ASPX_Admin_Function.LoadHtmlStr(sPath)
	End Function

	Public Function ReadFile(byRef filePath, byRef CharSet)
	ReadFile = ASPX_Admin_Function.ReadFile(filePath,CharSet)
	End Function

	Public Function showcount(byRef datatable, byRef wherestr)
	showcount = ASPX_Admin_Function.showcount(datatable,wherestr)
	End Function

	Public Function GetContent(byRef Sytavex_Net_Str, byRef start, byRef last, byRef n)
	GetContent = ASPX_Admin_Function.GetContent(Sytavex_Net_Str,start,last,n)
	End Function

	Public Function addzero(byRef ID)
	addzero = ASPX_Admin_Function.addzero(ID)
	End Function

	Public Function CheckShowTimes(byRef TheChar, byRef TheString)
	CheckShowTimes = ASPX_Admin_Function.CheckShowTimes(TheChar,TheString)
	End Function

	Public Function CopyFolders(byRef fromfile, byRef tofile)
	CopyFolders = ASPX_Admin_Function.CopyFolders(fromfile,tofile)
	End Function

	Public Function SetArchiveBit(byRef filepath)
	SetArchiveBit = ASPX_Admin_Function.SetArchiveBit(filepath)
	End Function

	Public Function ReplaceBadChar(byRef strChar)
	ReplaceBadChar = ASPX_Admin_Function.ReplaceBadChar(strChar)
	End Function

	''' <summary>
	''' The bit helpers and MD5 functions below forward to ASPX_Inc_MD5, so they fail if that nested
	''' member is Nothing.
	''' </summary>
	Public Function LShift(byRef lValue, byRef iShiftBits)
	LShift = ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue,iShiftBits)
	End Function

	Public Function RShift(byRef lValue, byRef iShiftBits)
	RShift = ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue,iShiftBits)
	End Function

	Public Function RotateLeft(byRef lValue, byRef iShiftBits)
	RotateLeft = ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue,iShiftBits)
	End Function

	Public Function AddUnsigned(byRef lX, byRef lY)
	AddUnsigned = ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX,lY)
	End Function

	Public Function md5_F(byRef x, byRef y, byRef z)
	md5_F = ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x,y,z)
	End Function

	Public Function md5_G(byRef x, byRef y, byRef z)
	md5_G = ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x,y,z)
	End Function

	Public Function md5_H(byRef x, byRef y, byRef z)
	md5_H = ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x,y,z)
	End Function

	Public Function md5_I(byRef x, byRef y, byRef z)
	md5_I = ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x,y,z)
	End Function

	Public Function ConvertToWordArray(byRef sMessage)
	ConvertToWordArray = ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
	End Function

	Public Function WordToHex(byRef lValue)
	WordToHex = ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
	End Function

	Public Function MD5(byRef sMessage, byRef stype)
	MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage,stype)
	End Function

	''' <summary>
	''' The functions from here through cutStr forward to ASPX_Inc_Function, a nested member of
	''' ASPX_Admin_Function.
	''' </summary>
	Public Function InStrCheck(byVal cValue, byVal iValue)
	InStrCheck = ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue,iValue)
	End Function

	Public Function CheckRadio(byVal sValue, byVal cValue)
	CheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue,cValue)
	End Function

	Public Function MCheckRadio(byVal sValue, byVal cValue)
	MCheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue,cValue)
	End Function

	Public Function CheckSelect(byVal sValue, byVal cValue)
	CheckSelect = ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue,cValue)
	End Function

	Public Function CheckNull(byVal sValue, byVal cValue)
	CheckNull = ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue,cValue)
	End Function

	Public Function CheckIsNo(byVal sValue, byVal isValue, byVal noValue)
	CheckIsNo = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue,isValue,noValue)
	End Function

	Public Function CheckIsValue(byVal cValue, byVal tValue, byVal isValue)
	CheckIsValue = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue,tValue,isValue)
	End Function

	Public Function TitleSignIcon(byVal tValue)
	TitleSignIcon = ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
	End Function

	Public Function DiffDay(byRef sTime)
	DiffDay = ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
	End Function

	Public Function IsNewIcon(byRef sTime, byRef sShow, byRef sDay)
	IsNewIcon = ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime,sShow,sDay)
	End Function

	Public Function MyState(byRef s)
	MyState = ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
	End Function

	Public Function FilterBadWord(byRef c, byRef b)
	FilterBadWord = ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c,b)
	End Function

	Public Function StopBadWord(byRef c, byRef b)
	StopBadWord = ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c,b)
	End Function

	Public Function StopReg(byRef c, byRef b)
	StopReg = ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c,b)
	End Function

	Public Function htmlencode2(byRef Sytavex_Net_Str)
	htmlencode2 = ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
	End Function

	Public Function cutStr(byRef Sytavex_Net_Str, byRef strlen)
	cutStr = ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str,strlen)
	End Function

	''' <summary>
	''' The Base64 and string conversion functions forward to ASPX_Inc_Base64. All take their
	''' argument ByVal except strAnsi2Unicode, which takes it ByRef.
	''' </summary>
	Public Function Base64Encode(byVal asContents)
	Base64Encode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
	End Function

	Public Function Base64Decode(byVal asContents)
	Base64Decode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
	End Function

	Public Function strUnicodeLen(byVal asContents)
	strUnicodeLen = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
	End Function

	Public Function strUnicode2Ansi(byVal asContents)
	strUnicode2Ansi = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
	End Function

	Public Function strAnsi2Unicode(byRef asContents)
	strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
	End Function

End Class
