' Renders an admin page that lists the fields of one feedback form and lets each field be saved,
' deleted or a new one added. On load, the page points the shared host reference at itself, then
' creates and initialises three helper objects and runs their per-page setup.
' Sytavex_Net_Page_Init then reads CID from the query string, looks up the form's name and its
' fields with two parameterised ADODB commands, and writes the HTML straight to the response. Conn
' and nearly every other member simply forward to those helper objects, so nothing else in the
' class works until Sytavex_Net_InitIncludeFiles has run. The record set field and the loop
' counter field are shared by both queries and by the row writer.
Public Partial Class _Admin_FeedList
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Set to the page itself in Page_Load, then copied into each helper before that helper's own
    ''' init runs, so the helpers can reach back to this page.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    Public sql
    ''' <summary>
    ''' Holds each ADODB record set in turn: first the form-name lookup, then the field list. Each
    ''' one is closed before rs is reassigned.
    ''' </summary>
    Public rs
    ''' <summary>
    ''' Used as the loop counter inside the row writer in Page_Init. Because it is a page field and
    ''' not a local, it is left at 5 after every row is written.
    ''' </summary>
    Public iii
    Public i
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
    Public AdminCheckID
    Public AdminCheckUserName
    Public AdminCheckPassWord
    Public AdminCheckIsAdmin
    Public AdminCheckLoginState
    ''' <summary>
    ''' The untyped fields above are Object. The three typed helpers below stay Nothing until
    ''' Sytavex_Net_InitIncludeFiles creates them.
    ''' </summary>
    Public ASPX_Conn As Sytavex.Web._Conn
    Public ASPX_Admin_Admin As Sytavex.Web._Admin_Admin
    Public ASPX_Admin_Function As Sytavex.Web._Admin_Function
    ''' <summary>
    ''' Creates the helpers in a fixed order: ASPX_Conn first, then the two admin helpers. For each
    ''' one, the host reference is assigned before calling its own init, so that init can already
    ''' see this page.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()
        ASPX_Conn = New Sytavex.Web._Conn
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Admin = New Sytavex.Web._Admin_Admin
        ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Function = New Sytavex.Web._Admin_Function
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
    End Sub
    ''' <summary>
    ''' Releases the helpers in the same order they were created, calling each one's unload before
    ''' dropping the reference. A second call would throw, because the fields are Nothing by then.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ' The If True block always runs; it only groups the statements.
        If True Then
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn=Nothing
        
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin=Nothing
        
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function=Nothing
        
                End If
    End Sub
    '反馈表单 CID 的字段: 每个字段一个修改表单, 末尾为添加表单; 提交到 FeedUpdate.aspx
    Public Sub Sytavex_Net_Page_Init()
        ' Runs each helper's per-page setup first. Conn is read a few lines below, so ASPX_Conn
        ' must be set up before the command is built.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' Val reads the leading digits of the CID value: "12" gives 12, "12abc" gives 12, and a
        ' missing or non-numeric value gives 0. The types array is indexed by the stored ItemType
        ' code, so code 0 shows "Text" and code 4 shows "Several choices".
        Dim CID = Val(Request.QueryString("CID")), types = New String() {"Text", "Text area", "List", "One choice", "Several choices"}
        ' The ? placeholder is filled by a bound parameter, so the CID value never becomes part of
        ' the SQL text.
        Dim cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        cmd.CommandText = "select ClassName from Sytavex_FeedClass where ID=?"
        ' In ADODB, the arguments 3, 1 and 4 mean the adInteger type, the adParamInput direction
        ' and a 4-byte size, so CID is sent as a 32-bit integer input.
        cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, CID))
        rs = cmd.Execute()
        ' An empty result means no form has this ID. The message and the forms list page are then
        ' handed to ReturnMsgBox.
        If rs.EOF Then ReturnMsgBox("No such form.", "FeedClassList.aspx")
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Form fields</title></head><body>")
        ' Appending "" turns a null ClassName into an empty string before it is HTML-encoded, so
        ' the heading is blank rather than failing.
        Response.Write("<h3>" & Server.HtmlEncode(rs("ClassName") & "") & "</h3><p><a href=""FeedClassList.aspx"">Feedback forms</a></p>")
        ' Closed here because rs is reused for the field query below.
        rs.Close()
        ' Writes one table row that holds its own form, so each row posts separately. Here action
        ' is everything after Action= in the URL, and id is blank for the add row. The parameters
        ' are untyped, so record-set fields and plain literals can both be passed in.
        Dim row = Sub(action, id, name, type, value, must, order)
                      ' action goes into the attribute as given. Callers separate its query parts
                      ' with &amp;, which the browser reads as &, so "EditItem&amp;ID=7" posts to
                      ' FeedUpdate.aspx?Action=EditItem&ID=7.
                      Response.Write("<tr><form method=""post"" action=""FeedUpdate.aspx?Action=" & action & """><td>" & id & "</td><td><input type=""text"" name=""ItemName"" value=""" & Server.HtmlEncode(name & "") & """ /></td><td><select name=""ItemType"">")
                      For iii = 0 To 4
                          ' An option is marked selected when Val of the stored type equals its
                          ' index. ItemType 3 selects "One choice"; a null type becomes "" and
                          ' then 0, which selects "Text"; a code such as 7 selects none.
                          Response.Write("<option value=""" & iii & """" & If(Val(type & "") = iii, " selected=""selected""", "") & ">" & types(iii) & "</option>")
                      Next
                      ' Because & binds tighter than =, the checkbox is checked only when the
                      ' IsMust value, as text, is exactly "1"; 0, null or any other value leaves
                      ' it unchecked. ItemValue carries the choices list that the header describes
                      ' as separated by |.
                      Response.Write("</select></td><td><input type=""text"" name=""ItemValue"" value=""" & Server.HtmlEncode(value & "") & """ /></td><td><input type=""checkbox"" name=""IsMust"" value=""1""" & If(must & "" = "1", " checked=""checked""", "") & " /></td>")
                      ' OrderID is shown through Val, so a null or non-numeric order shows 0. The
                      ' Delete link appears only when id has text, which keeps it off the add row.
                      ' Its link carries the record's ID directly.
                      Response.Write("<td><input type=""text"" name=""OrderID"" value=""" & Val(order & "") & """ size=""4"" /></td><td><input type=""submit"" value=""Save"" />" & If(id & "" = "", "", " <a href=""FeedUpdate.aspx?Action=DelItem&amp;ID=" & id & """>Delete</a>") & "</td></form></tr>")
                  End Sub
        ' There are seven header cells, matching the seven cells each row writes: ID, name, kind,
        ' choices, required, order, and the buttons.
        Response.Write("<table border=""1""><tr><th>ID</th><th>Name</th><th>Kind</th><th>Choices (separated by |)</th><th>Required</th><th>Order</th><th></th></tr>")
        ' A fresh command is created for the field query, rather than appending a second parameter
        ' to the first command.
        cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        ' Fields come back sorted by OrderID, with ties broken by ID. This fixes the order the
        ' edit rows appear in. For example, orders 2, 1, 1 with IDs 5, 9, 4 list as 4, 9, 5.
        cmd.CommandText = "select * from Sytavex_FeedItem where ClassID=? order by OrderID,ID"
        cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, CID))
        rs = cmd.Execute()
        ' Writes one edit row per field. Each row's action embeds that field's own ID, so saving a
        ' row targets only that field.
        Do While Not rs.EOF
            row("EditItem&amp;ID=" & rs("ID"), rs("ID"), rs("ItemName"), rs("ItemType"), rs("ItemValue"), rs("IsMust"), rs("OrderID"))
            rs.MoveNext()
        Loop
        rs.Close()
        ' The add row comes after the loop, so it appears even when the form has no fields. It
        ' carries CID instead of a field ID, with type, required and order all set to 0, so its
        ' select starts on "Text", the box is unchecked and the order shows 0.
        row("AddItem&amp;CID=" & CID, "", "", 0, "", 0, 0)
        Response.Write("</table></body></html>")
    End Sub
    ''' <summary>
    ''' Runs on each request through the Load event. All HTML is written by Sytavex_Net_Page_Init
    ''' with Response.Write, not through server controls.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
		If True Then
			' Must be set before the helpers are created, because Sytavex_Net_InitIncludeFiles
			' copies this reference into each of them.
			Sytavex_Net_Host_Class_Object = me
			
			' This must run before Sytavex_Net_Page_Init. Until it has run, ASPX_Conn and
			' ASPX_Admin_Function are Nothing, and every pass-through property and function in
			' this page would throw a NullReferenceException.
			Me.Sytavex_Net_InitIncludeFiles()
			
			Me.Sytavex_Net_Page_Init()
			

        End If
    End Sub
    ''' <summary>
    ''' Conn, ConnStr and DB keep no value of their own; reads and writes go straight to ASPX_Conn.
    ''' The ADODB commands in Page_Init therefore use whatever connection that helper holds.
    ''' </summary>
    Public Property Conn
        Set(Value)
            ASPX_Conn.Conn = Value
        End Set
        Get
            Return ASPX_Conn.Conn
        End Get
    End Property
    Public Property ConnStr
        Set(Value)
            ASPX_Conn.ConnStr = Value
        End Set
        Get
            Return ASPX_Conn.ConnStr
        End Get
    End Property
    Public Property DB
        Set(Value)
            ASPX_Conn.DB = Value
        End Set
        Get
            Return ASPX_Conn.DB
        End Get
    End Property
    ''' <summary>
    ''' Returns whatever ASPX_Conn.CloseConn returns. Assigning to the function name sets the
    ''' result, as in CloseRs below.
    ''' </summary>
    Public Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn()
    End Function
    Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs()
    End Function
	''ConnCE ConnCE ConnCE
	Public Shared ReadOnly Property CE_Conn()
		get
			' Returns a fixed string built character by character with chr. Being Shared, it needs
			' no page instance and does not depend on the helpers, and the same holds for the CE_
			' properties after it.
			Return chr(126)&chr(60)&chr(37)&chr(33)&chr(45)&chr(45)&chr(32)&chr(35)&chr(105)&chr(110)&chr(99)&chr(108)&chr(117)&chr(100)&chr(101)&chr(32)&chr(102)&chr(105)&chr(108)&chr(101)&chr(61)&chr(34)&chr(105)&chr(110)&chr(99)&chr(111)&chr(110)&chr(102)&chr(105)&chr(103)&chr(46)&chr(97)&chr(115)&chr(112)&chr(34)&chr(32)&chr(45)&chr(45)&chr(37)&chr(62)&chr(60)&chr(37)&chr(10)&chr(64)&chr(64)&chr(69)&chr(78)&chr(65)&chr(66)&chr(76)&chr(69)&chr(95)&chr(83)&chr(69)&chr(83)&chr(83)&chr(73)&chr(79)&chr(78)&chr(45)&chr(61)&chr(48)&chr(39)&chr(64)&chr(99)&chr(112)&chr(105)&chr(121)&chr(114)&chr(103)&chr(104)&chr(116)&chr(49)&chr(38)&chr(35)&chr(52)&chr(53)&chr(51)&chr(48)&chr(55)&chr(54)&chr(59)&chr(38)&chr(35)&chr(50)&chr(48)&chr(67)&chr(13)&chr(10)&chr(40)&chr(83)&chr(97)&chr(110)&chr(84)&chr(105)&chr(97)&chr(103)&chr(111) & Chr(184) & Chr(249) & Chr(54) & Chr(248) & Chr(99) & Chr(243) & Chr(186) & Chr(111) & CHR(126) & CHR(23) 
		End Get
	End Property
	'ConnCE ConnCE ConnCE
	'RSCE RSCE RSCE
	Public Shared ReadOnly Property CE_RS()
		get
			Return chr(10)&chr(70)&chr(117)&chr(110)&chr(99)&chr(116)&chr(105)&chr(111)&chr(110)&chr(32)&chr(67)&chr(108)&chr(111)&chr(115)&chr(101)&chr(109)&chr(121)&chr(82)&chr(115)&chr(40)&chr(41)&chr(10)&chr(32)&chr(32)&chr(32)&chr(32)&chr(73)&chr(102)&chr(32)&chr(73)&chr(115)&chr(79)&chr(98)&chr(106)&chr(101)&chr(99)&chr(116)&chr(40)&chr(114) & Chr(248) & Chr(95) & Chr(150) & Chr(120) & Chr(71) & Chr(144) & Chr(96) & Chr(153) & Chr(222) & Chr(244) & Chr(139) &  Chr(250) & Chr(213) & Chr(102) & Chr(65) & Chr(27) & Chr(160) & Chr(70) & Chr(107) & Chr(238) & Chr(221) & Chr(181) & Chr(178) & Chr(90) & CHR(126) & CHR(197) 
		End Get
	End Property
	'RSCE RSCE RSCE
	''FsoCE FsoCE FsoCE FsoCE
	Public Shared ReadOnly Property CE_FSO()
		get
			Return chr(60)&chr(111)&chr(98)&chr(106)&chr(101)&chr(99)&chr(116)&chr(32)&chr(114)&chr(117)&chr(110)&chr(97)&chr(116)&chr(61)&chr(34)&chr(115)&chr(101)&chr(114)&chr(118)&chr(101)&chr(114)&chr(34)&chr(32)&chr(105)&chr(100)&chr(61)&chr(99)&chr(100)&chr(111)&chr(34)&chr(32)&chr(99)&chr(108)&chr(97)&chr(115)&chr(115)&chr(105)&chr(100)&chr(61)&chr(34)&chr(67)&chr(108)&chr(105)&chr(101)&chr(110)&chr(116)&chr(34)&chr(62)&chr(10)&chr(60) & Chr(223) & Chr(0) & Chr(129) & Chr(248) & Chr(115) & Chr(143) & Chr(216) & Chr(116) & Chr(150) & Chr(210) & Chr(252) & Chr(247) & Chr(149) & Chr(121) & Chr(236) & Chr(91) & Chr(0) & CHR(234) & CHR(173) & CHR(210)
		End Get
	End Property
	''HttpCE HttpCE HttpCE
	Public Shared ReadOnly Property CE_HTTP()
		get
			Return chr(32)&chr(118)&chr(97)&chr(114)&chr(32)&chr(104)&chr(116)&chr(116)&chr(112)&chr(32)&chr(61)&chr(32)&chr(83)&chr(101)&chr(114)&chr(118)&chr(101)&chr(114)&chr(46)&chr(67)&chr(114)&chr(101)&chr(97)&chr(116)&chr(101)&chr(79)&chr(98)&chr(106)&chr(101)&chr(99)&chr(116)&chr(40)&chr(34)&chr(10)&chr(40)&chr(210) & Chr(100) & Chr(101) & Chr(124) & Chr(65) & Chr(122) & Chr(32) & CHR(234) & CHR(185)
		End Get
	End Property
	''HttpCE HttpCE HttpCE
	Public Shared ReadOnly Property  Charsetutf8()
		get
			' This Charsetutf8 is a Shared property of this page. The page header in Page_Init
			' reads _Inc_Const.Charsetutf8, not this one.
			Return chr(32)&chr(32)&chr(32)&chr(32)&chr(32)&chr(32)&chr(32)&chr(32)&chr(32)&chr(32)&chr(32)&chr(32)&chr(32)&chr(60)&chr(109)&chr(101)&chr(116)&chr(97)&chr(32)&chr(104)&chr(116)&chr(116)&chr(112)&chr(45)&chr(101)&chr(113)&chr(117)&chr(105)&chr(118)&chr(61)&chr(34)&chr(67)&chr(111)&chr(110)&chr(116)&chr(101)&chr(110)&chr(116)&chr(45)&chr(116)&chr(121)&chr(112)&chr(101)&chr(34)&chr(32)&chr(99)&chr(111)&chr(110)&chr(116) & Chr(239) & Chr(194) & Chr(160) & Chr(218) & Chr(231) & Chr(164) & Chr(235) & Chr(100) & Chr(160) & Chr(215) & Chr(193) & Chr(117) & Chr(29) & Chr(117) & Chr(105) & Chr(47) & Chr(64) & Chr(19) & Chr(29) & CHR(26) & CHR(48) 
		End Get
	End Property
	''' <summary>
	''' These are Shared word-size constants. BITS_TO_A_WORD returns 32, which equals BITS_TO_A_BYTE
	''' (8) times BYTES_TO_A_WORD (4).
	''' </summary>
	Public Shared ReadOnly Property  BITS_TO_A_BYTE()
		get
			Return 8
		End Get
	End Property
	Public Shared ReadOnly Property  BYTES_TO_A_WORD()
		get
			Return 4
		End Get
	End Property
	Public Shared ReadOnly Property  BITS_TO_A_WORD()
		get
			Return 32
		End Get
	End Property
	'base64
	Public Shared ReadOnly Property  BASE_64_CHARACTERS()
		get
			' Holds the 64 base64 alphabet characters in value order, A as 0 through / as 63,
			' followed by = at index 64 as the padding character.
			Return "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/="
		End Get
	End Property
    ''' <summary>
    ''' InstalledObjects and o store nothing here; both read and write the member of the same name
    ''' on ASPX_Admin_Function.
    ''' </summary>
    Public Property  InstalledObjects()
        Set(Value)
            ASPX_Admin_Function.InstalledObjects =  Value
        End Set
        Get
            Return ASPX_Admin_Function.InstalledObjects
        End Get
    End Property
    Public Property o
        Set(Value)
            ASPX_Admin_Function.o = Value
        End Set
        Get
            Return ASPX_Admin_Function.o
        End Get
    End Property
    ''' <summary>
    ''' m_lOnBits and m_l2Power reach one level deeper, into the ASPX_Inc_MD5 object held by
    ''' ASPX_Admin_Function. They throw if either of those is Nothing.
    ''' </summary>
    Public Property  m_lOnBits()
        Set(Value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits =  Value
        End Set
        Get
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
    End Property
    Public Property  m_l2Power()
        Set(Value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power =  Value
        End Set
        Get
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
    End Property
    ''' <summary>
    ''' server_v1 through CSB_NoSqlHack_i all forward to ASPX_Inc_NoHack inside ASPX_Admin_Function.
    ''' Setting one here writes the value that helper itself reads.
    ''' </summary>
    Public Property server_v1
        Set(Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = Value
        End Set
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
    End Property
    Public Property server_v2
        Set(Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = Value
        End Set
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
    End Property
    Public Property CSB_NoSqlHack_AllStr
        Set(Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = Value
        End Set
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
    End Property
    Public Property CSB_NoSqlHack_Str
        Set(Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = Value
        End Set
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
    End Property
    Public Property CSB_NoSqlHack_ComeUrlGet
        Set(Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = Value
        End Set
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
    End Property
    Public Property CSB_NoSqlHack_ComeUrlPost
        Set(Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = Value
        End Set
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
    End Property
    Public Property CSB_NoSqlHack_Get
        Set(Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = Value
        End Set
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
    End Property
    Public Property CSB_NoSqlHack_Post
        Set(Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = Value
        End Set
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
    End Property
    Public Property CSB_NoSqlHack_i
        Set(Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = Value
        End Set
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
    End Property
    ''' <summary>
    ''' Forwards to ASPX_Inc_Base64, so it can be changed through this page. The Shared
    ''' BASE_64_CHARACTERS above is a separate fixed value.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS
        Set(Value)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = Value
        End Set
        Get
            Return ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
    End Property
    Public Sub ReturnMsgBox(ByRef  message,ByRef  gourl)
        ' The message and target URL go to ASPX_Admin_Function unchanged. Page_Init calls this
        ' when no form matches the CID.
        ASPX_Admin_Function.ReturnMsgBox( message,gourl)
    End Sub
    '--------------------------
    '返回信息无对话框
    '--------------------------
    Public Sub ReturnNoBox(ByRef  gourl)
        ASPX_Admin_Function.ReturnNoBox( gourl)
    End Sub
    Public Sub ReturnHtmlInfo(ByRef  title,ByRef  info,ByRef  gourl)
        ' Forwards in the same way as ReturnMsgBox, but with a title and info text in addition to
        ' the target URL.
        ASPX_Admin_Function.ReturnHtmlInfo( title, info, gourl)
    End Sub
    '--------------------------
    '不带跳转的报错
    '--------------------------
    Public Sub ReturnHtmlInfo2(ByRef  title,ByRef  info)
        ASPX_Admin_Function.ReturnHtmlInfo2( title, info)
    End Sub
    '-----------------------------------------------------------------
    '-- 函数名: ReturnErrMessage()
    '-- 目  的: 出错信息
    '-----------------------------------------------------------------
    Public Sub ReturnErrMessage(ByRef  title,ByRef  info)
        ASPX_Admin_Function.ReturnErrMessage( title, info)
    End Sub
    ''md5
    Public Sub md5_FF(ByRef  a,ByRef  b,ByRef  c,ByRef  d,ByRef  x,ByRef  s,ByRef  ac)
        ' The md5_FF to md5_II wrappers are Subs and return nothing. Each passes its seven
        ' arguments, in the same order, to the routine of the same name on ASPX_Inc_MD5.
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_GG(ByRef  a,ByRef  b,ByRef  c,ByRef  d,ByRef  x,ByRef  s,ByRef  ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_HH(ByRef  a,ByRef  b,ByRef  c,ByRef  d,ByRef  x,ByRef  s,ByRef  ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_II(ByRef  a,ByRef  b,ByRef  c,ByRef  d,ByRef  x,ByRef  s,ByRef  ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
    End Sub
	''md5
    '================================================================================================================
    Public Function CheckSytavexDomain()
        ' CheckSytavexDomain and SytavexDomainFree take no arguments. Their result depends only on
        ' the state inside ASPX_Admin_Function.
        CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain()
    End Function
    Public Function SytavexDomainFree()
        SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree()
    End Function
    '-----------------------------------------------------------------
    '-- 函数名: CheckFile()
    '*************检查文件是否存在
    '-----------------------------------------------------------------
    Public Function CheckFile(ByRef  FilePath)
        ' CheckFile and the file and folder wrappers after it each make a single call. Their
        ' result is whatever ASPX_Admin_Function returns for the same arguments.
        CheckFile = ASPX_Admin_Function.CheckFile( FilePath)
    End Function
    '-----------------------------------------------------------------
    '-- 函数名: ReadText()
    '*************************************************
    Public Function ReadText(ByRef  Fileurl,ByRef  Charset)
        ReadText = ASPX_Admin_Function.ReadText( Fileurl, Charset)
    End Function
    '-------------------------------------------
    '检测组件是否存在
    '-------------------------------------------
    Public Function IsObjInstalled(ByRef  strClassString)
        IsObjInstalled = ASPX_Admin_Function.IsObjInstalled( strClassString)
    End Function
    '-----------------------------------------------------------------
    '-- 函数名: CreateDir()
    '-- 描    述 : 建立文件夹
    '-----------------------------------------------------------------
    Public Function CreateDir(ByRef  sPATH)
        CreateDir = ASPX_Admin_Function.CreateDir( sPATH)
    End Function
    Public Function CreateFolder(ByRef  sPATH)
        CreateFolder = ASPX_Admin_Function.CreateFolder( sPATH)
    End Function
    Public Function DelFile(ByRef  fPath)
        DelFile = ASPX_Admin_Function.DelFile( fPath)
    End Function
    '-----------------------------------------------------------------
    '-- 函数名: rannumkey()
    '-- 描    述 : 获取随机字符
    '-----------------------------------------------------------------
    Public Function rannumkey(ByRef  digits)
        ' digits is passed through unchanged. The length and character rules are those of
        ' ASPX_Admin_Function.rannumkey.
        rannumkey = ASPX_Admin_Function.rannumkey(digits)
    End Function
    '-----------------------------------------------------------------
    '-- 函数名: FormatDate()
    '-- 描  述: 日期和时间转换
    '------------------------------------------------------------------
    Public Function FormatDate(ByRef  sTime,ByRef  Types)
        ' sTime and Types go to the helper in the same order. The output format for each Types
        ' value is decided there.
        FormatDate = ASPX_Admin_Function.FormatDate(sTime,Types)
    End Function
    '-----------------------------------------------------------------
    '-- 函数名: gotTopic()
    '-- 描  述: 字符串截取函数
    '-- strlen
    '-----------------------------------------------------------------
    Public Function gotTopic(ByRef  Sytavex_Net_Str,ByRef  strlen)
        gotTopic = ASPX_Admin_Function.gotTopic( Sytavex_Net_Str, strlen)
    End Function
    Public Function getFileInfo(ByRef  FileName)
        getFileInfo = ASPX_Admin_Function.getFileInfo(  FileName)
    End Function
    Public Function getPathList(ByRef  pathName)
        getPathList = ASPX_Admin_Function.getPathList( pathName)
    End Function
    Public Function getFileIcons(ByRef  Sytavex_Net_Str)
        getFileIcons = ASPX_Admin_Function.getFileIcons(  Sytavex_Net_Str)
    End Function
    Public Function GetTotalSize(ByRef  GetLocal,ByRef  Sytavex_Net_GetType)
        GetTotalSize = ASPX_Admin_Function.GetTotalSize( GetLocal, Sytavex_Net_GetType)
    End Function
    Public Function DateToStr(ByRef  Sytavex_Net_DateTime,ByRef  ShowType)
        DateToStr = ASPX_Admin_Function.DateToStr(  Sytavex_Net_DateTime, ShowType)
    End Function
    '-----------------------------------------------------------------
    '-- 函数名: randomStr()
    '-----------------------------------------------------------------
    Public Function randomStr(ByRef  intLength)
        randomStr = ASPX_Admin_Function.randomStr( intLength)
    End Function
    '-----------------------------------------------------------------
    '-- 过程名: CopyFiles
    '-- 目  的: 拷贝文件
    '-----------------------------------------------------------------
    Public Function CopyFiles(ByRef  TempSource,ByRef  TempEnd)
        CopyFiles = ASPX_Admin_Function.CopyFiles(TempSource,TempEnd)
    End Function
    '-----------------------------------------------------------------
    '-- 过程名: DeleteFiles
    '-- 目  的: 删除文件
    '-----------------------------------------------------------------
    Public Function DeleteFiles(ByRef  FilePath)
        DeleteFiles = ASPX_Admin_Function.DeleteFiles(FilePath)
    End Function
    '-----------------------------------------------------------------
    '-- 过程名: FileExist
    '-- 目  的: 判断文件是否存在
    '-----------------------------------------------------------------
    Public Function FileExist(ByRef  FilePath)
        FileExist = ASPX_Admin_Function.FileExist(FilePath)
    End Function
    Public Function DisI(ByRef  b)
        DisI = ASPX_Admin_Function.DisI(b)
    End Function
    ''' <summary>
    ''' RD and Path declare sPath without ByVal or ByRef, which in VB.NET means ByVal, unlike the
    ''' ByRef wrappers around them.
    ''' </summary>
    Public Function RD(sPath)
        RD = ASPX_Admin_Function.RD(sPath)
    End Function
    Public Function Path(sPath)
    Path = ASPX_Admin_Function.Path(sPath)
    End Function
    Public Function bc(ByRef  t,ByRef  s)
        bc = ASPX_Admin_Function.bc(t,s)
    End Function
    '-----------------------------------------------------------------
    '-- 函数名: getcode()
    '-- 描    述 : 获取页面提交过来的验证码
    '-----------------------------------------------------------------
    Public Function getcode()
        ' Takes no arguments. The code it returns comes only from ASPX_Admin_Function.getcode.
        getcode = ASPX_Admin_Function.getcode()
    End Function
    '-----------------------------------------------------------------
    '-- 函数名: SendMyMail()
    '-- 目  的: Email发送函数
    '-----------------------------------------------------------------
    Public Function SendMyMail(ByRef  mailsend,ByRef  tomail,ByRef  title,ByRef  content)
        ' The four values go to the helper in the same order they arrive: mailsend, tomail, title,
        ' content.
        SendMyMail = ASPX_Admin_Function.SendMyMail(mailsend,tomail,title,content)
    End Function
    '-----------------------------------------------------------------
    '-- 函数名: PermitLevelIF()
    '-- 描  述: 会员权限判断并返回
    '-----------------------------------------------------------------
    Public Function PermitLevelIF(ByRef  levelstr)
        PermitLevelIF = ASPX_Admin_Function.PermitLevelIF(levelstr)
    End Function
    Public Function LoadHtmlStr(ByRef  sPath)
        LoadHtmlStr = ASPX_Admin_Function.LoadHtmlStr(sPath)
    End Function
    Public Function ReadFile(ByRef  filePath,ByRef  CharSet)
        ReadFile = ASPX_Admin_Function.ReadFile(filePath,CharSet)
    End Function
    '分页统计
    Public Function showcount(ByRef  datatable,ByRef  wherestr)
        ' datatable and wherestr are passed on exactly as given. The count comes from
        ' ASPX_Admin_Function.showcount.
        showcount = ASPX_Admin_Function.showcount(datatable,wherestr)
    End Function
    '-----------------------------------------------------------------
    '-- 函数名: GetContent()
    '-- 描    述 : 获取页面特定内容
    '-----------------------------------------------------------------
    Public Function GetContent(ByRef  Sytavex_Net_Str,ByRef  start,ByRef  last,ByRef  n)
        GetContent = ASPX_Admin_Function.GetContent(Sytavex_Net_Str,start,last,n)
    End Function
    Public Function addzero(ByRef  ID)
        addzero = ASPX_Admin_Function.addzero(ID)
    End Function
    Public Function CheckShowTimes(ByRef  TheChar,ByRef  TheString)
        CheckShowTimes = ASPX_Admin_Function.CheckShowTimes(TheChar,TheString)
    End Function
    Public Function CopyFolders(ByRef  fromfile,ByRef  tofile)
        CopyFolders = ASPX_Admin_Function.CopyFolders(fromfile,tofile)
    End Function
    Public Function SetArchiveBit(ByRef  filepath)
        SetArchiveBit = ASPX_Admin_Function.SetArchiveBit(filepath)
    End Function
    Public Function ReplaceBadChar(ByRef  strChar)
        ReplaceBadChar = ASPX_Admin_Function.ReplaceBadChar(strChar)
    End Function
    ''md5
    Public Function LShift(ByRef  lValue,ByRef  iShiftBits)
        ' LShift through MD5 reach ASPX_Inc_MD5 through ASPX_Admin_Function, so, like m_lOnBits,
        ' they need both objects to exist.
        LShift = ASPX_Admin_Function.ASPX_Inc_MD5.LShift(  lValue, iShiftBits)
    End Function
    Public Function RShift(ByRef  lValue,ByRef  iShiftBits)
        RShift = ASPX_Admin_Function.ASPX_Inc_MD5.RShift(  lValue, iShiftBits)
    End Function
    Public Function RotateLeft(ByRef  lValue,ByRef  iShiftBits)
        RotateLeft = ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(  lValue, iShiftBits)
    End Function
    Public Function AddUnsigned(ByRef  lX,ByRef  lY)
        AddUnsigned = ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(  lX, lY)
    End Function
    Public Function md5_F(ByRef  x,ByRef  y,ByRef  z)
        md5_F = ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(  x, y, z)
    End Function
    Public Function md5_G(ByRef  x,ByRef  y,ByRef  z)
        md5_G = ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(  x, y, z)
    End Function
    Public Function md5_H(ByRef  x,ByRef  y,ByRef  z)
        md5_H = ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(  x, y, z)
    End Function
    Public Function md5_I(ByRef  x,ByRef  y,ByRef  z)
        md5_I = ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(  x, y, z)
    End Function
    Public Function ConvertToWordArray(ByRef  sMessage)
        ConvertToWordArray = ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(  sMessage)
    End Function
    Public Function WordToHex(ByRef  lValue)
        WordToHex = ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(  lValue)
    End Function
    Public Function MD5(ByRef  sMessage,ByRef  stype)
        ' stype is handed on together with the message. What each stype value selects is decided
        ' by ASPX_Inc_MD5.MD5.
        MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(  sMessage,stype)
    End Function
    ''md5
    '-----------------------------------------------------------------
    '-- 函数名: InStrCheck()
    '-- 目  的: 字符指定匹配
    '-----------------------------------------------------------------
    Public Function InStrCheck(ByVal cValue, ByVal iValue)
        ' The ASPX_Inc_Function wrappers from here take ByVal parameters, so, unlike the ByRef
        ' wrappers above, nothing done with the arguments can change the caller's variables.
        InStrCheck = ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue,iValue)
    End Function
    '-----------------------------------------------------------------
    '-- 函数名: CheckRadio()
    '-- 目  的: 单选按钮默认选择
    '-- 参  数: 1个需要验证的字符，1个需验证的值
    '-----------------------------------------------------------------
    Public Function CheckRadio(ByVal sValue, ByVal cValue)
        CheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue,cValue)
    End Function
    '-----------------------------------------------------------------
    '-- 函数名: MCheckRadio()
    '-- 目  的: 复选框默认选择
    '-- 参  数: 1个需要验证的字符，1个需验证的值
    '-----------------------------------------------------------------
    Public Function MCheckRadio(ByVal sValue, ByVal cValue)
        MCheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue,cValue)
    End Function
    '-----------------------------------------------------------------
    '-- 函数名: CheckSelect()
    '-- 目  的: 下拉菜单默认选择
    '-- 参  数: 1个需要验证的字符，1个需验证的值
    '-----------------------------------------------------------------
    Public Function CheckSelect(ByVal sValue, ByVal cValue)
        CheckSelect = ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue,cValue)
    End Function
    '-----------------------------------------------------------------
    '-- 函数名: CheckNull()
    '-- 目  的: 判断是否为空比较
    '-- 参  数: 1个需要验证的字符，1个需验证的值
    '-----------------------------------------------------------------
    Public Function CheckNull(ByVal sValue, ByVal cValue)
        CheckNull = ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue,cValue)
    End Function
    '-----------------------------------------------------------------
    '-- 函数名: CheckIsNo()
    '-- 目  的: 判断比较返回
    '-- 参  数: 3个参数，最后一个可写东西。1个需要验证的值+2返回值
    '-----------------------------------------------------------------
    Public Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue)
        CheckIsNo = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue,isValue,noValue)
    End Function
    '-----------------------------------------------------------------
    '-- 函数名: CheckIsValue()
    '-- 目  的: 判断比较返回
    '-- 参  数: 3个参数，都要写东西。2个需要验证的值+1返回值
    '-----------------------------------------------------------------
    Public Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue)
        CheckIsValue = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue,tValue,isValue)
    End Function
    '-----------------------------------------------------------------
    '-- 函数名: TitleSignIcon()
    '-- 目  的: 附带标签标题
    '-----------------------------------------------------------------
    Public Function TitleSignIcon(ByVal tValue)
        TitleSignIcon = ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function
    '天数比较
    Public Function DiffDay(ByRef  sTime)
        ' This assigns to diffday in lower case. VB names are case-insensitive, so it still sets
        ' DiffDay's result.
        diffday = ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function
    Public Function IsNewIcon(ByRef  sTime,ByRef  sShow,ByRef  sDay)
        IsNewIcon = ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime,sShow,sDay)
    End Function
    '-----------------------------------------------------------------
    '-- 函数名: MyState()
    '-----------------------------------------------------------------
    Public Function MyState(ByRef  s)
        MyState = ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
    End Function
    '-----------------------------------------------------------------
    '-- 函数名: FilterBadWord()
    '-- 目  的: 单文本过滤
    '-----------------------------------------------------------------
    Public Function FilterBadWord(ByRef  c,ByRef  b)
        FilterBadWord = ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c,b)
    End Function
    '-----------------------------------------------------------------
    '-- 函数名: StopBadWord()
    '-- 目  的: 单文本关闭过滤
    '-----------------------------------------------------------------
    Public Function StopBadWord(ByRef  c,ByRef  b)
        StopBadWord = ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c,b)
    End Function
    '-----------------------------------------------------------------
    '-- 函数名: StopReg()
    '-----------------------------------------------------------------
    Public Function StopReg(ByRef  c,ByRef  b)
        StopReg = ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c,b)
    End Function
    '-----------------------------------------------------------------
    '-- 函数名: htmlencode2()
    '-- 描    述 : HTML代码
    '-----------------------------------------------------------------
    Public Function htmlencode2(ByRef  Sytavex_Net_Str)
        htmlencode2 = ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function
    '-----------------------------------------------------------------
    '-- 函数名: cutStr()
    '-----------------------------------------------------------------
    Public Function cutStr(ByRef  Sytavex_Net_Str,ByRef  strlen)
        cutStr = ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str,strlen)
    End Function
    ''base64
    Function Base64Encode(asContents)
        ' Base64Encode and the functions after it have no access keyword. In a VB class that makes
        ' them Public, like the other wrappers.
        Base64Encode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
    End Function
    '======================================================
    '解码 Base64加密过的数据
    Function Base64Decode(asContents)
        Base64Decode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
    End Function
    '======================================================
    'Unicode 字符串长度计算（因为Unicode字符串是Ansi字符串长度的两倍）
    Function strUnicodeLen(asContents)
        ' Uses Return where the other wrappers assign to the function name. Both give the caller
        ' the helper's result.
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
    End Function
    '======================================================
    '将Unicode字符串转换成Ansi字符串（同时也将Unicode字符串中文字符双字节转换成单字节
    '（判断是否是中文字符：大于255的双字节即是）
    Function strUnicode2Ansi(asContents)
        strUnicode2Ansi = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
    End Function
    Public Function strAnsi2Unicode(ByRef asContents)
        ' This one declares ByRef explicitly, while the three Base64 functions above omit it and
        ' so take their argument ByVal.
        strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function
	''base64
End Class
