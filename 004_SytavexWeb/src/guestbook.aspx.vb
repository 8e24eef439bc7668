' Renders a guestbook page for one CID and stores new entries posted back from the page's own
' form. Page_Load makes the page its own host object, builds the connection, function and
' configuration helpers around it, then runs Sytavex_Net_Page_Init, which handles saving and
' listing. Nearly every other member is a pass-through property or method that reads or writes
' state held by those helpers, so none of them works until Sytavex_Net_InitIncludeFiles has run.
' Listing and saving both go through one late-bound ADO command, and the page writes its HTML
' straight to the response.
Imports System.Web.UI
Partial Public Class _GuestBook
	Inherits System.Web.UI.Page
	''' <summary>
	''' Holds the page itself once Page_Load runs; each helper is given this same reference so
	''' helpers can reach back into the page.
	''' </summary>
	Public Sytavex_Net_Host_Class_Object As Object
	Public ASPX_Conn As _Conn
	Public ASPX_Function As _Function
	Public ASPX_Inc_ConfigSetting As _Inc_ConfigSetting
	''' <summary>
	''' Creates the three helpers in a fixed order, hands each the host reference before calling its
	''' own InitIncludeFiles, and so needs Sytavex_Net_Host_Class_Object to be set first. Otherwise
	''' each helper receives Nothing as its host.
	''' </summary>
	Public Sub Sytavex_Net_InitIncludeFiles()
		ASPX_Conn = New _Conn
		ASPX_Conn.Sytavex_Net_Host_Class_Object = Me.Sytavex_Net_Host_Class_Object
		ASPX_Conn.Sytavex_Net_InitIncludeFiles()
		ASPX_Function = New _Function
		ASPX_Function.Sytavex_Net_Host_Class_Object = Me.Sytavex_Net_Host_Class_Object
		ASPX_Function.Sytavex_Net_InitIncludeFiles()
		ASPX_Inc_ConfigSetting = New _Inc_ConfigSetting
		ASPX_Inc_ConfigSetting.Sytavex_Net_Host_Class_Object = Me.Sytavex_Net_Host_Class_Object
		ASPX_Inc_ConfigSetting.Sytavex_Net_InitIncludeFiles()
	End Sub
	''' <summary>
	''' Releases each helper and clears its field. It needs InitIncludeFiles to have run first,
	''' because calling a method on a field that is still Nothing throws. After it runs, every
	''' delegating member on this page fails until the helpers are created again.
	''' </summary>
	Public Sub Sytavex_Net_UnloadIncludeFiles()
		ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Conn = Nothing
		ASPX_Function.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Function = Nothing
		ASPX_Inc_ConfigSetting.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Inc_ConfigSetting = Nothing
	End Sub
	'留言本: Action=Save 保存留言(标题与内容不能为空; 勾选 IsMasterShow 时只给管理员看; 已登录会员记下其 UserID, 未填名称时用会员名); 否则按 PerPageInfo 分页列出留言(有回复时一并显示)和留言表单
	Public Sub Sytavex_Net_Page_Init()
		' The helpers' Page_Init calls run before the page reads CID, Conn or PerPageInfo, because
		' those values come from the helpers.
		ASPX_Conn.Sytavex_Net_Page_Init()
		ASPX_Function.Sytavex_Net_Page_Init()
		ASPX_Inc_ConfigSetting.Sytavex_Net_Page_Init()
		' Request searches the query string, form and other collections, so the CID in the form's
		' action URL reaches this line on a post too. Val turns a missing or non-numeric value
		' into 0.
		CID = Val(Request("CID"))
		' One late-bound ADO command serves both the insert and the listing query, and it is bound
		' to the connection that the Conn property takes from ASPX_Conn.
		Dim cmd = CreateObject("ADODB.Command")
		cmd.ActiveConnection = Conn
		' Only the query string is checked for the action, so the Save branch runs only when the
		' form's action URL carries Action=Save.
		If Request.QueryString("Action") = "Save" Then
			Title = Trim(Request.Form("Title") & "")
			Content = Trim(Request.Form("Content") & "")
			' Val yields 0 when the member cookie has no numeric UserID, so guest entries store
			' UserID 0.
			UserID = Val(Sytavex_Net_SysPara.cookieaccess_item(Sytavex_Net_SysPara.cookiepublicname & "_Member", "UserID"))
			UserName = Trim(Request.Form("UserName") & "")
			' A blank name typed in the form falls back to the member cookie's UserName.
			If UserName = "" Then UserName = Sytavex_Net_SysPara.cookieaccess_item(Sytavex_Net_SysPara.cookiepublicname & "_Member", "UserName")
			' The flag is stored inverted: a ticked box posts "1", giving IsShow 0, which the
			' listing later uses to hide the content. An unticked box posts nothing, the
			' comparison fails, and IsShow becomes 1.
			IsShow = IIf(Request.Form("IsMasterShow") = "1", 0, 1)
			' Either field empty after trimming triggers the message box built from the language
			' labels.
			If Title = "" Or Content = "" Then ReturnMsgBox(LangTitle & ", " & LangContent & ": " & LangFeedBoxMsg, "")
			' The placeholders are positional, so the parameters below must be appended in column
			' order. AddTime comes from the database's Now(), not from the web server's clock.
			cmd.CommandText = "insert into Sytavex_GuestBook (CID,Title,Content,UserID,UserName,IP,AddTime,IsShow) values (?,?,?,?,?,?,Now(),?)"
			' CreateParameter arguments follow ADO: type 3 is adInteger, 202 adVarWChar, 203
			' adLongVarWChar, and direction 1 is adParamInput. The fourth argument is the size, 0
			' for long text.
			cmd.Parameters.Append(cmd.CreateParameter("cid", 3, 1, 4, CID))
			cmd.Parameters.Append(cmd.CreateParameter("title", 202, 1, 255, Title))
			cmd.Parameters.Append(cmd.CreateParameter("content", 203, 1, 0, Content))
			cmd.Parameters.Append(cmd.CreateParameter("userid", 3, 1, 4, Val(UserID & "")))
			cmd.Parameters.Append(cmd.CreateParameter("username", 202, 1, 50, UserName))
			' The client address is concatenated with an empty string so that a missing server
			' variable is stored as an empty string.
			cmd.Parameters.Append(cmd.CreateParameter("ip", 202, 1, 50, Request.ServerVariables("REMOTE_ADDR") & ""))
			cmd.Parameters.Append(cmd.CreateParameter("show", 3, 1, 4, IsShow))
			cmd.Execute()
			' Redirect target carries the same CID, so the user returns to the listing they posted
			' from.
			ReturnMsgBox("Thank you, your message has been saved.", "GuestBook.aspx?CID=" & CID)
		End If
		Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Guestbook</title></head><body>")
		' Newest rows by ID come first, so page 1 shows the highest IDs for this CID.
		cmd.CommandText = "select * from Sytavex_GuestBook where CID=? order by ID desc"
		cmd.Parameters.Append(cmd.CreateParameter("cid", 3, 1, 4, CID))
		rs = cmd.Execute()
		' PerPageInfo comes from the configuration helper; an empty, zero or negative setting
		' gives the default of 20 rows per page.
		Num = Val(PerPageInfo & "")
		If Num < 1 Then Num = 20
		rs.PageSize = Num
		Total = rs.RecordCount
		' Worked example with 20 per page and 45 rows, giving PageCount 3: page=5 is clamped to 3,
		' and page=0 or a non-numeric value becomes 1. The PageCount > 0 check keeps P at 1 when
		' there are no rows.
		P = Val(Request.QueryString("page"))
		If P < 1 Then P = 1
		If P > rs.PageCount And rs.PageCount > 0 Then P = rs.PageCount
		' AbsolutePage is set only when rows exist and P is past the first page; at P = 1 the
		' cursor already sits on the first row.
		If Not rs.EOF And P > 1 Then rs.AbsolutePage = P
		Recorderi = 0
		' Recorderi caps output at one page; the EOF test stops early on the last, shorter page.
		Do While Not rs.EOF And Recorderi < Num
			Sytavex_Net_DateAndTime = rs("AddTime")
			' Title and user name pass through htmlencode2 before being written, while the date
			' value is written as it is.
			Response.Write("<div class=""guestbook""><h4>" & htmlencode2(rs("Title") & "") & "</h4><p>" & htmlencode2(rs("UserName") & "") & " " & Sytavex_Net_DateAndTime & "</p>")
			' Only an IsShow of 0 replaces the entry's content and reply with the LangIsMasterShow
			' notice; any other value shows both.
			If rs("IsShow") & "" = "0" Then
				Response.Write("<p>" & LangIsMasterShow & "</p>")
			Else
				Response.Write("<p>" & htmlencode2(rs("Content") & "") & "</p>")
				ReturnC = rs("ReturnC") & ""
				ReDateandTime = rs("ReTime") & ""
				' Reply block appears only when ReturnC is non-empty after conversion to text, and
				' the reply time is shown beside it.
				If ReturnC <> "" Then Response.Write("<blockquote>" & htmlencode2(ReturnC) & " " & ReDateandTime & "</blockquote>")
			End If
			Response.Write("</div>")
			Recorderi = Recorderi + 1
			rs.MoveNext()
		Loop
		' Total was read before the loop, so the pager below still works after the recordset is
		' closed.
		rs.Close()
		Response.Write("<p>" & LangPageTotal & " " & Total & " " & LangPageUnit & " &nbsp;")
		' Worked example with 20 per page and 45 rows: on page 2 both links show, because 2*20 =
		' 40 is below 45. On page 3 only Prev shows, because 3*20 = 60 is not below 45.
		If P > 1 Then Response.Write(" <a href=""GuestBook.aspx?CID=" & CID & "&amp;page=" & (P - 1) & """>" & LangPagePrev & "</a>")
		If P * Num < Total Then Response.Write(" <a href=""GuestBook.aspx?CID=" & CID & "&amp;page=" & (P + 1) & """>" & LangPageNext & "</a>")
		Response.Write("</p><form method=""post"" action=""GuestBook.aspx?Action=Save&amp;CID=" & CID & """><table>")
		Response.Write("<tr><td>" & LangUserName & "</td><td><input type=""text"" name=""UserName"" /></td></tr>")
		Response.Write("<tr><td>" & LangTitle & "</td><td><input type=""text"" name=""Title"" /></td></tr>")
		Response.Write("<tr><td>" & LangContent & "</td><td><textarea name=""Content"" rows=""6"" cols=""50""></textarea></td></tr>")
		' The checkbox value "1" is the exact string the Save branch compares against when it sets
		' IsShow.
		Response.Write("<tr><td></td><td><label><input type=""checkbox"" name=""IsMasterShow"" value=""1"" />" & LangIsMasterShow & "</label></td></tr>")
		Response.Write("</table><p><input type=""submit"" value=""" & LangSubmit & """ /> <input type=""reset"" value=""" & LangReset & """ /></p></form></body></html>")
	End Sub
	''' <summary>
	''' Order matters: the host must be set before the helpers are built, and the helpers must exist
	''' before Page_Init uses them.
	''' </summary>
	Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Sytavex_Net_Host_Class_Object = Me
		Sytavex_Net_InitIncludeFiles
		Sytavex_Net_Page_Init
	End Sub
	''' <summary>
	''' Conn, ConnStr and DB read and write straight through to ASPX_Conn, so a value set here is
	''' the one the command in Page_Init binds to.
	''' </summary>
	Public Property Conn
		Get
			Return ASPX_Conn.Conn
		End Get
		Set(ByVal Value)
			ASPX_Conn.Conn = Value
		End Set
	End Property
	Public Property ConnStr
		Get
			Return ASPX_Conn.ConnStr
		End Get
		Set(ByVal Value)
			ASPX_Conn.ConnStr = Value
		End Set
	End Property
	Public Property DB
		Get
			Return ASPX_Conn.DB
		End Get
		Set(ByVal Value)
			ASPX_Conn.DB = Value
		End Set
	End Property
	''' <summary>
	''' CloseConn and CloseRs return whatever ASPX_Conn's versions return.
	''' </summary>
	Public Function CloseConn()
		Return ASPX_Conn.CloseConn()
	End Function
	Public Function CloseRs()
		Return ASPX_Conn.CloseRs()
	End Function
	''' <summary>
	''' The CE_* and Charsetutf8 shared properties each return an empty string; the page header
	''' itself uses _Inc_Const.Charsetutf8, not the property here.
	''' </summary>
	Public Shared ReadOnly Property CE_Conn()
		Get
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
	''' <summary>
	''' These three shared constants are consistent with each other: BITS_TO_A_WORD (32) equals
	''' BITS_TO_A_BYTE (8) times BYTES_TO_A_WORD (4).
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
	Public Shared ReadOnly Property BITS_TO_A_WORD()
		Get
			BITS_TO_A_WORD = 32
		End Get
	End Property
	''' <summary>
	''' m_lOnBits and m_l2Power read and write fields on ASPX_Function's ASPX_Inc_MD5 object, so
	''' they reach through two helper levels.
	''' </summary>
	Public Property m_lOnBits
		Get
			Return ASPX_Function.ASPX_Inc_MD5.m_lOnBits
		End Get
		Set(ByVal Value)
			ASPX_Function.ASPX_Inc_MD5.m_lOnBits = Value
		End Set
	End Property
	Public Property m_l2Power
		Get
			Return ASPX_Function.ASPX_Inc_MD5.m_l2Power
		End Get
		Set(ByVal Value)
			ASPX_Function.ASPX_Inc_MD5.m_l2Power = Value
		End Set
	End Property
    ''' <summary>
    ''' Language text lives on ASPX_Function's ASPX_Inc_Language object; a write here replaces it
    ''' there.
    ''' </summary>
    Public Property SytavexLangText
		Get
			Return ASPX_Function.ASPX_Inc_Language.SytavexLangText
		End Get
		Set(ByVal Value)
			ASPX_Function.ASPX_Inc_Language.SytavexLangText = Value
		End Set
	End Property
	''' <summary>
	''' The message box variants pass their ByRef arguments on to ASPX_Function unchanged; Page_Init
	''' uses ReturnMsgBox both for the empty-field message and for the thank-you redirect.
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
	''' md5_FF through md5_II, and the related functions below, forward every ByRef argument to
	''' ASPX_Inc_MD5, so any changes that object makes to them reach the caller.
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
	''' SendMyMail returns whatever ASPX_Function.SendMyMail returns.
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
	''' MD5 hands both the message and stype to ASPX_Inc_MD5 and returns its result.
	''' </summary>
	Public Function MD5(ByRef sMessage, ByRef stype)
		Return ASPX_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
	End Function
	''' <summary>
	''' From here the check, date and text functions forward to ASPX_Function's ASPX_Inc_Function
	''' object and pass its return value back as it is.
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
	''' htmlencode2 escapes every title, name, content and reply that the listing writes.
	''' </summary>
	Public Function htmlencode2(ByRef Sytavex_Net_Str)
		Return ASPX_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
	End Function
	Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
		Return ASPX_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
	End Function
	''' <summary>
	''' Configuration properties from here on read and write ASPX_Inc_ConfigSetting directly; a
	''' value set through the page changes the value the helper holds.
	''' </summary>
	Public Property sqlsetting
		Get
			Return ASPX_Inc_ConfigSetting.sqlsetting
		End Get
		Set(ByVal Value)
			ASPX_Inc_ConfigSetting.sqlsetting = Value
		End Set
	End Property
	Public Property rssetting
		Get
			Return ASPX_Inc_ConfigSetting.rssetting
		End Get
		Set(ByVal Value)
			ASPX_Inc_ConfigSetting.rssetting = Value
		End Set
	End Property
	Public Property cachesysdata
		Get
			Return ASPX_Inc_ConfigSetting.cachesysdata
		End Get
		Set(ByVal Value)
			ASPX_Inc_ConfigSetting.cachesysdata = Value
		End Set
	End Property
	Public Property TemplateHtml
		Get
			Return ASPX_Inc_ConfigSetting.TemplateHtml
		End Get
		Set(ByVal Value)
			ASPX_Inc_ConfigSetting.TemplateHtml = Value
		End Set
	End Property
	Public Property FName
		Get
			Return ASPX_Inc_ConfigSetting.FName
		End Get
		Set(ByVal Value)
			ASPX_Inc_ConfigSetting.FName = Value
		End Set
	End Property
	Public Property MainMenuID
		Get
			Return ASPX_Inc_ConfigSetting.MainMenuID
		End Get
		Set(ByVal Value)
			ASPX_Inc_ConfigSetting.MainMenuID = Value
		End Set
	End Property
	Public Property SiteName
		Get
			Return ASPX_Inc_ConfigSetting.SiteName
		End Get
		Set(ByVal Value)
			ASPX_Inc_ConfigSetting.SiteName = Value
		End Set
	End Property
	Public Property SiteIsClose
		Get
			Return ASPX_Inc_ConfigSetting.SiteIsClose
		End Get
		Set(ByVal Value)
			ASPX_Inc_ConfigSetting.SiteIsClose = Value
		End Set
	End Property
	Public Property CloseIntro
		Get
			Return ASPX_Inc_ConfigSetting.CloseIntro
		End Get
		Set(ByVal Value)
			ASPX_Inc_ConfigSetting.CloseIntro = Value
		End Set
	End Property
	Public Property CompanyName
		Get
			Return ASPX_Inc_ConfigSetting.CompanyName
		End Get
		Set(ByVal Value)
			ASPX_Inc_ConfigSetting.CompanyName = Value
		End Set
	End Property
	Public Property CreatTime
		Get
			Return ASPX_Inc_ConfigSetting.CreatTime
		End Get
		Set(ByVal Value)
			ASPX_Inc_ConfigSetting.CreatTime = Value
		End Set
	End Property
	Public Property SiteICP
		Get
			Return ASPX_Inc_ConfigSetting.SiteICP
		End Get
		Set(ByVal Value)
			ASPX_Inc_ConfigSetting.SiteICP = Value
		End Set
	End Property
	Public Property AdminMail
		Get
			Return ASPX_Inc_ConfigSetting.AdminMail
		End Get
		Set(ByVal Value)
			ASPX_Inc_ConfigSetting.AdminMail = Value
		End Set
	End Property
	Public Property HtmlPath
		Get
			Return ASPX_Inc_ConfigSetting.HtmlPath
		End Get
		Set(ByVal Value)
			ASPX_Inc_ConfigSetting.HtmlPath = Value
		End Set
	End Property
	Public Property FNExtName
		Get
			Return ASPX_Inc_ConfigSetting.FNExtName
		End Get
		Set(ByVal Value)
			ASPX_Inc_ConfigSetting.FNExtName = Value
		End Set
	End Property
	Public Property FNType
		Get
			Return ASPX_Inc_ConfigSetting.FNType
		End Get
		Set(ByVal Value)
			ASPX_Inc_ConfigSetting.FNType = Value
		End Set
	End Property
	Public Property ProFNType
		Get
			Return ASPX_Inc_ConfigSetting.ProFNType
		End Get
		Set(ByVal Value)
			ASPX_Inc_ConfigSetting.ProFNType = Value
		End Set
	End Property
	''' <summary>
	''' PerPageInfo is the only paging setting this page reads; Page_Init falls back to 20 when it
	''' is missing or below 1.
	''' </summary>
	Public Property PerPageInfo
		Get
			Return ASPX_Inc_ConfigSetting.PerPageInfo
		End Get
		Set(ByVal Value)
			ASPX_Inc_ConfigSetting.PerPageInfo = Value
		End Set
	End Property
	Public Property PerPagePic
		Get
			Return ASPX_Inc_ConfigSetting.PerPagePic
		End Get
		Set(ByVal Value)
			ASPX_Inc_ConfigSetting.PerPagePic = Value
		End Set
	End Property
	Public Property PerPagePro
		Get
			Return ASPX_Inc_ConfigSetting.PerPagePro
		End Get
		Set(ByVal Value)
			ASPX_Inc_ConfigSetting.PerPagePro = Value
		End Set
	End Property
	Public Property PerPageShop
		Get
			Return ASPX_Inc_ConfigSetting.PerPageShop
		End Get
		Set(ByVal Value)
			ASPX_Inc_ConfigSetting.PerPageShop = Value
		End Set
	End Property
	Public Property PerPageDown
		Get
			Return ASPX_Inc_ConfigSetting.PerPageDown
		End Get
		Set(ByVal Value)
			ASPX_Inc_ConfigSetting.PerPageDown = Value
		End Set
	End Property
    Public Property PerPageJob
        Get
            Return ASPX_Inc_ConfigSetting.PerPageJob
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.PerPageJob = Value
        End Set
    End Property
	Public Property NewIsClose
		Get
			Return ASPX_Inc_ConfigSetting.NewIsClose
		End Get
		Set(ByVal Value)
			ASPX_Inc_ConfigSetting.NewIsClose = Value
		End Set
	End Property
	Public Property NewDays
		Get
			Return ASPX_Inc_ConfigSetting.NewDays
		End Get
		Set(ByVal Value)
			ASPX_Inc_ConfigSetting.NewDays = Value
		End Set
	End Property
	Public Property SysSkinID
		Get
			Return ASPX_Inc_ConfigSetting.SysSkinID
		End Get
		Set(ByVal Value)
			ASPX_Inc_ConfigSetting.SysSkinID = Value
		End Set
	End Property
	Public Property CateJobID
		Get
			Return ASPX_Inc_ConfigSetting.CateJobID
		End Get
		Set(ByVal Value)
			ASPX_Inc_ConfigSetting.CateJobID = Value
		End Set
	End Property
    Public Property IndexTitle
        Get
            Return ASPX_Inc_ConfigSetting.IndexTitle
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.IndexTitle = Value
        End Set
    End Property
    Public Property IndexFileName
        Get
            Return ASPX_Inc_ConfigSetting.IndexFileName
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.IndexFileName = Value
        End Set
    End Property
    Public Property IndexKeywords
        Get
            Return ASPX_Inc_ConfigSetting.IndexKeywords
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.IndexKeywords = Value
        End Set
    End Property
    Public Property IndexDescription
        Get
            Return ASPX_Inc_ConfigSetting.IndexDescription
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.IndexDescription = Value
        End Set
    End Property
    Public Property SplitText
        Get
            Return ASPX_Inc_ConfigSetting.SplitText
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.SplitText = Value
        End Set
    End Property
	''' <summary>
	''' The skin and template properties below pass through to ASPX_Inc_ConfigSetting like the ones
	''' above.
	''' </summary>
	Public Property rsskin
		Get
			Return ASPX_Inc_ConfigSetting.rsskin
		End Get
		Set(ByVal Value)
			ASPX_Inc_ConfigSetting.rsskin = Value
		End Set
	End Property
	Public Property sqlskin
		Get
			Return ASPX_Inc_ConfigSetting.sqlskin
		End Get
		Set(ByVal Value)
			ASPX_Inc_ConfigSetting.sqlskin = Value
		End Set
	End Property
	Public Property show_indextemplate
		Get
			Return ASPX_Inc_ConfigSetting.show_indextemplate
		End Get
		Set(ByVal Value)
			ASPX_Inc_ConfigSetting.show_indextemplate = Value
		End Set
	End Property
	Public Property show_cssjs
		Get
			Return ASPX_Inc_ConfigSetting.show_cssjs
		End Get
		Set(ByVal Value)
			ASPX_Inc_ConfigSetting.show_cssjs = Value
		End Set
	End Property
	Public Property show_header
		Get
			Return ASPX_Inc_ConfigSetting.show_header
		End Get
		Set(ByVal Value)
			ASPX_Inc_ConfigSetting.show_header = Value
		End Set
	End Property
	Public Property show_bottom
		Get
			Return ASPX_Inc_ConfigSetting.show_bottom
		End Get
		Set(ByVal Value)
			ASPX_Inc_ConfigSetting.show_bottom = Value
		End Set
	End Property
	Public Property show_searchtemplate
		Get
			Return ASPX_Inc_ConfigSetting.show_searchtemplate
		End Get
		Set(ByVal Value)
			ASPX_Inc_ConfigSetting.show_searchtemplate = Value
		End Set
	End Property
	Public Property show_sitemaptemplate
		Get
			Return ASPX_Inc_ConfigSetting.show_sitemaptemplate
		End Get
		Set(ByVal Value)
			ASPX_Inc_ConfigSetting.show_sitemaptemplate = Value
		End Set
	End Property
	Public Property dataskin
		Get
			Return ASPX_Inc_ConfigSetting.dataskin
		End Get
		Set(ByVal Value)
			ASPX_Inc_ConfigSetting.dataskin = Value
		End Set
	End Property
	Public Const Max = 3
	''' <summary>
	''' CID holds the value parsed by Val in Page_Init and is reused for the insert, the query, the
	''' pager links and the form action.
	''' </summary>
	Public CID
	''' <summary>
	''' Late-bound fields that Page_Init fills: rs holds the listing recordset, and IsShow holds 0
	''' or 1 for a new entry.
	''' </summary>
	Public rs, sql, Title, Content, ReturnC, ReDateandTime, Sytavex_Net_DateAndTime, UserName, IsShow
	''' <summary>
	''' P is the clamped page number, Num the rows per page, Total the row count, and Recorderi the
	''' count of rows written on the current page.
	''' </summary>
	Public i, P, Total, Num, sqlcon, Recorderi, k, UserID
	Public IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig, DataBaseName, ExtName, SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword
	''' <summary>
	''' Page_Init writes the Lang* fields into the listing, pager and form as labels; nothing in
	''' this class assigns them.
	''' </summary>
	Public SytavexLanguage, LangSkinResult, LangSkinMessage, LangRunSubErr, LangBarMessage, LangSource, LangAuthor, LangPreNextNo, LangInfoPre, LangInfoNext, LangProPre, LangProNext, LangNothing, LangUserName, LangPassword, LangMemberReg, LangSearchHigh, LangSearchLow, LangSearchNumber, LangSelectDefault, LangSelectClass, LangSearchInfo, LangSearchPro, LangSInfoDefault, LangSProDefault, LangSearchErr, LangSearchAdv, LangSAdvIntro, LangSystemErr, LangSystemMsg, LangTrueName, LangGender, LangBirthday, LangIDNum, LangMarry, LangMarryNo, LangMarryYes, LangHeight, LangHeightUnit, LangLocation, LangWorkYear, LangEnLevel, LangNormal, LangGood, LangVeryGood, LangEnClass, LangEnClassRem, LangLanguage, LangPCLevel, LangEduLevel, LangEdu1, LangEdu2, LangEdu3, LangEdu4, LangEdu5, LangEdu6, LangEduIntro, LangWorkIntro, LangSpecial, LangJobFunction, LangSalary, LangSalaryRem
	Public LangAvaliDay, LangAvaliDay1, LangAvaliDay2, LangAvaliDay3, LangAvaliDay4, LangAvaliDay5, LangAvaliDay6, LangSelfIntro, LangMale, LangFemale, LangAge, LangMobile, LangTel, LangEmail, LangQQ, LangMSN, LangIndustry, LangPosition, LangCompany, LangAddress, LangPostCode, LangHttp, LangTitle, LangContent, LangIsMasterShow, LangYes, LangNo, LangReset, LangSubmit, LangVoteSubmit, LangVoteView, LangVoteViewBtn, LangCodeID, LangPrice, LangMPrice, LangDetail, LangOrder, LangSPrice, LangRMB, LangPageFirst, LangPagePrev, LangPageNext, LangPageLast, LangPageTotal, LangPageUnit, LangPageCount, LangJobSalary, LangJobDetail, LangJobName, LangJobNum, LangJobZone, LangJobEnd, LangJobStart, LangJobManage, LangApplyName, LangApply, LangdownNum, LangdownFile, LangProCode, LangClickSelect, LangNavHome, LangMailSubmit, LangMailCancel, LangMailValue, LangVCodeName, LangVCode, LangVCodeTitle, LangFeedProName, LangFeedProNum, LangFeedBoxMsg
End Class
