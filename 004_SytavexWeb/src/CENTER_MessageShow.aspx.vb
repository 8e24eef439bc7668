' Shows one private message to the member who is signed in, then marks it read. Page_Load makes
' this page the host object and builds seven include objects that share it. It then runs
' Sytavex_Net_Page_Init, which looks up the message for the current member and writes the header,
' the message body and the footer. The long run of properties and methods after that only forwards
' to those include objects. Through them, the page and its includes read and write the same
' connection, configuration and helper state.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Partial Public Class _MemberCENTER_MessageShow
Inherits Page
''' <summary>
''' Declared without an As clause, so these are Object fields that are bound late. The message page
''' reuses the shared rs field for its recordset instead of a local.
''' </summary>
Public Sytavex_Net_Host_Class_Object, sql, rs
''' <summary>
''' Object fields with no As clause. The code in this file neither reads nor assigns them.
''' </summary>
Public IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig, DataBaseName, ExtName, SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword, SytavexLanguage
''' <summary>
''' Late-bound text slots. Nothing in this file assigns them, so any value they hold must come from
''' code that reaches this page through the host object.
''' </summary>
Public LangSkinResult, LangSkinMessage, LangRunSubErr, LangBarMessage, LangSource, LangAuthor, LangPreNextNo, LangInfoPre, LangInfoNext, LangProPre, LangProNext, LangNothing, LangUserName, LangPassword, LangMemberReg, LangSearchHigh, LangSearchLow, LangSearchNumber, LangSelectDefault, LangSelectClass, LangSearchInfo, LangSearchPro, LangSInfoDefault, LangSProDefault, LangSearchErr, LangSearchAdv, LangSAdvIntro, LangSystemErr, LangSystemMsg, LangTrueName, LangGender, LangBirthday, LangIDNum, LangMarry, LangMarryNo, LangMarryYes, LangHeight, LangHeightUnit, LangLocation, LangWorkYear, LangEnLevel, LangNormal, LangGood, LangVeryGood, LangEnClass, LangEnClassRem, LangLanguage, LangPCLevel, LangEduLevel, LangEdu1, LangEdu2, LangEdu3, LangEdu4, LangEdu5, LangEdu6, LangEduIntro, LangWorkIntro, LangSpecial, LangJobFunction, LangSalary, LangSalaryRem, LangAvaliDay, LangAvaliDay1, LangAvaliDay2, LangAvaliDay3, LangAvaliDay4, LangAvaliDay5, LangAvaliDay6, LangSelfIntro, LangMale, LangFemale, LangAge, LangMobile, LangTel, LangEmail, LangQQ, LangMSN, LangIndustry, LangPosition, LangCompany, LangAddress, LangPostCode, LangHttp, LangTitle, LangContent, LangIsMasterShow, LangYes, LangNo, LangReset, LangSubmit, LangVoteSubmit, LangVoteView, LangVoteViewBtn, LangCodeID, LangPrice, LangMPrice, LangDetail, LangOrder, LangSPrice, LangRMB, LangPageFirst, LangPagePrev, LangPageNext, LangPageLast, LangPageTotal, LangPageUnit, LangPageCount, LangJobSalary, LangJobDetail, LangJobName, LangJobNum, LangJobZone, LangJobEnd, LangJobStart, LangJobManage, LangApplyName, LangApply, LangdownNum, LangdownFile, LangProCode, LangClickSelect, LangNavHome, LangMailSubmit, LangMailCancel, LangMailValue, LangVCodeName, LangVCode, LangVCodeTitle, LangFeedProName, LangFeedProNum, LangFeedBoxMsg
''' <summary>
''' Every forwarding member below dereferences one of these fields without a check. It throws
''' NullReferenceException until Sytavex_Net_InitIncludeFiles has run, and again after
''' Sytavex_Net_UnloadIncludeFiles.
''' </summary>
Public ASPX_Conn As _Conn
Public ASPX_MemberCENTER_Admin As _MemberCENTER_Admin
Public ASPX_Function As _Function
Public ASPX_Inc_ConfigSetting As _Inc_ConfigSetting
''' <summary>
''' Header, left menu and footer are the three includes whose Sytavex_Net_Page_Init calls wrap the
''' message output.
''' </summary>
Public ASPX_MemberCENTER_Header As _MemberCENTER_Header
Public ASPX_MemberCENTER_Left As _MemberCENTER_Left
Public ASPX_MemberCENTER_Footer As _MemberCENTER_Footer
''' <summary>
''' Builds the includes in a fixed order. Each one is created, given the same host object, and then
''' has its own Sytavex_Net_InitIncludeFiles run. An include that reads the host during its own init
''' therefore sees this page, not Nothing.
''' </summary>
Public Sub Sytavex_Net_InitIncludeFiles()
  ASPX_Conn = New _Conn()
  ' Must come before the include's own init call for the reason given on Page_Load. Each of the
  ' six blocks below repeats this pairing.
  ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
  ASPX_Conn.Sytavex_Net_InitIncludeFiles()
  ASPX_MemberCENTER_Admin = New _MemberCENTER_Admin()
  ASPX_MemberCENTER_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
  ASPX_MemberCENTER_Admin.Sytavex_Net_InitIncludeFiles()
  ASPX_Function = New _Function()
  ASPX_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
  ASPX_Function.Sytavex_Net_InitIncludeFiles()
  ASPX_Inc_ConfigSetting = New _Inc_ConfigSetting()
  ASPX_Inc_ConfigSetting.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
  ASPX_Inc_ConfigSetting.Sytavex_Net_InitIncludeFiles()
  ASPX_MemberCENTER_Header = New _MemberCENTER_Header()
  ASPX_MemberCENTER_Header.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
  ASPX_MemberCENTER_Header.Sytavex_Net_InitIncludeFiles()
  ASPX_MemberCENTER_Left = New _MemberCENTER_Left()
  ASPX_MemberCENTER_Left.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
  ASPX_MemberCENTER_Left.Sytavex_Net_InitIncludeFiles()
  ASPX_MemberCENTER_Footer = New _MemberCENTER_Footer()
  ASPX_MemberCENTER_Footer.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
  ASPX_MemberCENTER_Footer.Sytavex_Net_InitIncludeFiles()
End Sub
''' <summary>
''' Tears the includes down in the same order they were built. It calls each include's unload before
''' clearing its field, so the include still exists while it releases its own parts.
''' </summary>
Public Sub Sytavex_Net_UnloadIncludeFiles()
  ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
  ASPX_Conn = Nothing
  ASPX_MemberCENTER_Admin.Sytavex_Net_UnloadIncludeFiles()
  ASPX_MemberCENTER_Admin = Nothing
  ASPX_Function.Sytavex_Net_UnloadIncludeFiles()
  ASPX_Function = Nothing
  ASPX_Inc_ConfigSetting.Sytavex_Net_UnloadIncludeFiles()
  ASPX_Inc_ConfigSetting = Nothing
  ASPX_MemberCENTER_Header.Sytavex_Net_UnloadIncludeFiles()
  ASPX_MemberCENTER_Header = Nothing
  ASPX_MemberCENTER_Left.Sytavex_Net_UnloadIncludeFiles()
  ASPX_MemberCENTER_Left = Nothing
  ASPX_MemberCENTER_Footer.Sytavex_Net_UnloadIncludeFiles()
  ASPX_MemberCENTER_Footer = Nothing
End Sub
'查看短消息: 只限发给登录会员的消息, 查看后记为已读
Public Sub Sytavex_Net_Page_Init()
  ' The first four includes run their page init before the query. Conn at the next lines is the
  ' page property that reads ASPX_Conn.Conn, so it gets whatever those includes have stored there
  ' by then.
  ASPX_Conn.Sytavex_Net_Page_Init()
  ASPX_MemberCENTER_Admin.Sytavex_Net_Page_Init()
  ASPX_Function.Sytavex_Net_Page_Init()
  ASPX_Inc_ConfigSetting.Sytavex_Net_Page_Init()
  ' A late-bound ADO Command, created through COM, so its members are resolved at run time and
  ' typos fail only when the line runs.
  Dim cmd = CreateObject("ADODB.Command")
  cmd.ActiveConnection = Conn
  ' The ? placeholders are positional. They bind to the parameters in the order they are appended,
  ' first the message ID and then the member ID.
  cmd.CommandText = "select * from Sytavex_Message where ID=? and MemberID=?"
  ' In ADO, 3 is adInteger and 1 is adParamInput, with size 4. Val reads the leading number of the
  ' query string. For example, ID=12abc gives 12, while a missing or non-numeric ID gives 0, which
  ' selects no row.
  cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, Val(Request.QueryString("ID") & "")))
  ' Binds the second placeholder to the current member's UserID from the admin include. A row that
  ' belongs to another member gives EOF, exactly as a missing ID does.
  cmd.Parameters.Append(cmd.CreateParameter("member", 3, 1, 4, ASPX_MemberCENTER_Admin.UserID))
  rs = cmd.Execute()
  ' The empty-result check runs before the header and left menu are written, so the message box
  ' comes out ahead of any page chrome.
  If rs.EOF Then ReturnMsgBox("No such message.", "Message.aspx")
  ' Header and left menu are rendered only after the lookup, so they precede the message body in
  ' the response.
  ASPX_MemberCENTER_Header.Sytavex_Net_Page_Init()
  ASPX_MemberCENTER_Left.Sytavex_Net_Page_Init()
  ' The & "" turns a Null title into an empty string before HtmlEncode. The title is encoded,
  ' while Content is written as stored, so any markup saved in a message is rendered. FormatDate
  ' is called with type 1 on AddTime.
  Response.Write("<h2>" & Server.HtmlEncode(rs("Title") & "") & "</h2><p>Sent: " & FormatDate((rs("AddTime")), 1) & "</p><div id=""message"">" & rs("Content") & "</div>")
  Response.Write("<p><a href=""Message.aspx"">Back to the messages</a></p>")
  ' A fresh Command is created, so the update does not inherit the select's parameter list.
  ' Reusing the old object would leave two parameters bound to one placeholder.
  cmd = CreateObject("ADODB.Command")
  cmd.ActiveConnection = Conn
  ' Only IsRead changes, keyed on ID alone. The member check already happened in the select that
  ' found this row.
  cmd.CommandText = "update Sytavex_Message set IsRead=1 where ID=?"
  ' The ID is taken from the fetched row rather than from the query string, so the update targets
  ' exactly the message just shown.
  cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, rs("ID")))
  rs.Close()
  cmd.Execute()
  ' The footer comes last and closes the page after the read flag is set.
  ASPX_MemberCENTER_Footer.Sytavex_Net_Page_Init()
End Sub
''' <summary>
''' Order matters: the host field is set before init, so each include is handed this page rather
''' than Nothing. Sytavex_Net_Page_Init runs last, once every forwarding member below has a live
''' target.
''' </summary>
Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
  Sytavex_Net_Host_Class_Object = Me
  Sytavex_Net_InitIncludeFiles()
  Sytavex_Net_Page_Init()
End Sub
''' <summary>
''' Reads and writes go straight to ASPX_Conn.Conn, so the page and the connection include always
''' hold one shared value rather than two copies.
''' </summary>
Public Property Conn() As Object
Get
  Return ASPX_Conn.Conn
End Get
Set(ByVal Value As Object)
  ASPX_Conn.Conn = Value
End Set
End Property
Public Property ConnStr() As Object
Get
  Return ASPX_Conn.ConnStr
End Get
Set(ByVal Value As Object)
  ASPX_Conn.ConnStr = Value
End Set
End Property
Public Property DB() As Object
Get
  Return ASPX_Conn.DB
End Get
Set(ByVal Value As Object)
  ASPX_Conn.DB = Value
End Set
End Property
''' <summary>
''' Returns whatever the connection include returns. These two helpers act on that include's state,
''' not on the page's rs field.
''' </summary>
Public Function CloseConn()
  Return ASPX_Conn.CloseConn()
End Function
Public Function CloseRs()
  Return ASPX_Conn.CloseRs()
End Function
''' <summary>
''' Shared constants that need no include. They hold COM class names used for CreateObject-style
''' lookups: an ADO connection, a recordset, the file system object and an XMLHTTP request.
''' </summary>
Public Shared ReadOnly Property CE_Conn()
Get
  Return "Connection"
End Get
End Property
Public Shared ReadOnly Property CE_RS()
Get
  Return "Recordset"
End Get
End Property
Public Shared ReadOnly Property CE_FSO()
Get
  Return "Scripting.FileSystemObject"
End Get
End Property
Public Shared ReadOnly Property CE_HTTP()
Get
  Return "Microsoft.XMLHTTP"
End Get
End Property
''' <summary>
''' Fixed character set name returned as a plain string.
''' </summary>
Public Shared ReadOnly Property Charsetutf8()
Get
  Return "utf-8"
End Get
End Property
''' <summary>
''' These three constants hang together: 8 bits per byte times 4 bytes per word gives the 32 bits
''' per word returned below.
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
''' Forwards through two levels, ASPX_Function and then its MD5 include. It therefore throws if
''' either ASPX_Function or its inner MD5 object has not been set.
''' </summary>
Public Property m_lOnBits() As Object
Get
  Return ASPX_Function.ASPX_Inc_MD5.m_lOnBits
End Get
Set(ByVal Value As Object)
  ASPX_Function.ASPX_Inc_MD5.m_lOnBits = Value
End Set
End Property
''' <summary>
''' Same two-level forwarding as m_lOnBits, into the MD5 include's power table.
''' </summary>
Public Property m_l2Power() As Object
Get
  Return ASPX_Function.ASPX_Inc_MD5.m_l2Power
End Get
Set(ByVal Value As Object)
  ASPX_Function.ASPX_Inc_MD5.m_l2Power = Value
End Set
End Property
''' <summary>
''' Two-level forward into the language include held by ASPX_Function. Setting it here changes the
''' text that include works from.
''' </summary>
Public Property SytavexLangText() As Object
Get
  Return ASPX_Function.ASPX_Inc_Language.SytavexLangText
End Get
Set(ByVal Value As Object)
  ASPX_Function.ASPX_Inc_Language.SytavexLangText = Value
End Set
End Property
''' <summary>
''' Forwards the message and the target URL unchanged. What is shown, and whether the response ends,
''' is decided by ASPX_Function.ReturnMsgBox.
''' </summary>
Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
ASPX_Function.ReturnMsgBox(message, gourl)
End Sub
''' <summary>
''' The B2, B3 and B4 variants take only a message and forward it the same way to their namesakes in
''' ASPX_Function.
''' </summary>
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
''' Arguments are ByRef, so any value the MD5 include assigns to a, b, c or d flows back into the
''' caller's variables. That is how these round steps can pass updated state.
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
''' Passes the sender, recipient, title and content through ByRef and returns the function include's
''' result unchanged.
''' </summary>
Public Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
Return ASPX_Function.SendMyMail(mailsend, tomail, title, content)
End Function
''' <summary>
''' The shift, rotate and add helpers below forward to the MD5 include and return its result without
''' changing it.
''' </summary>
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
''' Entry point to the MD5 include. Both the message and stype are forwarded, and the result comes
''' back as returned.
''' </summary>
Public Function MD5(ByRef sMessage, ByRef stype)
Return ASPX_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
End Function
''' <summary>
''' From here the methods forward by value to ASPX_Function's general helper include. Reassigning a
''' parameter inside the helper does not reach the caller.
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
''' <summary>
''' FormatDate and DateToStr switch back to ByRef parameters and forward to the same helper include.
''' The message page uses FormatDate for its sent time.
''' </summary>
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
''' Forwards the string to htmlencode2 in the helper include, which is a separate routine from the
''' Server.HtmlEncode the message page uses for the title.
''' </summary>
Public Function htmlencode2(ByRef Sytavex_Net_Str)
Return ASPX_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
End Function
Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
Return ASPX_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
End Function
''' <summary>
''' The remaining properties all forward get and set to ASPX_Inc_ConfigSetting. A value assigned
''' through the page is the same one that include reads afterward.
''' </summary>
Public Property sqlsetting() As Object
Get
  Return ASPX_Inc_ConfigSetting.sqlsetting
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.sqlsetting = Value
End Set
End Property
Public Property rssetting() As Object
Get
  Return ASPX_Inc_ConfigSetting.rssetting
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.rssetting = Value
End Set
End Property
Public Property cachesysdata() As Object
Get
  Return ASPX_Inc_ConfigSetting.cachesysdata
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.cachesysdata = Value
End Set
End Property
''' <summary>
''' Template text is stored on the config include, so any page code that sets it affects what that
''' include later uses.
''' </summary>
Public Property TemplateHtml() As Object
Get
  Return ASPX_Inc_ConfigSetting.TemplateHtml
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.TemplateHtml = Value
End Set
End Property
Public Property FName() As Object
Get
  Return ASPX_Inc_ConfigSetting.FName
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.FName = Value
End Set
End Property
Public Property MainMenuID() As Object
Get
  Return ASPX_Inc_ConfigSetting.MainMenuID
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.MainMenuID = Value
End Set
End Property
Public Property SiteName() As Object
Get
  Return ASPX_Inc_ConfigSetting.SiteName
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.SiteName = Value
End Set
End Property
Public Property SiteIsClose() As Object
Get
  Return ASPX_Inc_ConfigSetting.SiteIsClose
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.SiteIsClose = Value
End Set
End Property
Public Property CloseIntro() As Object
Get
  Return ASPX_Inc_ConfigSetting.CloseIntro
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.CloseIntro = Value
End Set
End Property
Public Property CompanyName() As Object
Get
  Return ASPX_Inc_ConfigSetting.CompanyName
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.CompanyName = Value
End Set
End Property
Public Property CreatTime() As Object
Get
  Return ASPX_Inc_ConfigSetting.CreatTime
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.CreatTime = Value
End Set
End Property
Public Property SiteICP() As Object
Get
  Return ASPX_Inc_ConfigSetting.SiteICP
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.SiteICP = Value
End Set
End Property
Public Property AdminMail() As Object
Get
  Return ASPX_Inc_ConfigSetting.AdminMail
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.AdminMail = Value
End Set
End Property
Public Property HtmlPath() As Object
Get
  Return ASPX_Inc_ConfigSetting.HtmlPath
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.HtmlPath = Value
End Set
End Property
Public Property FNExtName() As Object
Get
  Return ASPX_Inc_ConfigSetting.FNExtName
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.FNExtName = Value
End Set
End Property
Public Property FNType() As Object
Get
  Return ASPX_Inc_ConfigSetting.FNType
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.FNType = Value
End Set
End Property
Public Property ProFNType() As Object
Get
  Return ASPX_Inc_ConfigSetting.ProFNType
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.ProFNType = Value
End Set
End Property
''' <summary>
''' The PerPage properties each forward a separate per-section page size held by the config include.
''' Changing one does not touch the others.
''' </summary>
Public Property PerPageInfo() As Object
Get
  Return ASPX_Inc_ConfigSetting.PerPageInfo
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.PerPageInfo = Value
End Set
End Property
Public Property PerPagePic() As Object
Get
  Return ASPX_Inc_ConfigSetting.PerPagePic
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.PerPagePic = Value
End Set
End Property
Public Property PerPagePro() As Object
Get
  Return ASPX_Inc_ConfigSetting.PerPagePro
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.PerPagePro = Value
End Set
End Property
Public Property PerPageShop() As Object
Get
  Return ASPX_Inc_ConfigSetting.PerPageShop
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.PerPageShop = Value
End Set
End Property
Public Property PerPageDown() As Object
Get
  Return ASPX_Inc_ConfigSetting.PerPageDown
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.PerPageDown = Value
End Set
End Property
Public Property PerPageJob() As Object
Get
  Return ASPX_Inc_ConfigSetting.PerPageJob
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.PerPageJob = Value
End Set
End Property
Public Property NewIsClose() As Object
Get
  Return ASPX_Inc_ConfigSetting.NewIsClose
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.NewIsClose = Value
End Set
End Property
Public Property NewDays() As Object
Get
  Return ASPX_Inc_ConfigSetting.NewDays
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.NewDays = Value
End Set
End Property
''' <summary>
''' Skin ID and the skin query and recordset properties below share the config include as their one
''' store.
''' </summary>
Public Property SysSkinID() As Object
Get
  Return ASPX_Inc_ConfigSetting.SysSkinID
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.SysSkinID = Value
End Set
End Property
Public Property CateJobID() As Object
Get
  Return ASPX_Inc_ConfigSetting.CateJobID
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.CateJobID = Value
End Set
End Property
Public Property IndexTitle() As Object
Get
  Return ASPX_Inc_ConfigSetting.IndexTitle
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.IndexTitle = Value
End Set
End Property
Public Property IndexFileName() As Object
Get
  Return ASPX_Inc_ConfigSetting.IndexFileName
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.IndexFileName = Value
End Set
End Property
Public Property IndexKeywords() As Object
Get
  Return ASPX_Inc_ConfigSetting.IndexKeywords
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.IndexKeywords = Value
End Set
End Property
Public Property IndexDescription() As Object
Get
  Return ASPX_Inc_ConfigSetting.IndexDescription
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.IndexDescription = Value
End Set
End Property
Public Property SplitText() As Object
Get
  Return ASPX_Inc_ConfigSetting.SplitText
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.SplitText = Value
End Set
End Property
Public Property rsskin() As Object
Get
  Return ASPX_Inc_ConfigSetting.rsskin
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.rsskin = Value
End Set
End Property
Public Property sqlskin() As Object
Get
  Return ASPX_Inc_ConfigSetting.sqlskin
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.sqlskin = Value
End Set
End Property
Public Property show_indextemplate() As Object
Get
  Return ASPX_Inc_ConfigSetting.show_indextemplate
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.show_indextemplate = Value
End Set
End Property
Public Property show_cssjs() As Object
Get
  Return ASPX_Inc_ConfigSetting.show_cssjs
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.show_cssjs = Value
End Set
End Property
Public Property show_header() As Object
Get
  Return ASPX_Inc_ConfigSetting.show_header
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.show_header = Value
End Set
End Property
Public Property show_bottom() As Object
Get
  Return ASPX_Inc_ConfigSetting.show_bottom
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.show_bottom = Value
End Set
End Property
Public Property show_searchtemplate() As Object
Get
  Return ASPX_Inc_ConfigSetting.show_searchtemplate
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.show_searchtemplate = Value
End Set
End Property
Public Property show_sitemaptemplate() As Object
Get
  Return ASPX_Inc_ConfigSetting.show_sitemaptemplate
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.show_sitemaptemplate = Value
End Set
End Property
''' <summary>
''' Last forwarded setting. Like every property here, it throws until Sytavex_Net_InitIncludeFiles
''' has assigned ASPX_Inc_ConfigSetting.
''' </summary>
Public Property dataskin() As Object
Get
  Return ASPX_Inc_ConfigSetting.dataskin
End Get
Set(ByVal Value As Object)
  ASPX_Inc_ConfigSetting.dataskin = Value
End Set
End Property
End Class
