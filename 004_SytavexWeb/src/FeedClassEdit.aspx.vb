' Renders an admin page for editing one feedback form record, picked by the ID query value, as an
' HTML form that posts back to FeedUpdate.aspx. On load, the page stores itself as the host object
' and creates three helper objects, each holding that host reference. It then runs their page
' setup and queries Sytavex_FeedClass through the shared connection. Nearly all the other members
' hold no state of their own; they pass reads, writes and calls through to those helpers or to
' objects nested inside them. Because of that, they work only between Sytavex_Net_InitIncludeFiles
' and Sytavex_Net_UnloadIncludeFiles.
Option Strict Off
Option Explicit On
Imports System.IO
Partial Public Class _Admin_FeedClassEdit
    Inherits System.Web.UI.Page
''' <summary>
''' Declared without a type, so under Option Strict Off it is an Object; Page_Load sets it to this
''' page and the helpers receive it from here.
''' </summary>
Public Sytavex_Net_Host_Class_Object
Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    ' This must run before Sytavex_Net_InitIncludeFiles, which copies this field into every helper.
    ' In the other order, each helper would get Nothing instead of this page.
    Sytavex_Net_Host_Class_Object = Me
    Sytavex_Net_InitIncludeFiles()
    ' Runs last, because the page setup calls into the helpers and reads Conn, which exist only
    ' once Sytavex_Net_InitIncludeFiles has run.
    Call Sytavex_Net_Page_Init()
End Sub


'修改反馈表单, 提交到 FeedUpdate.aspx?Action=EditClass&ID=
Public Sub Sytavex_Net_Page_Init()
' The helpers' own setup runs in this order, before the query, so the connection that the Conn
' property reads from ASPX_Conn is in place when the command is bound to it.
ASPX_Conn.Sytavex_Net_Page_Init()
ASPX_Admin_Admin.Sytavex_Net_Page_Init()
ASPX_Admin_Function.Sytavex_Net_Page_Init()
' The command is late-bound through COM, and the ID is sent as a parameter instead of being pasted
' into the SQL text.
Dim cmd = CreateObject("ADODB.Command")
cmd.ActiveConnection = Conn
cmd.CommandText = "select * from Sytavex_FeedClass where ID=?"
' In ADO, type 3 is an integer, direction 1 is input and size 4 is its byte width; Val reads the
' leading number of the query value, so "42" gives 42, "7x" gives 7 and "abc" or a missing ID
' gives 0.
cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, Val(Request.QueryString("ID"))))
rs = cmd.Execute()
' EOF is true right after Execute when no row has that ID, for example when Val produced 0.
If rs.EOF Then ReturnMsgBox("No such form.", "FeedClassList.aspx")
Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Edit feedback form</title></head><body>")
' The "&amp;" is an escaped ampersand inside the attribute, so the browser posts to
' FeedUpdate.aspx?Action=EditClass&ID= followed by the stored ID.
Response.Write("<form method=""post"" action=""FeedUpdate.aspx?Action=EditClass&amp;ID=" & rs("ID") & """><table>")
' Appending "" turns the field value into a string before HtmlEncode, which escapes quotes and
' angle brackets so a stored name cannot end the value attribute early.
Response.Write("<tr><td>Name</td><td><input type=""text"" name=""ClassName"" value=""" & Server.HtmlEncode(rs("ClassName") & "") & """ /></td></tr>")
Response.Write("<tr><td>Introduction</td><td><textarea name=""Intro"" rows=""4"" cols=""50"">" & Server.HtmlEncode(rs("Intro") & "") & "</textarea></td></tr>")
Response.Write("<tr><td>Order</td><td><input type=""text"" name=""OrderID"" value=""" & rs("OrderID") & """ size=""4"" /></td></tr>")
' The Fields link passes the same record ID as CID to the list page.
Response.Write("</table><p><input type=""submit"" value=""Save form"" /> <a href=""FeedList.aspx?CID=" & rs("ID") & """>Fields</a></p></form></body></html>")
' Closing frees the recordset, but the rs field still points at the closed object afterwards.
rs.Close()
End Sub
'=================================================
'子类需引用文件
'=================================================
Public sql,rs,IsSqlDataBase
''' <summary>
''' Like the line above, these fields have no type and are Objects; none of them is read or written
''' in this page's own code.
''' </summary>
Public HttpUrl,SytavexCopyRight,SytavexXMLConfig,DataBaseName,ExtName,SqlLocalName,SqlDatabaseName,SqlUsername,SqlPassword
Public AdminCheckID,AdminCheckUserName,AdminCheckPassWord,AdminCheckIsAdmin,AdminCheckLoginState
''' <summary>
''' Each of these three helper fields stays Nothing until Sytavex_Net_InitIncludeFiles runs and goes
''' back to Nothing in Sytavex_Net_UnloadIncludeFiles.
''' </summary>
Public ASPX_Conn As _Conn
Public ASPX_Admin_Admin As _Admin_Admin
Public ASPX_Admin_Function As _Admin_Function

''' <summary>
''' Builds the helpers in a fixed order (connection, admin, functions), giving each one the host
''' before it runs its own init.
''' </summary>
Public Sub Sytavex_Net_InitIncludeFiles()
	ASPX_Conn=New _Conn
	' This is assigned before the helper's own Sytavex_Net_InitIncludeFiles, for the same reason as
	' in Page_Load. The same order applies to the two helpers below.
	ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
	ASPX_Conn.Sytavex_Net_InitIncludeFiles()

	ASPX_Admin_Admin = New _Admin_Admin
	ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
	ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()

	ASPX_Admin_Function=New _Admin_Function
	ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
	ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
End Sub



''' <summary>
''' Lets each helper unload its own parts, then drops it. Calling this twice, or before
''' Sytavex_Net_InitIncludeFiles, reaches a field that is Nothing and throws.
''' </summary>
Public Sub Sytavex_Net_UnloadIncludeFiles()
	' Each helper is unloaded before its field is cleared, because once the field is Nothing the
	' helper can no longer be reached.
	ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
	ASPX_Conn=Nothing
	ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
	ASPX_Admin_Admin=Nothing
	ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
	ASPX_Admin_Function=Nothing
End Sub


''' <summary>
''' Has no storage of its own: a read returns ASPX_Conn.Conn and a write replaces it there, so the
''' page and the connection helper always see the same object.
''' </summary>
Public Property Conn()
	Get
		Conn = ASPX_Conn.Conn
	End Get
	Set(vNewValue)
		ASPX_Conn.Conn = vNewValue
	End Set
End Property

''' <summary>
''' Forwards to ASPX_Conn in the same way as Conn.
''' </summary>
Public Property ConnStr()
	Get
		ConnStr = ASPX_Conn.ConnStr
	End Get
	Set(vNewValue)
		ASPX_Conn.ConnStr = vNewValue
	End Set
End Property

''' <summary>
''' Forwards to ASPX_Conn in the same way as Conn.
''' </summary>
Public Property DB()
	Get
		DB = ASPX_Conn.DB
	End Get
	Set(vNewValue)
		ASPX_Conn.DB = vNewValue
	End Set
End Property

''' <summary>
''' Returns whatever the connection helper's CloseConn returns.
''' </summary>
Public Function CloseConn()
	CloseConn = ASPX_Conn.CloseConn()
End Function

Public Function CloseRs()
	CloseRs = ASPX_Conn.CloseRs()
End Function

''' <summary>
''' Shared and constant, so it needs no instance and works even before the helpers exist; the value
''' is a COM ProgID string of the kind CreateObject accepts.
''' </summary>
Public Shared ReadOnly Property CE_Conn()
	Get
		CE_Conn = "adodb.connection"
	End Get
End Property

Public Shared ReadOnly Property CE_RS()
	Get
		CE_RS = "adodb.recordset"
	End Get
End Property

Public Shared ReadOnly Property CE_FSO()
	Get
		CE_FSO = "scripting.filesystemobject"
	End Get
End Property

Public Shared ReadOnly Property CE_HTTP()
	Get
		CE_HTTP = "MSXML2.XMLHTTP"
	End Get
End Property
''' <summary>
''' The page header reads a member of the same name from _Inc_Const, not this property.
''' </summary>
Public Shared ReadOnly Property Charsetutf8()
	Get
		Charsetutf8 ="UTF-8"
	End Get
End Property

''' <summary>
''' These three values are consistent with each other: 8 bits per byte times 4 bytes per word gives
''' the 32 bits per word below.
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
''' Holds the 64 Base64 symbols followed by the "=" pad, with every symbol between "|" marks.
''' </summary>
Public Shared ReadOnly Property BASE_64_CHARACTERS()
	Get
		BASE_64_CHARACTERS = "|A|B|C|D|E|F|G|H|I|J|K|L|M|N|O|P|Q|R|S|T|U|V|W|X|Y|Z|a|b|c|d|e|f|g|h|i|j|k|l|m|n|o|p|q|r|s|t|u|v|w|x|y|z|0|1|2|3|4|5|6|7|8|9|+|/|=|"
	End Get
End Property


''' <summary>
''' Forwards to ASPX_Admin_Function; a write changes the helper's value, so later helper code sees
''' it.
''' </summary>
Public Property InstalledObjects()
	Get
		InstalledObjects = ASPX_Admin_Function.InstalledObjects
	End Get
	Set(vNewValue)
		ASPX_Admin_Function.InstalledObjects = vNewValue
	End Set
End Property

''' <summary>
''' Forwards both ways to ASPX_Admin_Function.o.
''' </summary>
Public Property o()
	Get
		o = ASPX_Admin_Function.o
	End Get
	Set(vNewValue)
		ASPX_Admin_Function.o = vNewValue
	End Set
End Property

''' <summary>
''' Reaches two levels down, so it works only if ASPX_Admin_Function has set its ASPX_Inc_MD5 member
''' during its own init.
''' </summary>
Public Property m_lOnBits()
	Get
		m_lOnBits = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
	End Get
	Set(vNewValue)
		ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = vNewValue
	End Set
End Property

Public Property m_l2Power()
	Get
		m_l2Power = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
	End Get
	Set(vNewValue)
		ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = vNewValue
	End Set
End Property

''' <summary>
''' These NoHack properties all pass reads and writes through to
''' ASPX_Admin_Function.ASPX_Inc_NoHack, which the page itself never creates.
''' </summary>
Public Property server_v1()
	Get
		server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
	End Get
	Set(vNewValue)
		ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = vNewValue
	End Set
End Property

Public Property server_v2()
	Get
		server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
	End Get
	Set(vNewValue)
		ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = vNewValue
	End Set
End Property

Public Property CSB_NoSqlHack_AllStr()
	Get
		CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
	End Get
	Set(vNewValue)
		ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = vNewValue
	End Set
End Property

Public Property CSB_NoSqlHack_Str()
	Get
		CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
	End Get
	Set(vNewValue)
		ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = vNewValue
	End Set
End Property

Public Property CSB_NoSqlHack_ComeUrlGet()
	Get
		CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
	End Get
	Set(vNewValue)
		ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = vNewValue
	End Set
End Property

Public Property CSB_NoSqlHack_ComeUrlPost()
	Get
		CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
	End Get
	Set(vNewValue)
		ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = vNewValue
	End Set
End Property

Public Property CSB_NoSqlHack_Get()
	Get
		CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
	End Get
	Set(vNewValue)
		ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = vNewValue
	End Set
End Property

Public Property CSB_NoSqlHack_Post()
	Get
		CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
	End Get
	Set(vNewValue)
		ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = vNewValue
	End Set
End Property

Public Property CSB_NoSqlHack_i()
	Get
		CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
	End Get
	Set(vNewValue)
		ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = vNewValue
	End Set
End Property

''' <summary>
''' Forwards to the Base64 helper's own field; it is separate from the shared BASE_64_CHARACTERS
''' above, so setting it leaves that constant unchanged.
''' </summary>
Public Property sBASE_64_CHARACTERS()
	Get
		sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
	End Get
	Set(vNewValue)
		ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = vNewValue
	End Set
End Property


''' <summary>
''' The arguments are passed ByRef at every step, so if the helper reassigns a parameter, the
''' caller's variable changes too.
''' </summary>
Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
	Call ASPX_Admin_Function.ReturnMsgBox(message, gourl)
End Sub

Public Sub ReturnNoBox(ByRef gourl)
	Call ASPX_Admin_Function.ReturnNoBox(gourl)
End Sub

Public Sub ReturnHtmlInfo(ByRef title, ByRef info, ByRef gourl)
	Call ASPX_Admin_Function.ReturnHtmlInfo(title, info, gourl)
End Sub

Public Sub ReturnHtmlInfo2(ByRef title, ByRef info)
	Call ASPX_Admin_Function.ReturnHtmlInfo2(title, info)
End Sub

Public Sub ReturnErrMessage(ByRef title, ByRef info)
	Call ASPX_Admin_Function.ReturnErrMessage(title, info)
End Sub

''' <summary>
''' Because a to ac are ByRef all the way through, any value the nested MD5 helper assigns to a
''' parameter such as a is written back into the caller's variable.
''' </summary>
Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
	Call ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
End Sub

Public Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
	Call ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
End Sub

Public Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
	Call ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
End Sub

Public Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
	Call ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
End Sub

''' <summary>
''' This and the following functions return exactly what ASPX_Admin_Function returns, with no change
''' on the way.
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

''' <summary>
''' The digits argument goes through unchanged; the page adds no range check on it.
''' </summary>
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

''' <summary>
''' The second parameter keeps its original name when passed on, so callers match the helper's
''' parameter order.
''' </summary>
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

''' <summary>
''' Passes b through ByRef and returns the helper's result as is.
''' </summary>
Public Function DisI(ByRef b)
	DisI = ASPX_Admin_Function.DisI(b)
End Function

''' <summary>
''' RD and Path name no passing mode, so in VB.NET their parameter is ByVal and the helper cannot
''' change the caller's variable.
''' </summary>
Public Function RD(sPath)
	RD = ASPX_Admin_Function.RD(sPath)
End Function

Public Function Path(sPath)
	Path = ASPX_Admin_Function.Path(sPath)
End Function

''' <summary>
''' Passes both arguments ByRef to ASPX_Admin_Function.bc and returns its result.
''' </summary>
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

''' <summary>
''' Both the table name and the condition text go to the helper unchanged.
''' </summary>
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
''' From here down to MD5, calls go to the nested ASPX_Inc_MD5 object, so they fail if
''' ASPX_Admin_Function has not set it up.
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
''' Passes both the message and stype through and returns the nested helper's result.
''' </summary>
Public Function MD5(ByRef sMessage, ByRef stype)
	MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
End Function


''' <summary>
''' These ASPX_Inc_Function forwarders declare their parameters with no passing mode, so they are
''' ByVal; the ones from DiffDay on are ByRef again.
''' </summary>
Public Function InStrCheck(cValue, iValue)
	InStrCheck = ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
End Function

Public Function CheckRadio(sValue, cValue)
	CheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
End Function

Public Function MCheckRadio(sValue, cValue)
	MCheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
End Function

Public Function CheckSelect(sValue, cValue)
	CheckSelect = ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
End Function

Public Function CheckNull(sValue, cValue)
	CheckNull = ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
End Function

Public Function CheckIsNo(sValue, isValue, noValue)
	CheckIsNo = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
End Function

Public Function CheckIsValue(cValue, tValue, isValue)
	CheckIsValue = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
End Function

Public Function TitleSignIcon(tValue)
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

''' <summary>
''' Calls from here go to the nested ASPX_Inc_Base64 object; the first four take ByVal arguments.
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

''' <summary>
''' This is the only Base64 forwarder with a ByRef argument, so a change the helper makes to
''' asContents reaches the caller.
''' </summary>
Public Function strAnsi2Unicode(ByRef asContents)
	strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
End Function


End Class
