Partial Public Class _Admin_MemberConfig
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Declarations without a type are Object, so reads and calls on them are late-bound and
    ''' checked only at run time. Page_Load sets Sytavex_Net_Host_Class_Object to this page before
    ''' the helpers are created.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    ''' <summary>
    ''' sql and rs carry the query text and the open recordset of Sytavex_Net_Page_Init; as page
    ''' fields they keep their last values after that method returns, and rs still refers to the
    ''' closed recordset.
    ''' </summary>
    Public sql, rs, IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig
    Public DataBaseName, ExtName, SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword
    Public AdminCheckID, AdminCheckUserName, AdminCheckPassWord, AdminCheckIsAdmin, AdminCheckLoginState

	''' <summary>
	''' Each of these four fields is Nothing until Sytavex_Net_InitIncludeFiles runs and Nothing
	''' again after Sytavex_Net_UnloadIncludeFiles, and every delegating member further down reads
	''' one of them.
	''' </summary>
	Public ASPX_Conn As _Conn
	Public ASPX_Admin_Admin As _Admin_Admin
	Public ASPX_Admin_Function As _Admin_Function
	Public ASPX_Inc_ConfigSetting As _Inc_ConfigSetting

	''' <summary>
	''' Creates the four helpers and gives each the page as host before running that helper's own
	''' init, so anything its init does through the host already finds this page. Until this runs,
	''' every ASPX_ field is Nothing and every delegating member of this class throws.
	''' </summary>
	Sub Sytavex_Net_InitIncludeFiles()
		
		' The helpers are built in a fixed order, _Conn first, and each is fully initialised
		' before the next one is created, so a helper's init can only meet the helpers created
		' before it.
		ASPX_Conn = New _Conn
		' Assigned before the Sytavex_Net_InitIncludeFiles call below; moving it after that call
		' would leave the helper without a host while it initialises.
		ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
		ASPX_Conn.Sytavex_Net_InitIncludeFiles()
		
		ASPX_Admin_Admin = New _Admin_Admin
		ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
		ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
		
		ASPX_Admin_Function = New _Admin_Function
		ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
		ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
		
		ASPX_Inc_ConfigSetting = New _Inc_ConfigSetting
		ASPX_Inc_ConfigSetting.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
		ASPX_Inc_ConfigSetting.Sytavex_Net_InitIncludeFiles()
		
	End Sub
  
  	''' <summary>
  	''' Precondition: Sytavex_Net_InitIncludeFiles has run. Each field is cleared right after its
  	''' helper unloads, so a second call, or a call before init, throws on the first field that is
  	''' Nothing. After this runs, every delegating member of the page throws as well.
  	''' </summary>
  	Sub Sytavex_Net_UnloadIncludeFiles()
    
		' The helper is unloaded before its reference is dropped; clearing the field first would
		' lose the only way to reach its unload routine.
		ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Conn = Nothing
		' Unloading follows the same order as creation, not the reverse, so ASPX_Conn is already
		' unloaded and cleared when the other three run their unload routines.
		ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Admin_Admin = Nothing
		ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Admin_Function = Nothing
		ASPX_Inc_ConfigSetting.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Inc_ConfigSetting = Nothing
		
	End Sub
    
	'会员设置: 注册条款、欢迎信息、是否开放注册、新会员是否需审核(IsLogin)、注册时是否发欢迎邮件、是否锁定会员登录; Action=Save 保存
	Public Sub Sytavex_Net_Page_Init()
		' The helpers' own Page_Init routines run first and in creation order, so the connection
		' helper has done its page setup before Conn is read to bind the save command or run the
		' select further down.
		ASPX_Conn.Sytavex_Net_Page_Init()
		ASPX_Admin_Admin.Sytavex_Net_Page_Init()
		ASPX_Admin_Function.Sytavex_Net_Page_Init()
		ASPX_Inc_ConfigSetting.Sytavex_Net_Page_Init()
		' Only the query string selects the save branch; the form below posts to
		' MemberConfig.aspx?Action=Save, which is how a submitted form lands here, and a plain
		' request without that parameter skips straight to rendering.
		If Request.QueryString("Action") = "Save" Then
			' CreateObject returns an untyped COM object, so every property and method used on cmd
			' is resolved at run time and a misspelt member fails only when this branch runs.
			Dim cmd = CreateObject("ADODB.Command")
			' Conn goes through the page property to ASPX_Conn.Conn, so the command uses the
			' connection object the connection helper holds.
			cmd.ActiveConnection = Conn
			' The placeholders are positional: the seven parameters appended below must follow the
			' column order written here, TermTitle, TermContent, WelcomeInfo, IsReg, IsLogin,
			' RegMail, IsLock. The statement has no WHERE clause, so every row of
			' Sytavex_MemberConfig receives the same values.
			cmd.CommandText = "update Sytavex_MemberConfig set TermTitle=?,TermContent=?,WelcomeInfo=?,IsReg=?,IsLogin=?,RegMail=?,IsLock=?"
			' In ADO, 202 is a variable-length Unicode string and 1 marks an input parameter, here
			' sized 255. Trim strips leading and trailing spaces, so a posted "  Member terms  "
			' is stored as "Member terms"; the two text areas below are not trimmed.
			cmd.Parameters.Append(cmd.CreateParameter("title", 202, 1, 255, Trim(Request.Form("TermTitle") & "")))
			' 203 is ADO's long Unicode text type, passed with size 0. The & "" turns a missing
			' form field into an empty string, so a request carrying no TermContent stores "" in
			' that column.
			cmd.Parameters.Append(cmd.CreateParameter("terms", 203, 1, 0, Request.Form("TermContent") & ""))
			cmd.Parameters.Append(cmd.CreateParameter("welcome", 203, 1, 0, Request.Form("WelcomeInfo") & ""))
			' The array order must match the last four placeholders in the UPDATE; adding a switch
			' means extending both the column list and this array, in the same position.
			For Each f In New String() {"IsReg", "IsLogin", "RegMail", "IsLock"}
				' 3 is ADO's 4-byte integer type. Val reads the leading number of the posted text:
				' "1" gives 1, "0" gives 0, a radio group with nothing checked is absent from the
				' form and gives Val("") = 0, and "abc" also gives 0.
				cmd.Parameters.Append(cmd.CreateParameter(f, 3, 1, 4, Val(Request.Form(f) & "")))
			Next
			' Execute runs the update with no error handling in this method, so a database error
			' escapes Sytavex_Net_Page_Init and Page_Load.
			cmd.Execute()
			' The message and the return URL go to ASPX_Admin_Function.ReturnMsgBox; whether the
			' settings form below is still written in the same response depends on what that
			' routine does.
			ReturnMsgBox("Saved.", "MemberConfig.aspx")
		End If
		' The form is filled from the first row the query returns, which is always the row the
		' update above has just written, since that update changes every row.
		sql = "select * from Sytavex_MemberConfig"
		' Conn.Execute returns an ADO recordset positioned on the first row; the table must hold
		' at least one row, because reading a field from an empty recordset raises an error at the
		' first rs(...) below.
		rs = Conn.Execute(sql)
		' The charset text comes from the Shared Charsetutf8 of _Inc_Const, a different type from
		' this page's own Charsetutf8 property further down.
		Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Member settings</title></head><body><form method=""post"" action=""MemberConfig.aspx?Action=Save"">")
		' Server.HtmlEncode turns &, <, > and " into entities, so a stored title such as A "B" is
		' written as A &quot;B&quot; and does not end the value attribute early.
		Response.Write("<p>Terms title: <input type=""text"" name=""TermTitle"" size=""50"" value=""" & Server.HtmlEncode(rs("TermTitle") & "") & """ /></p>")
		Response.Write("<p>Terms:<br /><textarea name=""TermContent"" rows=""8"" cols=""70"">" & Server.HtmlEncode(rs("TermContent") & "") & "</textarea></p>")
		Response.Write("<p>Welcome text:<br /><textarea name=""WelcomeInfo"" rows=""4"" cols=""70"">" & Server.HtmlEncode(rs("WelcomeInfo") & "") & "</textarea></p>")
		' The radio names must equal the names the save loop reads, IsReg, IsLogin, RegMail and
		' IsLock; renaming one side alone makes that switch save as 0 on every submit.
		Response.Write("<p>Registration open: " & YesNo("IsReg", rs("IsReg")) & "</p>")
		Response.Write("<p>New members may sign in at once (No: they wait for approval): " & YesNo("IsLogin", rs("IsLogin")) & "</p>")
		Response.Write("<p>Mail the welcome text on registration: " & YesNo("RegMail", rs("RegMail")) & "</p>")
		Response.Write("<p>Member sign-in locked: " & YesNo("IsLock", rs("IsLock")) & "</p>")
		Response.Write("<p><input type=""submit"" value=""Save"" /></p></form></body></html>")
		' All fields are read before the recordset is closed; moving this line above any rs(...)
		' read would make that read fail.
		rs.Close()
	End Sub
	'是/否单选按钮
	Private Function YesNo(ByVal name, ByVal value)
		' value & "" turns any field value into text before comparing, so a stored 1 makes
		' CheckRadio("1", "1") on the Yes button and CheckRadio("1", "0") on the No button; a Null
		' column gives "" for both comparisons. Whatever CheckRadio returns is placed inside the
		' input tag.
		YesNo = "<input type=""radio"" name=""" & name & """ value=""1""" & CheckRadio(value & "", "1") & " />Yes <input type=""radio"" name=""" & name & """ value=""0""" & CheckRadio(value & "", "0") & " />No"
	End Function

	''' <summary>
	''' Handles Me.Load ties this to the page's Load event, which fires on the first request and on
	''' the post back alike, so the helpers are built anew for every request.
	''' </summary>
	Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
		
		' The page must be stored as host before the helpers are built, because
		' Sytavex_Net_InitIncludeFiles copies this field into each helper. If it were set after
		' that call, every helper would hold Nothing as its host.
		Sytavex_Net_Host_Class_Object = Me
		
		Call Sytavex_Net_InitIncludeFiles()
		' Runs only after all four helpers exist, so the page's own setup can use the delegating
		' members below. If these two calls were swapped, any of those members would throw a
		' NullReferenceException.
		Call Sytavex_Net_Page_Init()
		
	End Sub
	
	''' <summary>
	''' The page keeps no copy: the getter and setter go straight to ASPX_Conn, so a value set here
	''' is the one ASPX_Conn itself holds.
	''' </summary>
	Public Property Conn()
    	Get
    		Conn = ASPX_Conn.Conn
    	End Get
    	Set(value)
    		ASPX_Conn.Conn = value
    	End Set
    End Property
    ''' <summary>
    ''' ConnStr and DB follow the same pattern as Conn: the page stores nothing, and reading after a
    ''' set returns whatever ASPX_Conn then holds.
    ''' </summary>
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
    ''' <summary>
    ''' The result is whatever ASPX_Conn.CloseConn returns; the declaration has no type, so it comes
    ''' back as Object.
    ''' </summary>
    Public Function CloseConn()
		CloseConn = ASPX_Conn.CloseConn()
    End Function
    Public Function CloseRs()
		CloseRs = ASPX_Conn.CloseRs()
    End Function
	
	''' <summary>
	''' Shared and fixed, so these can be read without an instance and before the helpers exist,
	''' unlike the instance members below.
	''' </summary>
	Public Shared ReadOnly Property CE_Conn()
		Get
			' These values are untyped Object properties holding plain integers; reading one gives
			' a boxed Integer, not text.
			CE_Conn = 525732
		End Get
	End Property
	Public Shared ReadOnly Property CE_RS()
		Get
			CE_RS = 525768
		End Get
	End Property
	Public Shared ReadOnly Property CE_FSO()
		Get
			CE_FSO = 525802
		End Get
	End Property
	Public Shared ReadOnly Property CE_HTTP()
		Get
			CE_HTTP = 525858
		End Get
	End Property
	''' <summary>
	''' This page-level Charsetutf8 returns a number; the HTML head written in Sytavex_Net_Page_Init
	''' uses _Inc_Const.Charsetutf8 instead, so changing this value does not change the rendered
	''' page.
	''' </summary>
	Public Shared ReadOnly Property Charsetutf8()
		Get
			Charsetutf8 = 525896
		End Get
	End Property
	''' <summary>
	''' With 8 bits per byte and 4 bytes per word, a word holds 4 × 8 = 32 bits, which is the value
	''' BITS_TO_A_WORD returns.
	''' </summary>
	Public Shared ReadOnly Property BITS_TO_A_BYTE()
		Get
			BITS_TO_A_BYTE = 8
		End Get
	End Property
	Public Shared ReadOnly Property BYTES_TO_A_WORD()
		Get
			BYTES_TO_A_WORD = 4
		End Get
	End Property
	''' <summary>
	''' Must stay equal to BYTES_TO_A_WORD times BITS_TO_A_BYTE: 4 × 8 = 32. Changing one of the
	''' three alone makes them disagree.
	''' </summary>
	Public Shared ReadOnly Property BITS_TO_A_WORD()
		Get
			BITS_TO_A_WORD = 32
		End Get
	End Property
	Public Shared ReadOnly Property BASE_64_CHARACTERS()
		Get
			BASE_64_CHARACTERS = 526038
		End Get
	End Property
	
	''' <summary>
	''' From here on, properties pass straight through to a helper in both directions and keep no
	''' state of their own. A value assigned on the page is the helper's value.
	''' </summary>
	Public Property InstalledObjects()
		Get
			' Reading this before Sytavex_Net_InitIncludeFiles, or after the unload, throws,
			' because ASPX_Admin_Function is then Nothing.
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
	''' Reaches two levels down, through ASPX_Admin_Function to ASPX_Inc_MD5. It needs
	''' ASPX_Admin_Function to be initialised, and throws if either reference is Nothing.
	''' </summary>
	Public Property m_lOnBits()
		Get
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
	''' Goes through ASPX_Admin_Function to ASPX_Inc_NoHack, so it throws if either reference is
	''' Nothing.
	''' </summary>
	Public Property server_v1()
		Get
			server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
		End Get
		Set(value)
			ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
		End Set
	End Property
	Public Property server_v2()
		Get
			server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
		End Get
		Set(value)
			ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
		End Set
	End Property
	Public Property CSB_NoSqlHack_AllStr()
		Get
			CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
		End Get
		Set(value)
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
		End Set
	End Property
	Public Property CSB_NoSqlHack_Str()
		Get
			CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
		End Get
		Set(value)
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
		End Set
	End Property
	Public Property CSB_NoSqlHack_ComeUrlGet()
		Get
			CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
		End Get
		Set(value)
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
		End Set
	End Property
	Public Property CSB_NoSqlHack_ComeUrlPost()
		Get
			CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
		End Get
		Set(value)
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
		End Set
	End Property
	Public Property CSB_NoSqlHack_Get()
		Get
			CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
		End Get
		Set(value)
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
		End Set
	End Property
	Public Property CSB_NoSqlHack_Post()
		Get
			CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
		End Get
		Set(value)
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
		End Set
	End Property
	Public Property CSB_NoSqlHack_i()
		Get
			CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
		End Get
		Set(value)
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
		End Set
	End Property


	''' <summary>
	''' This is the helper's own value, separate from the Shared BASE_64_CHARACTERS on this page;
	''' setting one does not change the other.
	''' </summary>
	Public Property sBASE_64_CHARACTERS()
    	Get
    		sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
    	End Get
    	Set(value)
    		ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
    	End Set
    End Property



	''' <summary>
	''' These wrappers take ByRef, so they pass the caller's own variable on to the helper rather
	''' than a copy.
	''' </summary>
	Public Sub ReturnMsgBox(ByRef message,ByRef gourl)
	
		' Sytavex_Net_Page_Init calls this with string literals; for a literal, ByRef passes a
		' temporary, so any change the helper makes to message or gourl is not seen by that
		' caller.
		Call ASPX_Admin_Function.ReturnMsgBox(message,gourl)
	
	End Sub
	Public Sub ReturnNoBox(ByRef gourl)
	
		Call ASPX_Admin_Function.ReturnNoBox(gourl)
	
	End Sub

	Public Sub ReturnHtmlInfo(ByRef title,ByRef info,ByRef gourl)

		Call ASPX_Admin_Function.ReturnHtmlInfo(title,info,gourl)
	
	End Sub
	Public Sub ReturnHtmlInfo2(ByRef title,ByRef info)
		
		Call ASPX_Admin_Function.ReturnHtmlInfo2(title,info)

    End Sub

	Sub ReturnErrMessage(ByRef title,ByRef info)
		
		Call ASPX_Admin_Function.ReturnErrMessage(title,info)
		
    End Sub
	
	
	Public Sub md5_FF(ByRef a,ByRef b,ByRef c,ByRef d,ByRef x,ByRef s,ByRef ac)
	
		' The md5_ round routines pass all seven arguments ByRef through two objects,
		' ASPX_Admin_Function and then ASPX_Inc_MD5, so a change the helper makes to a variable
		' argument reaches the original caller's variable.
		Call ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a,b,c,d,x,s,ac)
	
	End Sub
	Public Sub md5_GG(ByRef a,ByRef b,ByRef c,ByRef d,ByRef x,ByRef s,ByRef ac)
	
		Call ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a,b,c,d,x,s,ac)
	
	End Sub
	Public Sub md5_HH(ByRef a,ByRef b,ByRef c,ByRef d,ByRef x,ByRef s,ByRef ac)
	
		Call ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a,b,c,d,x,s,ac)

	End Sub
	Public Sub md5_II(ByRef a,ByRef b,ByRef c,ByRef d,ByRef x,ByRef s,ByRef ac)
	
		Call ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a,b,c,d,x,s,ac)
	
	End Sub
	

    '检查Qianbo域名
    Public Function CheckSytavexDomain()
		
		' This takes no argument, so its result comes only from what ASPX_Admin_Function reads or
		' holds; the page adds nothing to it.
		CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain()

    End Function
	Public Function SytavexDomainFree()
		
		SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree()

    End Function
	
	Public Function CheckFile(ByRef FilePath)

		' From here the file wrappers hand their ByRef arguments to ASPX_Admin_Function unchanged
		' and return its result as Object, whatever type the helper produced.
		CheckFile = ASPX_Admin_Function.CheckFile(FilePath)
	
	End Function

	Public Function ReadText(ByRef Fileurl,ByRef Charset)
        
        ReadText = ASPX_Admin_Function.ReadText(Fileurl,Charset)
    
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
	
	''' <summary>
	''' The digits or length argument goes to the helper as given; any range check on it, such as
	''' for zero or a negative count, happens there, not on this page.
	''' </summary>
	Public Function rannumkey(ByRef digits)
	
		rannumkey = ASPX_Admin_Function.rannumkey(digits)
	
	End Function
	
	Public Function FormatDate(ByRef sTime,ByRef Types)
	
		FormatDate = ASPX_Admin_Function.FormatDate(sTime,Types)
	
	End Function

	Public Function gotTopic(ByRef Sytavex_Net_Str,ByRef strlen)
        gotTopic = ASPX_Admin_Function.gotTopic(Sytavex_Net_Str,strlen)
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
    Public Function GetTotalSize(ByRef GetLocal,ByRef Sytavex_Net_GetType)
    	GetTotalSize = ASPX_Admin_Function.GetTotalSize(GetLocal,Sytavex_Net_GetType)
    End Function
    Public Function DateToStr(ByRef Sytavex_Net_DateTime,ByRef ShowType)
    	DateToStr = ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime,ShowType)
    End Function
    Public Function randomStr(ByRef intLength)
        randomStr = ASPX_Admin_Function.randomStr(intLength)
    End Function
    Public Function CopyFiles(ByRef TempSource,ByRef TempEnd)
    	CopyFiles = ASPX_Admin_Function.CopyFiles(TempSource,TempEnd)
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
	''' RD and Path declare their parameter with no modifier, which in VB.NET means ByVal, so unlike
	''' the neighbouring wrappers they hand the helper a copy of the caller's sPath.
	''' </summary>
	Public Function RD(sPath)
	
		RD = ASPX_Admin_Function.RD(sPath)
	
	End Function
    Public Function Path(sPath)
    	
    	Path = ASPX_Admin_Function.Path(sPath)
    	
    End Function
    Public Function bc(ByRef t,ByRef s)
		
		bc = ASPX_Admin_Function.bc(t,s)

   	End Function
   	Public Function getcode()
		
		getcode = ASPX_Admin_Function.getcode()
		
    End Function

    ''' <summary>
    ''' The four mail arguments pass ByRef in the order mailsend, tomail, title, content; swapping
    ''' two at a call site is not caught, because all four are untyped.
    ''' </summary>
    Public Function SendMyMail(ByRef mailsend,ByRef tomail,ByRef title,ByRef content)
		
		SendMyMail = ASPX_Admin_Function.SendMyMail(mailsend,tomail,title,content)

    End Function

    Public Function PermitLevelIF(ByRef levelstr)
		
		PermitLevelIF = ASPX_Admin_Function.PermitLevelIF(levelstr)

    End Function

    Public Function LoadHtmlStr(ByRef sPath)
		
		LoadHtmlStr = ASPX_Admin_Function.LoadHtmlStr(sPath)

    End Function
	
	Public Function ReadFile(ByRef filePath,ByRef CharSet)
		
		ReadFile = ASPX_Admin_Function.ReadFile(filePath,CharSet)

    End Function
	
	''' <summary>
	''' datatable and wherestr are handed to the helper together and unchanged; how they are
	''' combined into a query is decided in ASPX_Admin_Function.
	''' </summary>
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
	
	''' <summary>
	''' Like the md5_ round routines, the bit helpers go through ASPX_Admin_Function to
	''' ASPX_Inc_MD5, so they throw if that nested reference is Nothing.
	''' </summary>
	Public Function LShift(ByRef lValue,ByRef iShiftBits)
		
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
	''' <summary>
	''' The whole digest call is delegated; sMessage and stype reach ASPX_Inc_MD5.MD5 unchanged, and
	''' the page returns its result as is.
	''' </summary>
	Public Function MD5(ByRef sMessage,ByRef stype)
		
		MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage,stype)
		
	End Function
	
	''' <summary>
	''' Unlike most wrappers here, these take ByVal, so the helper receives copies and cannot change
	''' the caller's variables.
	''' </summary>
	Public Function InStrCheck(ByVal cValue,ByVal iValue)
	
		InStrCheck=ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue,iValue)
	
	End Function
	''' <summary>
	''' YesNo on this page calls this wrapper twice per radio group, always passing text on both
	''' sides, because it appends &amp; "" to the stored value.
	''' </summary>
	Public Function CheckRadio(ByVal sValue,ByVal cValue)
		
		CheckRadio=ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue,cValue)
	
	End Function
	Public Function MCheckRadio(ByVal sValue,ByVal cValue)
		
		MCheckRadio=ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue,cValue)
		
	End Function
	Public Function CheckSelect(ByVal sValue,ByVal cValue)
		
		CheckSelect=ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue,cValue)
	
	End Function
	Public Function CheckNull(ByVal sValue,ByVal cValue)
		
		CheckNull=ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue,cValue)
	
	End Function
	Public Function CheckIsNo(ByVal sValue,ByVal isValue,ByVal noValue)
		
		CheckIsNo=ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue,isValue,noValue)
	
	End Function
	Public Function CheckIsValue(ByVal cValue,ByVal tValue,ByVal isValue)
	
		CheckIsValue=ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue,tValue,isValue)
	
	End Function
	Public Function TitleSignIcon(ByVal tValue)
		
		TitleSignIcon=ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
	
	End Function
	''' <summary>
	''' From DiffDay through cutStr the parameters are ByRef again, even though they go to the same
	''' ASPX_Inc_Function helper as the ByVal wrappers just above.
	''' </summary>
	Public Function DiffDay(ByRef sTime)
		
		DiffDay=ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
	
	End Function
	Public Function IsNewIcon(ByRef sTime,ByRef sShow,ByRef sDay)
	
		IsNewIcon=ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime,sShow,sDay)
	
	End Function
	Public Function MyState(ByRef s)
	
		MyState=ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
	
	End Function
	Public Function FilterBadWord(ByRef c,ByRef b)
		
		FilterBadWord=ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c,b)

	End Function
	Public Function StopBadWord(ByRef c,ByRef b)
		
		StopBadWord=ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c,b)
	
	End Function
	Public Function StopReg(ByRef c,ByRef b)
		
		StopReg=ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c,b)
	
	End Function
	Public Function htmlencode2(ByRef Sytavex_Net_Str)
		
		htmlencode2=ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
		
	End Function
	Public Function cutStr(ByRef Sytavex_Net_Str,ByRef strlen)
		
		cutStr=ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str,strlen)
	
	End Function
	''' <summary>
	''' The Base64 wrappers go through ASPX_Admin_Function to ASPX_Inc_Base64, the same helper that
	''' holds sBASE_64_CHARACTERS.
	''' </summary>
	Public Function Base64Encode(ByVal asContents)
	
		Base64Encode=ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
		
	End Function
	Public Function Base64Decode(ByVal asContents)
	
		Base64Decode=ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
		
	End Function
	
	Public Function strUnicodeLen(ByVal asContents)
	
		strUnicodeLen=ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
		
	End Function
	Public Function strUnicode2Ansi(ByVal asContents)
	
		strUnicode2Ansi=ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
	
	End Function
	
	''' <summary>
	''' strAnsi2Unicode takes its argument ByRef, unlike the four ByVal Base64 and string wrappers
	''' before it, so it passes the caller's own variable.
	''' </summary>
	Public Function strAnsi2Unicode(ByRef asContents)
	
		strAnsi2Unicode=ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
		
	End Function
	
	''' <summary>
	''' Settings from here down live in ASPX_Inc_ConfigSetting; assigning one on the page changes
	''' the value held in that helper.
	''' </summary>
	Public Property sqlsetting()
		Get
			' sqlsetting and rssetting live in the config helper and are distinct from this page's
			' own sql and rs fields; assigning the page's rs leaves rssetting unchanged.
			sqlsetting = ASPX_Inc_ConfigSetting.sqlsetting
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.sqlsetting = value
		End Set
	End Property

	Public Property rssetting()
		Get
			rssetting = ASPX_Inc_ConfigSetting.rssetting
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.rssetting = value
		End Set
	End Property

	Public Property cachesysdata()
		Get
			cachesysdata = ASPX_Inc_ConfigSetting.cachesysdata
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.cachesysdata = value
		End Set
	End Property

	Public Property TemplateHtml()
		Get
			TemplateHtml = ASPX_Inc_ConfigSetting.TemplateHtml
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.TemplateHtml = value
		End Set
	End Property

	Public Property FName()
		Get
			FName = ASPX_Inc_ConfigSetting.FName
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.FName = value
		End Set
	End Property
	Public Property MainMenuID()
		Get
			MainMenuID = ASPX_Inc_ConfigSetting.MainMenuID
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.MainMenuID = value
		End Set
	End Property
	Public Property SiteName()
		Get
			SiteName = ASPX_Inc_ConfigSetting.SiteName
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.SiteName = value
		End Set
	End Property
	Public Property SiteIsClose()
		Get
			SiteIsClose = ASPX_Inc_ConfigSetting.SiteIsClose
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.SiteIsClose = value
		End Set
	End Property
	Public Property CloseIntro()
		Get
			CloseIntro = ASPX_Inc_ConfigSetting.CloseIntro
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.CloseIntro = value
		End Set
	End Property
	Public Property CompanyName()
		Get
			CompanyName = ASPX_Inc_ConfigSetting.CompanyName
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.CompanyName = value
		End Set
	End Property
	''' <summary>
	''' Because these properties are untyped, a value assigned here keeps its original type; no
	''' date, number or boolean conversion happens on the page.
	''' </summary>
	Public Property CreatTime()
		Get
			CreatTime = ASPX_Inc_ConfigSetting.CreatTime
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.CreatTime = value
		End Set
	End Property
	Public Property SiteICP()
		Get
			SiteICP = ASPX_Inc_ConfigSetting.SiteICP
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.SiteICP = value
		End Set
	End Property
	Public Property AdminMail()
		Get
			AdminMail = ASPX_Inc_ConfigSetting.AdminMail
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.AdminMail = value
		End Set
	End Property
	Public Property HtmlPath()
		Get
			HtmlPath = ASPX_Inc_ConfigSetting.HtmlPath
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.HtmlPath = value
		End Set
	End Property
	Public Property FNExtName()
		Get
			FNExtName = ASPX_Inc_ConfigSetting.FNExtName
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.FNExtName = value
		End Set
	End Property
	Public Property FNType()
		Get
			FNType = ASPX_Inc_ConfigSetting.FNType
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.FNType = value
		End Set
	End Property
	Public Property ProFNType()
		Get
			ProFNType = ASPX_Inc_ConfigSetting.ProFNType
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.ProFNType = value
		End Set
	End Property
	''' <summary>
	''' The PerPage values are passed through untouched; if one is used as a count elsewhere, text
	''' or a zero assigned here reaches that code unchanged.
	''' </summary>
	Public Property PerPageInfo()
		Get
			PerPageInfo = ASPX_Inc_ConfigSetting.PerPageInfo
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.PerPageInfo = value
		End Set
	End Property
	Public Property PerPagePic()
		Get
			PerPagePic = ASPX_Inc_ConfigSetting.PerPagePic
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.PerPagePic = value
		End Set
	End Property
	Public Property PerPagePro()
		Get
			PerPagePro = ASPX_Inc_ConfigSetting.PerPagePro
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.PerPagePro = value
		End Set
	End Property
	Public Property PerPageShop()
		Get
			PerPageShop = ASPX_Inc_ConfigSetting.PerPageShop
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.PerPageShop = value
		End Set
	End Property
	Public Property PerPageDown()
		Get
			PerPageDown = ASPX_Inc_ConfigSetting.PerPageDown
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.PerPageDown = value
		End Set
	End Property
	Public Property PerPageJob()
		Get
			PerPageJob = ASPX_Inc_ConfigSetting.PerPageJob
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.PerPageJob = value
		End Set
	End Property
	Public Property NewIsClose()
		Get
			NewIsClose = ASPX_Inc_ConfigSetting.NewIsClose
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.NewIsClose = value
		End Set
	End Property
	Public Property NewDays()
		Get
			NewDays = ASPX_Inc_ConfigSetting.NewDays
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.NewDays = value
		End Set
	End Property
	''' <summary>
	''' SysSkinID, CateJobID and MainMenuID are simple pass-throughs as well; an ID assigned here is
	''' the value ASPX_Inc_ConfigSetting holds afterwards.
	''' </summary>
	Public Property SysSkinID()
		Get
			SysSkinID = ASPX_Inc_ConfigSetting.SysSkinID
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.SysSkinID = value
		End Set
	End Property
	Public Property CateJobID()
		Get
			CateJobID = ASPX_Inc_ConfigSetting.CateJobID
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.CateJobID = value
		End Set
	End Property
	Public Property IndexTitle()
		Get
			IndexTitle = ASPX_Inc_ConfigSetting.IndexTitle
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.IndexTitle = value
		End Set
	End Property
	Public Property IndexFileName()
		Get
			IndexFileName = ASPX_Inc_ConfigSetting.IndexFileName
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.IndexFileName = value
		End Set
	End Property
	Public Property IndexKeywords()
		Get
			IndexKeywords = ASPX_Inc_ConfigSetting.IndexKeywords
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.IndexKeywords = value
		End Set
	End Property
	Public Property IndexDescription()
		Get
			IndexDescription = ASPX_Inc_ConfigSetting.IndexDescription
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.IndexDescription = value
		End Set
	End Property
	Public Property SplitText()
		Get
			SplitText = ASPX_Inc_ConfigSetting.SplitText
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.SplitText = value
		End Set
	End Property
	''' <summary>
	''' rsskin and sqlskin are separate from rssetting and sqlsetting above, although all four live
	''' in ASPX_Inc_ConfigSetting; setting one pair does not change the other.
	''' </summary>
	Public Property rsskin()
		Get
			rsskin = ASPX_Inc_ConfigSetting.rsskin
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.rsskin = value
		End Set
	End Property
	Public Property sqlskin()
		Get
			sqlskin = ASPX_Inc_ConfigSetting.sqlskin
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.sqlskin = value
		End Set
	End Property
	''' <summary>
	''' The six show_ properties each map to their own member of the config helper; assigning one
	''' through the page changes the helper's value directly.
	''' </summary>
	Public Property show_indextemplate()
		Get
			show_indextemplate = ASPX_Inc_ConfigSetting.show_indextemplate
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.show_indextemplate = value
		End Set
	End Property
	Public Property show_cssjs()
		Get
			show_cssjs = ASPX_Inc_ConfigSetting.show_cssjs
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.show_cssjs = value
		End Set
	End Property
	Public Property show_header()
		Get
			show_header = ASPX_Inc_ConfigSetting.show_header
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.show_header = value
		End Set
	End Property
	Public Property show_bottom()
		Get
			show_bottom = ASPX_Inc_ConfigSetting.show_bottom
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.show_bottom = value
		End Set
	End Property
	Public Property show_searchtemplate()
		Get
			show_searchtemplate = ASPX_Inc_ConfigSetting.show_searchtemplate
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.show_searchtemplate = value
		End Set
	End Property
	Public Property show_sitemaptemplate()
		Get
			show_sitemaptemplate = ASPX_Inc_ConfigSetting.show_sitemaptemplate
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.show_sitemaptemplate = value
		End Set
	End Property
	''' <summary>
	''' Like every other pass-through here, dataskin throws once Sytavex_Net_UnloadIncludeFiles has
	''' set ASPX_Inc_ConfigSetting to Nothing.
	''' </summary>
	Public Property dataskin()
		Get
			dataskin = ASPX_Inc_ConfigSetting.dataskin
		End Get
		Set(value)
			ASPX_Inc_ConfigSetting.dataskin = value
		End Set
	End Property
End Class
