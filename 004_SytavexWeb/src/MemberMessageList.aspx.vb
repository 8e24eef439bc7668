' Runs an admin page for short messages sent to members. On load it builds its helper objects
' around itself, carries out any Del, Add or Edit action on the Sytavex_Message table with
' parameterized ADO commands, and then writes a paged HTML table of all messages. The rest of the
' class forwards properties and functions to ASPX_Conn, ASPX_Admin_Function (and its MD5, NoHack,
' Base64 and Function members) and ASPX_Admin_Page, so callers can use them as members of the
' page. The call order matters: Page_Load sets the host object, then Sytavex_Net_InitIncludeFiles
' creates the helpers, then Sytavex_Net_Page_Init uses them; every forwarded member fails until
' the helpers exist.
Imports System.Web
Imports System.Web.Security
Imports System.Web.UI
Imports System.Web.HttpServerUtility

Partial Public Class _Admin_MemberMessageList
	Inherits System.Web.UI.Page
	
	#Region "Dim Variables"
	
	''' <summary>
	''' Holds the page instance once Page_Load has run. Each helper receives this reference before
	''' its own Sytavex_Net_InitIncludeFiles runs.
	''' </summary>
	Public Sytavex_Net_Host_Class_Object
	
	''' <summary>
	''' Helper objects created by Sytavex_Net_InitIncludeFiles and released by
	''' Sytavex_Net_UnloadIncludeFiles. They stay Nothing until the init call, so every wrapper
	''' below that uses them throws NullReferenceException if it runs earlier.
	''' </summary>
	Public ASPX_Conn As _Conn
	Public ASPX_Admin_Admin As _Admin_Admin
	Public ASPX_Admin_Function As _Admin_Function
	Public ASPX_Admin_Page As _Admin_Page
	
	''' <summary>
	''' Listing state shared by Sytavex_Net_Page_Init and ShowPage: the query text, the open
	''' recordset, the current row ID, the requested page and the record count.
	''' </summary>
	Public sql, rs, i, P, Total
	''' <summary>
	''' Sets the rows per page. It is used as the recordset PageSize and as the loop bound, so each
	''' page shows at most 12 messages.
	''' </summary>
	Public Const Max = 12
	Public Num, sqlcon, GroupName, IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig
	Public DataBaseName, ExtName, SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword
	Public AdminCheckID, AdminCheckUserName, AdminCheckPassWord, AdminCheckIsAdmin, AdminCheckLoginState
	
	#End Region
	
	#Region "Sytavex Function"
	
		''' <summary>
		''' Each helper gets the host reference before its own init call, so the host must already
		''' be set; Page_Load assigns it first for that reason.
		''' </summary>
		Public Sub Sytavex_Net_InitIncludeFiles()	
			ASPX_Conn = New _Conn()
			ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
			ASPX_Conn.Sytavex_Net_InitIncludeFiles()
			ASPX_Admin_Admin = New _Admin_Admin()
			ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
			ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
			ASPX_Admin_Function = New _Admin_Function()
			ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
			ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
			ASPX_Admin_Page = New _Admin_Page()
			ASPX_Admin_Page.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
			ASPX_Admin_Page.Sytavex_Net_InitIncludeFiles()
		End Sub
		
		''' <summary>
		''' Calls each helper's own unload and then drops the reference. If this runs before
		''' Sytavex_Net_InitIncludeFiles, the first call is made on Nothing and throws.
		''' </summary>
		Public Sub Sytavex_Net_UnloadIncludeFiles()
			ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
			ASPX_Conn = Nothing
			ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
			ASPX_Admin_Admin = Nothing
			ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
			ASPX_Admin_Function = Nothing
			ASPX_Admin_Page.Sytavex_Net_UnloadIncludeFiles()
			ASPX_Admin_Page = Nothing
		End Sub
	
		'给会员的短消息: Action=Add 发送, Action=Edit&ID= 修改, Action=Del&ID= 删除(表单在 MemberMessage.aspx 和 MemberMessageEdit.aspx); 然后分页列出, 每页 Max 条
		Public Sub Sytavex_Net_Page_Init()
			' The helpers' Page_Init calls run before the command below attaches to Conn, which is
			' read through ASPX_Conn.
			ASPX_Conn.Sytavex_Net_Page_Init()
			ASPX_Admin_Admin.Sytavex_Net_Page_Init()
			ASPX_Admin_Function.Sytavex_Net_Page_Init()
			' Appending & "" turns a missing query value into an empty string, so the comparisons
			' below do not fail on Nothing. Any Action other than Del, Add or Edit falls through
			' to the listing only.
			Dim Action = Request.QueryString("Action") & "", cmd = Interaction.CreateObject("ADODB.Command")
			' The command is late-bound through COM, so type errors only show up at run time.
			cmd.ActiveConnection = Conn
			If Action = "Del" Then
				cmd.CommandText = "delete from Sytavex_Message where ID=?"
				' ADO CreateParameter arguments are name, type, direction, size and value; 3 is
				' adInteger and 1 is adParamInput. Val turns a missing or non-numeric ID into 0.
				cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, Val(Request.QueryString("ID") & "")))
				cmd.Execute()
				ReturnMsgBox("Deleted.", "MemberMessageList.aspx")
			ElseIf Action = "Add" Or Action = "Edit" Then
				Dim Title = Trim(Request.Form("Title") & "")
				' This command first checks that the member exists. Its CommandText is then
				' replaced, but its parameter collection is kept for the insert or update.
				cmd.CommandText = "select ID from Sytavex_Member where ID=?"
				' This parameter is added once and then serves two purposes: it is the single
				' placeholder of the existence check and the first placeholder (MemberID) of the
				' insert or update. An empty MemberID becomes Val("") = 0.
				cmd.Parameters.Append(cmd.CreateParameter("member", 3, 1, 4, Val(Request.Form("MemberID") & "")))
				' EOF on the first read means no Sytavex_Member row has that ID.
				If cmd.Execute().EOF Then ReturnMsgBox("Choose the member who gets the message.", "")
				If Title = "" Then ReturnMsgBox("The title must not be empty.", "")
				' Type 202 is adVarWChar, limited here to 255 characters; it fills the Title
				' placeholder.
				cmd.Parameters.Append(cmd.CreateParameter("title", 202, 1, 255, Title))
				' Type 203 is adLongVarWChar; a size of 0 leaves the length to the value. It fills
				' the Content placeholder.
				cmd.Parameters.Append(cmd.CreateParameter("content", 203, 1, 0, Request.Form("Content") & ""))
				' Parameters bind by position, so the append order member, title, content (and id
				' for Edit) must match the placeholder order in each CommandText.
				If Action = "Add" Then
					' New messages start unread (IsRead 0), and AddTime comes from the database's
					' Now(), not the web server clock.
					cmd.CommandText = "insert into Sytavex_Message (MemberID,Title,Content,IsRead,AddTime) values (?,?,?,0,Now())"
				Else
					' The update leaves IsRead and AddTime unchanged, so editing a message does
					' not mark it unread or re-date it.
					cmd.CommandText = "update Sytavex_Message set MemberID=?,Title=?,Content=? where ID=?"
					' The ID is appended last to match the final placeholder of the WHERE clause;
					' for Add this parameter is never created.
					cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, Val(Request.QueryString("ID") & "")))
				End If
				cmd.Execute()
				ReturnMsgBox(IIf(Action = "Add", "Sent.", "Saved."), "MemberMessageList.aspx")
			End If
			' A missing or non-numeric page value gives 0. The clamp further down turns that into
			' page 1.
			P = Val(Request.QueryString("page") & "")
			' The left join keeps messages whose member row no longer exists; they show an empty
			' "To" cell. Ordering by ID desc puts the newest messages first.
			sql = "select g.ID,g.Title,g.IsRead,g.AddTime,m.UserName from Sytavex_Message g left join Sytavex_Member m on g.MemberID=m.ID order by g.ID desc"
			rs = Conn.Execute(sql)
			Total = rs.RecordCount
			Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Messages to members</title></head><body><p><a href=""MemberMessage.aspx"">Send a message</a></p>")
			' ShowPage receives Total, Max, P and Num ByRef. Num is read below as the highest page
			' number.
			Response.Write("<p>" & ShowPage(Total, Max, P, Num) & "</p><table border=""1""><tr><th>ID</th><th>To</th><th>Title</th><th>Read</th><th>Sent</th><th></th></tr>")
			' The recordset is only paged when it holds rows. With Total 0 the loop sees EOF at
			' once and writes an empty table.
			If Total > 0 Then
				rs.PageSize = Max
				' Clamps the requested page into 1..Num. For example, P = 0 gives page 1; P = 5
				' with Num = 3 gives page 3; P = 2 starts at record 13, since Max is 12.
				rs.AbsolutePage = IIf(P < 1, 1, IIf(P > Num, Num, P))
			End If
			' The loop stops after Max rows or at the end of the recordset, whichever comes first.
			' This keeps the last page short when the count is not a multiple of 12.
			For n = 1 To Max
				If rs.EOF Then Exit For
				i = rs("ID")
				' Null user names and titles become "" before encoding. IsRead shows "Yes" only
				' for the value 1; 0 or Null shows "No".
				Response.Write("<tr><td>" & i & "</td><td>" & Server.HtmlEncode(rs("UserName") & "") & "</td><td>" & Server.HtmlEncode(rs("Title") & "") & "</td><td>" & IIf(Val(rs("IsRead") & "") = 1, "Yes", "No") & "</td><td>" & rs("AddTime"))
				' The ampersand in the Delete link is written as &amp; so the HTML is valid. The
				' browser still sends Action=Del&ID=n, and the confirm dialog cancels navigation
				' when declined.
				Response.Write("</td><td><a href=""MemberMessageEdit.aspx?ID=" & i & """>Edit</a> | <a href=""MemberMessageList.aspx?Action=Del&amp;ID=" & i & """ onclick=""return confirm('Delete this message?');"">Delete</a></td></tr>")
				rs.MoveNext()
			Next
			rs.Close()
			Response.Write("</table></body></html>")
		End Sub

		Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
			' The host must be set before Sytavex_Net_InitIncludeFiles, which hands it to every
			' helper.
			Sytavex_Net_Host_Class_Object = Me
			Sytavex_Net_InitIncludeFiles()
			Sytavex_Net_Page_Init()
		End Sub
		
	#End Region
	
	#Region "ASPX_Conn Page"
	
		''' <summary>
		''' Reads and writes go straight to ASPX_Conn, so the page and the connection helper always
		''' share one connection object.
		''' </summary>
		Public Property Conn()
			Get
				Conn = ASPX_Conn.Conn
			End Get
			Set(value)
				ASPX_Conn.Conn = value
			End Set
		End Property
		
		Public Property [ConnStr]()
			Get
				[ConnStr] = ASPX_Conn.[ConnStr]
			End Get
			Set(value)
				ASPX_Conn.[ConnStr] = value
			End Set
		End Property
		
		Public Property [DB]()
			Get
				[DB] = ASPX_Conn.[DB]
			End Get
			Set(value)
				ASPX_Conn.[DB] = value
			End Set
		End Property
		
		Public Function CloseConn()
			CloseConn = ASPX_Conn.CloseConn()
		End Function
		
		Public Function CloseRs()
			CloseRs = ASPX_Conn.CloseRs()
		End Function
	
	#End Region
	
	#Region "ASPX_Admin_Admin Page"

	#End Region
	
	#Region "ASPX_Admin_Function Page"
	
		''' <summary>
		''' The shared constants down to BASE_64_CHARACTERS return fixed values that do not depend
		''' on any helper, so they work before initialization.
		''' </summary>
		Public Shared ReadOnly Property CE_Conn()
			Get
				CE_Conn = "1"
			End Get
		End Property
	
		Public Shared ReadOnly Property CE_RS()
			Get
				CE_RS = "2"
			End Get
		End Property
	
		Public Shared ReadOnly Property CE_FSO()
			Get
				CE_FSO = "3"
			End Get
		End Property
	
		Public Shared ReadOnly Property CE_HTTP()
			Get
				CE_HTTP = "4"
			End Get
		End Property
	
		Public Shared ReadOnly Property Charsetutf8()
			Get
				Charsetutf8 = "utf-8"
			End Get
		End Property
	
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
	
		Public Shared ReadOnly Property BITS_TO_A_WORD()
			Get
				' Equals BITS_TO_A_BYTE times BYTES_TO_A_WORD: 8 × 4 = 32.
				BITS_TO_A_WORD = 32
			End Get
		End Property
	
		Public Shared ReadOnly Property BASE_64_CHARACTERS()
			Get
				' Holds the standard Base64 alphabet of 64 symbols followed by the "=" padding
				' character.
				BASE_64_CHARACTERS = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/="
			End Get
		End Property
	
		''' <summary>
		''' The properties from here to sBASE_64_CHARACTERS read and write state held by
		''' ASPX_Admin_Function or by its ASPX_Inc_MD5, ASPX_Inc_NoHack and ASPX_Inc_Base64 members.
		''' A value set through the page is therefore the one those helpers use.
		''' </summary>
		Public Property InstalledObjects()
			Get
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
	
		Public Property sBASE_64_CHARACTERS()
			Get
				sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
			End Get
			Set(value)
				ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
			End Set
		End Property
		
		''' <summary>
		''' The message and redirect target are passed through unchanged. Sytavex_Net_Page_Init
		''' calls this after each action and after each failed form check.
		''' </summary>
		Public Sub ReturnMsgBox(ByRef  message, ByRef  gourl)

				ASPX_Admin_Function.ReturnMsgBox(message, gourl)

		End Sub
		
		Public Sub ReturnNoBox(ByRef  gourl)

				ASPX_Admin_Function.ReturnNoBox(gourl)

		End Sub
		
		Public Sub ReturnHtmlInfo(ByRef  title, ByRef  info, ByRef  gourl)

				ASPX_Admin_Function.ReturnHtmlInfo(title, info, gourl)

		End Sub
		
		Public Sub ReturnHtmlInfo2(ByRef  title, ByRef  info)

				ASPX_Admin_Function.ReturnHtmlInfo2(title, info)

		End Sub
		
		Public Sub ReturnErrMessage(ByRef  title, ByRef  info)

				ASPX_Admin_Function.ReturnErrMessage(title, info)

		End Sub
		
		''' <summary>
		''' All arguments are ByRef and are passed on ByRef, so any change the MD5 helper makes to a
		''' reaches the original caller's variable.
		''' </summary>
		Public Sub md5_FF(ByRef  a, ByRef  b, ByRef  c, ByRef  d, ByRef  x, ByRef  s, ByRef  ac)

				ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)

		End Sub
		
		Public Sub md5_GG(ByRef  a, ByRef  b, ByRef  c, ByRef  d, ByRef  x, ByRef  s, ByRef  ac)

				ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)

		End Sub
		
		Public Sub md5_HH(ByRef  a, ByRef  b, ByRef  c, ByRef  d, ByRef  x, ByRef  s, ByRef  ac)

				ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)

		End Sub
		
		Public Sub md5_II(ByRef  a, ByRef  b, ByRef  c, ByRef  d, ByRef  x, ByRef  s, ByRef  ac)

				ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)

		End Sub
		
		''' <summary>
		''' The functions from here to ReplaceBadChar each return whatever ASPX_Admin_Function
		''' returns for the same arguments. They add no checks of their own.
		''' </summary>
		Public Function CheckSytavexDomain()
			CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain()
		End Function
		
		Public Function SytavexDomainFree()
			SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree()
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
		''' The bit and round functions of the MD5 helper are exposed here, so page code can reach
		''' the same routines that MD5 uses.
		''' </summary>
		Public Function LShift(ByRef lValue, ByRef iShiftBits )
			LShift = ASPX_Admin_Function.ASPX_Inc_MD5.LShift( lValue, iShiftBits )
		End Function
		Public Function RShift(ByRef lValue, ByRef iShiftBits )
			RShift = ASPX_Admin_Function.ASPX_Inc_MD5.RShift( lValue, iShiftBits )
		End Function
		
		Public Function RotateLeft(ByRef lValue, ByRef iShiftBits )
			RotateLeft = ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft( lValue, iShiftBits )
		End Function
		
		Public Function AddUnsigned(ByRef lX, ByRef lY )
			AddUnsigned = ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned( lX, lY )
		End Function
		
		Public Function md5_F(ByRef x, ByRef y, ByRef z )
			md5_F = ASPX_Admin_Function.ASPX_Inc_MD5.md5_F( x, y, z )
		End Function
		
		Public Function md5_G(ByRef x, ByRef y, ByRef z )
			md5_G = ASPX_Admin_Function.ASPX_Inc_MD5.md5_G( x, y, z )
		End Function
		
		Public Function md5_H(ByRef x, ByRef y, ByRef z )
			md5_H = ASPX_Admin_Function.ASPX_Inc_MD5.md5_H( x, y, z )
		End Function
		
		Public Function md5_I(ByRef x, ByRef y, ByRef z )
			md5_I = ASPX_Admin_Function.ASPX_Inc_MD5.md5_I( x, y, z )
		End Function
		
		Public Function ConvertToWordArray(ByRef sMessage )
			ConvertToWordArray = ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray( sMessage )
		End Function
			
		Public Function WordToHex(ByRef lValue )	
			WordToHex = ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex( lValue )
		End Function
		
		''' <summary>
		''' Returns the ASPX_Inc_MD5 result for sMessage, with stype passed through unchanged.
		''' </summary>
		Public Function MD5(ByRef sMessage, ByRef stype )
			MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5( sMessage, stype )
		End Function
	'--------------------------------------Sytavex_Net_Function.asp生成部分----------------------------------	
	
		Public Function InStrCheck(ByVal cValue, ByVal iValue)
			' The helpers from here to cutStr come from ASPX_Inc_Function inside
			' ASPX_Admin_Function. Unlike the wrappers above, most take ByVal arguments.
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
		
	#End Region
	
	#Region "ASPX_Admin_Page Page"
	
		''' <summary>
		''' Because all four arguments are ByRef, any value ASPX_Admin_Page assigns to Num lands in
		''' the page's Num field. Sytavex_Net_Page_Init then uses that field to clamp the page
		''' number.
		''' </summary>
		Public Function ShowPage(ByRef Total, ByRef Max, ByRef P, ByRef Num)
			ShowPage = ASPX_Admin_Page.ShowPage(Total, Max, P, Num)
		End Function
	#End Region

	''' <summary>
	''' The Base64 and Unicode/ANSI helpers below forward to ASPX_Inc_Base64. That object is reached
	''' through ASPX_Admin_Function, so it is only available after Sytavex_Net_InitIncludeFiles.
	''' </summary>
	Public Function Base64Encode(asContents)
		Base64Encode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
	End Function
	
	Public Function Base64Decode(asContents)
		Base64Decode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
	End Function
	
	Public Function strUnicodeLen(asContents)
		strUnicodeLen = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
	End Function
	
	Public Function strUnicode2Ansi(asContents)
		strUnicode2Ansi = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
	End Function
	
	Public Function strAnsi2Unicode(ByRef asContents)
		strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
	End Function
	
End Class
