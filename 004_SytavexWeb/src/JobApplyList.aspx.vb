' Renders an admin page that lists job applications, filtered by job, read state and applicant
' name, one page at a time. On Load the page makes itself the host, builds four helper objects
' (connection, admin, function and paging), and then runs Sytavex_Net_Page_Init. That method
' writes a search form, runs a parameterised ADO query and writes one page of results as a table.
' Nearly all the properties and methods after that only forward to the helper objects. They work
' only after Sytavex_Net_InitIncludeFiles has run and before Sytavex_Net_UnloadIncludeFiles sets
' the helpers to Nothing. Filter values and page counters are kept in public fields that the steps
' share.
Imports Microsoft.VisualBasic
Imports System
Imports System.Web
Imports System.Web.UI.Page
Partial Public Class _Admin_JobApplyList
	Inherits System.Web.UI.Page
	''' <summary>
	''' Holds the page itself once Page_Load has run, and is handed to each helper so that the
	''' helpers can reach back to this page.
	''' </summary>
	public Sytavex_Net_Host_Class_Object as Object
	''' <summary>
	''' Rows per page. It becomes the recordset's PageSize and so caps how many rows the listing
	''' loop writes.
	''' </summary>
	Public Const Max = 12
	''' <summary>
	''' These fields are declared without a type, so they are late-bound Object values. Here i holds
	''' the JobID filter, P the requested page, Num the page count, Total the record count, and iii
	''' the number of rows written on the current page.
	''' </summary>
	Public sql,rs,iii,i,KeyWord,StateID,P,Num,Total
	Public sqlcon,IsSqlDataBase,HttpUrl,SytavexCopyRight,SytavexXMLConfig,DataBaseName,ExtName,SqlLocalName,SqlDatabaseName,SqlUsername,SqlPassword
	Public AdminCheckID,AdminCheckUserName,AdminCheckPassWord,AdminCheckIsAdmin,AdminCheckLoginState
	Public ASPX_Conn As _Conn
	Public ASPX_Admin_Admin As _Admin_Admin
	Public ASPX_Admin_Function As _Admin_Function
	Public ASPX_Admin_Page As _Admin_Page
	''' <summary>
	''' Each helper is created, given the host reference, and then asked to initialise its own
	''' includes, in that order. The host must be assigned before that helper's
	''' Sytavex_Net_InitIncludeFiles runs.
	''' </summary>
	Public Sub Sytavex_Net_InitIncludeFiles()
		ASPX_Conn =  new _Conn
		ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
		ASPX_Conn.Sytavex_Net_InitIncludeFiles()
		ASPX_Admin_Admin =  new _Admin_Admin
		ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
		ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
		ASPX_Admin_Function =  new _Admin_Function
		ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
		ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
		ASPX_Admin_Page =  new _Admin_Page
		ASPX_Admin_Page.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
		ASPX_Admin_Page.Sytavex_Net_InitIncludeFiles()
	End Sub
	''' <summary>
	''' Each helper unloads its includes before its reference is cleared. After this, every
	''' forwarding member below would dereference Nothing.
	''' </summary>
	Public Sub Sytavex_Net_UnloadIncludeFiles()
		ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Conn = nothing
		ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Admin_Admin = nothing
		ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Admin_Function = nothing
		ASPX_Admin_Page.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Admin_Page = nothing
	End Sub
	'应聘列表: JobID 按职位, StateID 按状态(0 未读, 1 已读), KeyWord 按姓名筛选, 每页 Max 条; 查看 JobApplyShow.aspx?ID=
	Public Sub Sytavex_Net_Page_Init()
		' The connection helper is initialised first, because the query later in this method reads
		' Conn through it.
		ASPX_Conn.Sytavex_Net_Page_Init()
		ASPX_Admin_Admin.Sytavex_Net_Page_Init()
		ASPX_Admin_Function.Sytavex_Net_Page_Init()
		' Val reads leading digits and gives 0 when the value is missing or not numeric. For
		' example, "7x" becomes 7 and "" becomes 0, and 0 means all jobs in the query.
		i = Val(Request.QueryString("JobID"))
		' Concatenating "" turns a missing query value (Nothing) into an empty string, so Trim and
		' the comparisons below always get a string. An empty StateID means all states.
		StateID = Trim(Request.QueryString("StateID") & "")
		KeyWord = Trim(Request.QueryString("KeyWord") & "")
		Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Job applications</title></head><body>")
		' The hidden JobID field carries the current job filter into the next search, so that
		' changing state or name keeps the same job.
		Response.Write("<form method=""get"" action=""JobApplyList.aspx""><input type=""hidden"" name=""JobID"" value=""" & i & """ />State <select name=""StateID""><option value="""">All</option>")
		' Marks the option that matches the current StateID as selected, so the form shows the
		' filter already in use. For any value other than "0" or "1", All stays selected.
		Response.Write("<option value=""0""" & If(StateID = "0", " selected=""selected""", "") & ">New</option><option value=""1""" & If(StateID = "1", " selected=""selected""", "") & ">Read</option></select>")
		' The keyword is HTML-encoded before it is echoed into the value attribute, so quotes or
		' angle brackets in it cannot end the attribute.
		Response.Write(" Name <input type=""text"" name=""KeyWord"" value=""" & Server.HtmlEncode(KeyWord) & """ /> <input type=""submit"" value=""Search"" /></form>")
		' A late-bound ADO Command whose connection comes from the Conn property, which forwards
		' to ASPX_Conn.
		Dim cmd = CreateObject("ADODB.Command")
		cmd.ActiveConnection = Conn
		' Each optional filter is written as "(test that is true when unset or filter)". For
		' example, JobID 0 makes ?=0 true, so all jobs pass. StateID "" makes ?='' true, so all
		' states pass. An empty keyword becomes "%%", which matches every non-null TrueName.
		cmd.CommandText = "select ID,JobName,TrueName,Tel,Email,StateID,AddTime from Sytavex_JobApply where (?=0 or JobID=?) and (?='' or StateID=?) and TrueName like ? order by ID desc"
		' ADO binds ? markers by position, so these five parameters must be appended in the same
		' order as the markers. In the ADO constants, type 3 is adInteger, direction 1 is input,
		' and size 4 is in bytes. The same JobID value fills both job markers.
		cmd.Parameters.Append(cmd.CreateParameter("job", 3, 1, 4, i))
		cmd.Parameters.Append(cmd.CreateParameter("job", 3, 1, 4, i))
		' The state filter needs two parameters: the raw text (type 202, a variable-length Unicode
		' string) for the empty check, and its Val as an integer for the comparison. For example,
		' StateID "1" gives "1", which is not empty, and 1, so only StateID=1 rows pass.
		cmd.Parameters.Append(cmd.CreateParameter("state", 202, 1, 10, StateID))
		cmd.Parameters.Append(cmd.CreateParameter("state", 3, 1, 4, Val(StateID)))
		' The keyword is wrapped in % on both sides, so the name matches if it contains the
		' keyword anywhere.
		cmd.Parameters.Append(cmd.CreateParameter("key", 202, 1, 255, "%" & KeyWord & "%"))
		rs = cmd.Execute()
		' PageSize drives both the paging arithmetic in ShowPage and the row cap in the loop
		' below.
		rs.PageSize = Max
		' A missing or non-numeric page parameter gives P = 0, and the positioning step below
		' treats 0 like page 1.
		P = Val(Request.QueryString("page")) : Total = rs.RecordCount : Num = 0
		' Num is passed by reference, so ShowPage can set it. The clamp on P just below reads Num
		' after this call.
		Response.Write("<p>" & ShowPage(Total, rs.PageSize, P, Num) & "</p><table border=""1"">")
		Response.Write("<tr><th>ID</th><th>Job</th><th>Name</th><th>Phone</th><th>E-mail</th><th>State</th><th>Sent</th><th></th></tr>")
		' A requested page past the last page is pulled back to the last page. For example, page 9
		' with Num 3 shows page 3.
		If P > Num Then P = Num
		' Positioning is skipped for an empty result and for pages 0 or 1, where the cursor
		' already sits on the first record. Page 3 with a page size of 12 starts at record 25.
		If Not rs.EOF And P > 1 Then rs.AbsolutePage = P
		iii = 0
		' The loop stops at a full page or at the end of the data. For example, 30 records on page
		' 3 write 6 rows.
		Do While Not rs.EOF And iii < rs.PageSize
			' Adding "" turns database nulls into empty strings before HtmlEncode. ID is written
			' without encoding.
			Response.Write("<tr><td>" & rs("ID") & "</td><td>" & Server.HtmlEncode(rs("JobName") & "") & "</td><td>" & Server.HtmlEncode(rs("TrueName") & "") & "</td><td>" & Server.HtmlEncode(rs("Tel") & "") & "</td><td>" & Server.HtmlEncode(rs("Email") & ""))
			' Only a StateID of exactly "1" shows Read. Anything else, including null, shows New,
			' which matches the state filter.
			Response.Write("</td><td>" & If(rs("StateID") & "" = "1", "Read", "New") & "</td><td>" & rs("AddTime") & "</td><td><a href=""JobApplyShow.aspx?ID=" & rs("ID") & """>Open</a></td></tr>")
			iii = iii + 1
			rs.MoveNext()
		Loop
		rs.Close()
		Response.Write("</table></body></html>")
	End Sub

	Protected Sub Page_Load(ByVal sender as Object, ByVal e as System.EventArgs) Handles Me.Load
		' Assigning the host before the helpers are built is required, because
		' Sytavex_Net_InitIncludeFiles passes this reference to each helper.
		Sytavex_Net_Host_Class_Object = me
		' The helpers must exist before Sytavex_Net_Page_Init, which calls into them and reads
		' Conn.
		Sytavex_Net_InitIncludeFiles()	
		Sytavex_Net_Page_Init()
	End Sub
	''' <summary>
	''' Conn, ConnStr and DB read and write the connection helper's members directly. If ASPX_Conn
	''' is Nothing, they raise a NullReferenceException.
	''' </summary>
	Public Property Conn()
		Get
			return ASPX_Conn.Conn
		End Get
		Set(ByVal value)
			ASPX_Conn.Conn = value
		End Set
	End Property
	Public Property ConnStr()
		Get
			return ASPX_Conn.ConnStr
		End Get
		Set(ByVal value)
			ASPX_Conn.ConnStr = value
		End Set
	End Property
	Public Property DB()
		Get
			return ASPX_Conn.DB
		End Get
		Set(ByVal value)
			ASPX_Conn.DB = value
		End Set
	End Property
	''' <summary>
	''' CloseConn and CloseRs return whatever the connection helper returns.
	''' </summary>
	Public Function CloseConn()
		return ASPX_Conn.CloseConn()
	End Function
	Public Function CloseRs()
		return ASPX_Conn.CloseRs()
	End Function
	''' <summary>
	''' These shared read-only properties return fixed strings and can be read without a page
	''' instance. CE_Conn and CE_RS are the ADO ProgIDs that CreateObject accepts.
	''' </summary>
	Public Shared ReadOnly Property CE_Conn()
		Get
			return "adodb.connection"
		End Get
	End Property
	Public Shared ReadOnly Property CE_RS()
		Get
			return "adodb.recordset"
		End Get
	End Property
	Public Shared ReadOnly Property CE_FSO()
		Get
			return "Scripting.FileSystemObject"
		End Get
	End Property
	Public Shared ReadOnly Property CE_HTTP()
		Get
			return "Msxml2.ServerXMLHTTP"
		End Get
	End Property
	Public Shared ReadOnly Property Charsetutf8()
		Get
			return "adodb.Stream"
		End Get
	End Property
	Public Shared ReadOnly Property BITS_TO_A_BYTE()
		Get
			return 8
		End Get
	End Property
	Public Shared ReadOnly Property BYTES_TO_A_WORD()
		Get
			return 4
		End Get
	End Property
	''' <summary>
	''' The result 32 equals BITS_TO_A_BYTE times BYTES_TO_A_WORD, 8 × 4.
	''' </summary>
	Public Shared ReadOnly Property BITS_TO_A_WORD()
		Get
			return 32
		End Get
	End Property
	Public Shared ReadOnly Property BASE_64_CHARACTERS()
		Get
			return "Scripting.Dictionary"
		End Get
	End Property
	''' <summary>
	''' This property and o read and write members of the function helper, so they share that
	''' helper's state.
	''' </summary>
	Public Property InstalledObjects
		Get
			return ASPX_Admin_Function.InstalledObjects
		End Get
		Set(ByVal value)
			ASPX_Admin_Function.InstalledObjects = value
		End Set
	End Property
	Public Property o
		Get
			return ASPX_Admin_Function.o
		End Get
		Set(ByVal value)
			ASPX_Admin_Function.o = value
		End Set
	End Property
	''' <summary>
	''' m_lOnBits and m_l2Power reach one level deeper, into the MD5 object that the function helper
	''' holds.
	''' </summary>
	Public Property m_lOnBits
		Get
			return ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
		End Get
		Set(ByVal value)
			ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
		End Set
	End Property
	Public Property m_l2Power
		Get
			return ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
		End Get
		Set(ByVal value)
			ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
		End Set
	End Property
	''' <summary>
	''' These CSB_NoSqlHack and server properties read and write fields on the NoHack object held by
	''' the function helper.
	''' </summary>
	Public Property server_v1
		Get
			return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
		End Get
		Set(ByVal value)
			ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
		End Set
	End Property
	Public Property server_v2
		Get
			return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
		End Get
		Set(ByVal value)
			ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
		End Set
	End Property
	Public Property CSB_NoSqlHack_AllStr
		Get
			return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
		End Get
		Set(ByVal value)
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
		End Set
	End Property
	Public Property CSB_NoSqlHack_Str
		Get
			return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
		End Get
		Set(ByVal value)
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
		End Set
	End Property
	Public Property CSB_NoSqlHack_ComeUrlGet
		Get
			return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
		End Get
		Set(ByVal value)
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
		End Set
	End Property
	Public Property CSB_NoSqlHack_ComeUrlPost
		Get
			return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
		End Get
		Set(ByVal value)
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
		End Set
	End Property
	Public Property CSB_NoSqlHack_Get
		Get
			return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
		End Get
		Set(ByVal value)
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
		End Set
	End Property
	Public Property CSB_NoSqlHack_Post
		Get
			return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
		End Get
		Set(ByVal value)
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
		End Set
	End Property
	Public Property CSB_NoSqlHack_i
		Get
			return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
		End Get
		Set(ByVal value)
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
		End Set
	End Property
	''' <summary>
	''' Forwards to the Base64 object held by the function helper.
	''' </summary>
	Public Property sBASE_64_CHARACTERS
		Get
			return ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
		End Get
		Set(ByVal value)
			ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
		End Set
	End Property
	''' <summary>
	''' Parameters are ByRef, so any change the helper makes to message or gourl also reaches the
	''' caller's variables.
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
	''' These Subs return nothing. Any change the MD5 helper makes to a, b, c or d through ByRef
	''' reaches the caller.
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
	Public Function CheckSytavexDomain()
		return ASPX_Admin_Function.CheckSytavexDomain()
	End Function
	Public Function SytavexDomainFree()
		return ASPX_Admin_Function.SytavexDomainFree()
	End Function
	Public Function CheckFile(ByRef FilePath)
		return ASPX_Admin_Function.CheckFile(FilePath)
	End Function
	Public Function ReadText(ByRef Fileurl, ByRef Charset)
		return ASPX_Admin_Function.ReadText(Fileurl, Charset)
	End Function
	Public Function IsObjInstalled(ByRef strClassString)
		return ASPX_Admin_Function.IsObjInstalled(strClassString)
	End Function
	Public Function CreateDir(ByRef sPATH)
		return ASPX_Admin_Function.CreateDir(sPATH)
	End Function
	Public Function CreateFolder(ByRef sPATH)
		return ASPX_Admin_Function.CreateFolder(sPATH)
	End Function
	Public Function DelFile(ByRef fPath)
		return ASPX_Admin_Function.DelFile(fPath)
	End Function
	Public Function rannumkey(ByRef digits)
		return ASPX_Admin_Function.rannumkey(digits)
	End Function
	Public Function FormatDate(ByRef sTime, ByRef Types)
		return ASPX_Admin_Function.FormatDate(sTime, Types)
	End Function
	Public Function gotTopic(ByRef Sytavex_Net_Str, ByRef strlen)
		return ASPX_Admin_Function.gotTopic(Sytavex_Net_Str, strlen)
	End Function
	Public Function getFileInfo(ByRef FileName)
		return ASPX_Admin_Function.getFileInfo(FileName)
	End Function
	Public Function getPathList(ByRef pathName)
		return ASPX_Admin_Function.getPathList(pathName)
	End Function
	Public Function getFileIcons(ByRef Sytavex_Net_Str)
		return ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
	End Function
	Public Function GetTotalSize(ByRef GetLocal, ByRef Sytavex_Net_GetType)
		return ASPX_Admin_Function.GetTotalSize(GetLocal, Sytavex_Net_GetType)
	End Function
	Public Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
		return ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
	End Function
	Public Function randomStr(ByRef intLength)
		return ASPX_Admin_Function.randomStr(intLength)
	End Function
	Public Function CopyFiles(ByRef TempSource, ByRef TempEnd)
		return ASPX_Admin_Function.CopyFiles(TempSource, TempEnd)
	End Function
	Public Function DeleteFiles(ByRef FilePath)
		return ASPX_Admin_Function.DeleteFiles(FilePath)
	End Function
	Public Function FileExist(ByRef FilePath)
		return ASPX_Admin_Function.FileExist(FilePath)
	End Function
	''' <summary>
	''' DisI forwards its argument by reference to the function helper and returns that helper's
	''' result.
	''' </summary>
	Public Function DisI(ByRef b)
		return ASPX_Admin_Function.DisI(b)
	End Function
	''' <summary>
	''' RD and Path take sPath ByVal, which is VB.NET's default, unlike the ByRef neighbours, so the
	''' helper cannot change the caller's variable.
	''' </summary>
	Public Function RD(sPath)
		return ASPX_Admin_Function.RD(sPath)
	End Function
	Public Function Path(sPath)
		return ASPX_Admin_Function.Path(sPath)
	End Function
	Public Function bc(ByRef t, ByRef s)
		return ASPX_Admin_Function.bc(t, s)
	End Function
	Public Function getcode()
		return ASPX_Admin_Function.getcode()
	End Function
	Public Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
		return ASPX_Admin_Function.SendMyMail(mailsend, tomail, title, content)
	End Function
	Public Function PermitLevelIF(ByRef levelstr)
		return ASPX_Admin_Function.PermitLevelIF(levelstr)
	End Function
	Public Function LoadHtmlStr(ByRef sPath)
		return ASPX_Admin_Function.LoadHtmlStr(sPath)
	End Function
	Public Function ReadFile(ByRef filePath, ByRef CharSet)
		return ASPX_Admin_Function.ReadFile(filePath, CharSet)
	End Function
	Public Function showcount(ByRef datatable, ByRef wherestr)
		return ASPX_Admin_Function.showcount(datatable, wherestr)
	End Function
	Public Function GetContent(ByRef Sytavex_Net_Str, ByRef start, ByRef last, ByRef n)
		return ASPX_Admin_Function.GetContent(Sytavex_Net_Str, start, last, n)
	End Function
	Public Function addzero(ByRef ID)
		return ASPX_Admin_Function.addzero(ID)
	End Function
	Public Function CheckShowTimes(ByRef TheChar, ByRef TheString)
		return ASPX_Admin_Function.CheckShowTimes(TheChar, TheString)
	End Function
	Public Function CopyFolders(ByRef fromfile, ByRef tofile)
		return ASPX_Admin_Function.CopyFolders(fromfile, tofile)
	End Function
	Public Function SetArchiveBit(ByRef filepath)
		return ASPX_Admin_Function.SetArchiveBit(filepath)
	End Function
	Public Function ReplaceBadChar(ByRef strChar)
		return ASPX_Admin_Function.ReplaceBadChar(strChar)
	End Function
	''' <summary>
	''' The shift, rotate, add and md5 round functions forward to the MD5 object and return its
	''' result unchanged.
	''' </summary>
	Public Function LShift(ByRef lValue, ByRef iShiftBits)
		return ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
	End Function
	Public Function RShift(ByRef lValue, ByRef iShiftBits)
		return ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
	End Function
	Public Function RotateLeft(ByRef lValue, ByRef iShiftBits)
		return ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
	End Function
	Public Function AddUnsigned(ByRef lX, ByRef lY)
		return ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
	End Function
	Public Function md5_F(ByRef x, ByRef y, ByRef z)
		return ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x, y, z)
	End Function
	Public Function md5_G(ByRef x, ByRef y, ByRef z)
		return ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x, y, z)
	End Function
	Public Function md5_H(ByRef x, ByRef y, ByRef z)
		return ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x, y, z)
	End Function
	Public Function md5_I(ByRef x, ByRef y, ByRef z)
		return ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x, y, z)
	End Function
	Public Function ConvertToWordArray(ByRef sMessage)
		return ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
	End Function
	Public Function WordToHex(ByRef lValue)
		return ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
	End Function
	Public Function MD5(ByRef sMessage, ByRef stype)
		return ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
	End Function
	''' <summary>
	''' These parameters are ByVal by default. The calls go two levels down, to the Function object
	''' inside the function helper.
	''' </summary>
	Public Function InStrCheck(cValue, iValue)
		return ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
	End Function
	Public Function CheckRadio(sValue, cValue)
		return ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
	End Function
	Public Function MCheckRadio(sValue, cValue)
		return ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
	End Function
	Public Function CheckSelect(sValue, cValue)
		return ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
	End Function
	Public Function CheckNull(sValue, cValue)
		return ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
	End Function
	Public Function CheckIsNo(sValue, isValue, noValue)
		return ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
	End Function
	Public Function CheckIsValue(cValue, tValue, isValue)
		return ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
	End Function
	Public Function TitleSignIcon(tValue)
		return ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
	End Function
	Public Function DiffDay(ByRef sTime)
		return ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
	End Function
	Public Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
		return ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
	End Function
	Public Function MyState(ByRef s)
		return ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
	End Function
	Public Function FilterBadWord(ByRef c, ByRef b)
		return ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c, b)
	End Function
	Public Function StopBadWord(ByRef c, ByRef b)
		return ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c, b)
	End Function
	Public Function StopReg(ByRef c, ByRef b)
		return ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c, b)
	End Function
	Public Function htmlencode2(ByRef Sytavex_Net_Str)
		return ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
	End Function
	Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
		return ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
	End Function
	''' <summary>
	''' The encode, decode and Unicode conversion calls all go to the Base64 object inside the
	''' function helper.
	''' </summary>
	Public Function Base64Encode(asContents)
		return ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
	End Function
	Public Function Base64Decode(asContents)
		return ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
	End Function
	Public Function strUnicodeLen(asContents)
		return ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
	End Function
	Public Function strUnicode2Ansi(asContents)
		return ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
	End Function
	Public Function strAnsi2Unicode(ByRef asContents)
		return ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
	End Function
	''' <summary>
	''' Inside this function, the parameter names Total, Max, P and Num hide the class fields and
	''' the constant. Because Num is ByRef, the paging helper's assignment to it reaches the Num
	''' field that Sytavex_Net_Page_Init passes in.
	''' </summary>
	Public Function ShowPage(ByRef Total, ByRef Max, ByRef P, ByRef Num)
		return ASPX_Admin_Page.ShowPage(Total, Max, P, Num)
	End Function
End Class
