' Renders the admin mailing-list page. On load it sets itself as host, builds four helper objects,
' and then writes raw HTML straight to the response. The page lists address classes in two
' drop-downs: one filters the list, and the other belongs to a form that posts new addresses to
' MailListUpdate.aspx. Below them it shows a paged table of addresses, with a delete link on each
' row. Database access goes through the Conn property, which reads the connection from the _Conn
' helper, so both queries need Sytavex_Net_InitIncludeFiles to have run first. Most remaining
' members forward to the helpers or to objects nested in them, so page code can call shared
' routines by bare name, and those forwards only work between init and unload.
Partial Public Class _Admin_MailList
    Inherits System.Web.UI.Page
#Region "声明变量"
    ''' <summary>
    ''' Rows per page. It is used as the recordset PageSize, as the cap on rows written per request,
    ''' and as the page size handed to ShowPage.
    ''' </summary>
    Public Const Max As Integer = 50
    ''' <summary>
    ''' Untyped fields, so each is Object. Sytavex_Net_Page_Init uses CID for the class filter,
    ''' sql_c for the shared option markup, P for the requested page, Total and Num for paging, and
    ''' iii to count the rows written.
    ''' </summary>
    Public sql, rs, rsc, sqlc, iii, i, CID, rs_c, sql_c, P, Num, Total, sqlcon
#End Region

''' <summary>
''' Set to Me in Page_Load and copied into each helper by Sytavex_Net_InitIncludeFiles, so the
''' helpers can reach this page.
''' </summary>
Public Sytavex_Net_Host_Class_Object

Public IsSqlDataBase,HttpUrl,SytavexCopyRight,SytavexXMLConfig,DataBaseName,ExtName,SqlLocalName,SqlDatabaseName,SqlUsername,SqlPassword,AdminCheckID,AdminCheckUserName,AdminCheckPassWord,AdminCheckIsAdmin,AdminCheckLoginState

''' <summary>
''' The helper fields are filled by Sytavex_Net_InitIncludeFiles and cleared by
''' Sytavex_Net_UnloadIncludeFiles. Every forwarding member below dereferences one of them.
''' </summary>
Public ASPX_Conn As _Conn
Public ASPX_Admin_Admin As _Admin_Admin
Public ASPX_Admin_Function As _Admin_Function
Public ASPX_Admin_Page As _Admin_Page

''' <summary>
''' Builds one new instance of each shared helper, replacing any earlier ones. Each helper gets the
''' host before its own Sytavex_Net_InitIncludeFiles runs, so its setup can already reach the page.
''' </summary>
Public Sub Sytavex_Net_InitIncludeFiles()
        ASPX_Conn = new _Conn
        ASPX_Conn.Sytavex_Net_Host_Class_Object=Sytavex_Net_Host_Class_Object
ASPX_Conn.Sytavex_Net_InitIncludeFiles()

ASPX_Admin_Admin = new _Admin_Admin
ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object=Sytavex_Net_Host_Class_Object
ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()

ASPX_Admin_Function = new _Admin_Function
ASPX_Admin_Function.Sytavex_Net_Host_Class_Object=Sytavex_Net_Host_Class_Object
ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()

ASPX_Admin_Page = new _Admin_Page
ASPX_Admin_Page.Sytavex_Net_Host_Class_Object=Sytavex_Net_Host_Class_Object
ASPX_Admin_Page.Sytavex_Net_InitIncludeFiles()
End Sub
''' <summary>
''' Unloads each helper and then clears its field. After this, every forwarding member throws
''' NullReferenceException until Sytavex_Net_InitIncludeFiles runs again. Calling this before init
''' also throws, because the fields are still Nothing.
''' </summary>
Public Sub Sytavex_Net_UnloadIncludeFiles()


ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
ASPX_Conn = nothing

ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
ASPX_Admin_Admin = Nothing

ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
ASPX_Admin_Function = Nothing

ASPX_Admin_Page.Sytavex_Net_UnloadIncludeFiles()
ASPX_Admin_Page = Nothing

End Sub
'邮件列表地址: 分页列表(CID 按类别筛选), 添加表单与删除; 提交到 MailListUpdate.aspx
Public Sub Sytavex_Net_Page_Init()
' Page init runs for the connection, admin and function helpers, in that order, before anything is
' written or queried.
ASPX_Conn.Sytavex_Net_Page_Init()
ASPX_Admin_Admin.Sytavex_Net_Page_Init()
ASPX_Admin_Function.Sytavex_Net_Page_Init()
' Val yields 0 for a missing or non-numeric CID, and 0 means all classes. A value such as "12x"
' gives 12.
CID = Val(Request.QueryString("CID"))
Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Mailing list</title></head><body><p><a href=""MailListClass.aspx"">Mailing-list classes</a></p>")
' Classes are sorted by OrderID, with ID breaking ties, so both drop-downs show the same order.
sqlc = "select ID,ClassName from Sytavex_MailListClass order by OrderID,ID"
' Conn forwards to ASPX_Conn.Conn, so this throws if the helpers were not initialised.
rsc = Conn.Execute(sqlc)
' The option markup is built once and reused in both forms below.
sql_c = ""
Do While Not rsc.EOF
' The option whose ID equals CID is marked selected. Because the same markup feeds both selects,
' the add form's class also defaults to the filtered class. With CID 0 no option matches, so the
' leading "All classes" or "No class" option shows. Null class names become empty strings through
' & "" before encoding.
sql_c = sql_c & "<option value=""" & rsc("ID") & """" & If(rsc("ID") = CID, " selected=""selected""", "") & ">" & Server.HtmlEncode(rsc("ClassName") & "") & "</option>"
rsc.MoveNext()
Loop
rsc.Close()
' A GET form back to this page. It submits only CID, so the page parameter is dropped and the new
' filter opens on the first page.
Response.Write("<form method=""get"" action=""MailList.aspx""><p><select name=""CID""><option value=""0"">All classes</option>" & sql_c & "</select> <input type=""submit"" value=""Show"" /></p></form>")
' ClassID 0 is the "No class" choice for a new address.
Response.Write("<form method=""post"" action=""MailListUpdate.aspx?Action=Add""><p>E-mail: <input type=""text"" name=""Email"" /> <select name=""ClassID""><option value=""0"">No class</option>" & sql_c & "</select> <input type=""submit"" value=""Add address"" /></p></form>")
' An ADO command object, late-bound, so the filter value travels as a parameter instead of being
' joined into the SQL text.
Dim cmd = CreateObject("ADODB.Command")
cmd.ActiveConnection = Conn
' Both placeholders take CID. When CID is 0 the first test is true and every address is returned.
' Otherwise only rows whose ClassID equals CID pass. The left join keeps addresses whose class has
' no matching row, and their ClassName comes back Null.
cmd.CommandText = "select M.ID,M.Email,M.IP,M.AddTime,C.ClassName from Sytavex_MailList M left join Sytavex_MailListClass C on M.ClassID=C.ID where ?=0 or M.ClassID=? order by M.ID desc"
' ADO binds ? placeholders by position, so CID is appended twice, once for each ?. Type 3 is
' adInteger and direction 1 is adParamInput.
cmd.Parameters.Append(cmd.CreateParameter("cid", 3, 1, 4, CID))
cmd.Parameters.Append(cmd.CreateParameter("cid", 3, 1, 4, CID))
rs = cmd.Execute()
' Setting PageSize to Max lets AbsolutePage below jump in steps of 50 records.
rs.PageSize = Max
Total = rs.RecordCount
' A missing page parameter gives 0, which the checks below treat like page 1.
P = Val(Request.QueryString("page"))
' ShowPage gets Num by reference and receives P before the clamp on the next line, so it sees the
' raw requested page.
Response.Write("<p>" & ShowPage(Total, Max, P, Num) & "</p><table border=""1""><tr><th>ID</th><th>E-mail</th><th>Class</th><th>Added</th><th>IP</th><th></th></tr>")
' Clamps the requested page to Num, whatever value Num holds after ShowPage returns.
If P > Num Then P = Num
' Moving happens only when records exist and P is above 1. With P at 0, 1 or below, the cursor
' stays on the first record. For example, P = 2 with PageSize 50 starts at record 51.
If Not rs.EOF And P > 1 Then rs.AbsolutePage = P
iii = 0
' Stops at Max rows or end of data, so page 2 writes at most records 51 through 100.
Do While Not rs.EOF And iii < Max
' The text columns are encoded after & "" turns any Null into an empty string. ID and AddTime are
' written as they are.
Response.Write("<tr><td>" & rs("ID") & "</td><td>" & Server.HtmlEncode(rs("Email") & "") & "</td><td>" & Server.HtmlEncode(rs("ClassName") & "") & "</td><td>" & rs("AddTime") & "</td><td>" & Server.HtmlEncode(rs("IP") & ""))
' &amp; escapes the ampersand inside the href attribute. Each link sends the row ID to
' MailListUpdate.aspx with Action=Del.
Response.Write("</td><td><a href=""MailListUpdate.aspx?Action=Del&amp;ID=" & rs("ID") & """>Delete</a></td></tr>")
iii = iii + 1
rs.MoveNext()
Loop
rs.Close()
Response.Write("</table></body></html>")
End Sub
Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    ' Set the host before creating the helpers. Sytavex_Net_InitIncludeFiles copies this field into
    ' each helper, so setting it later would hand every helper Nothing.
    Sytavex_Net_Host_Class_Object = Me
    ' Init must come before Sytavex_Net_Page_Init, because that method reads Conn through
    ' ASPX_Conn.
    Call Sytavex_Net_InitIncludeFiles()
    Call Sytavex_Net_Page_Init()
    
End Sub

''' <summary>
''' Forwards to the connection helper. Assigning to the property name inside Get sets the return
''' value.
''' </summary>
Public Property Conn As Object
Get
Conn = ASPX_Conn.Conn
End Get
Set(ByVal vNewValue As Object)
ASPX_Conn.Conn =vNewValue
End Set
End Property

''' <summary>
''' Like Conn, this reads and writes the value held by ASPX_Conn.
''' </summary>
Public Property ConnStr As Object
Get
ConnStr = ASPX_Conn.ConnStr
End Get
Set(ByVal vNewValue As Object)
ASPX_Conn.ConnStr =vNewValue
End Set
End Property

Public Property DB As Object
Get
DB = ASPX_Conn.DB
End Get
Set(ByVal vNewValue As Object)
ASPX_Conn.DB =vNewValue
End Set
End Property

Function CloseConn
CloseConn = ASPX_Conn.CloseConn()
End Function

Function CloseRs
CloseRs = ASPX_Conn.CloseRs()
End Function

''' <summary>
''' These are Shared and return fixed values, so unlike the forwarding members they can be read
''' without an instance and before init.
''' </summary>
Public Shared ReadOnly Property CE_Conn As Object
Get
CE_Conn = 490708
End Get
End Property

Public Shared ReadOnly Property CE_RS As Object
Get
CE_RS = 490744
End Get
End Property

Public Shared ReadOnly Property CE_FSO As Object
Get
CE_FSO = 490778
End Get
End Property

Public Shared ReadOnly Property CE_HTTP As Object
Get
CE_HTTP = 490834
End Get
End Property

Public Shared ReadOnly Property Charsetutf8 As Object
Get
Charsetutf8 = 490872
End Get
End Property

Public Shared ReadOnly Property BITS_TO_A_BYTE As Object
Get
BITS_TO_A_BYTE = 8
End Get
End Property

Public Shared ReadOnly Property BYTES_TO_A_WORD As Object
Get
BYTES_TO_A_WORD = 4
End Get
End Property

''' <summary>
''' Equals BITS_TO_A_BYTE times BYTES_TO_A_WORD, 8 × 4 = 32.
''' </summary>
Public Shared ReadOnly Property BITS_TO_A_WORD As Object
Get
BITS_TO_A_WORD = 32
End Get
End Property

Public Shared ReadOnly Property BASE_64_CHARACTERS As Object
Get
BASE_64_CHARACTERS = 491014
End Get
End Property

Public Property InstalledObjects As Object
Get
' Forwards to ASPX_Admin_Function, so it is only valid between Sytavex_Net_InitIncludeFiles and
' Sytavex_Net_UnloadIncludeFiles.
InstalledObjects = ASPX_Admin_Function.InstalledObjects
End Get
Set(ByVal vNewValue As Object)
ASPX_Admin_Function.InstalledObjects =vNewValue
End Set
End Property

Public Property o As Object
Get
o = ASPX_Admin_Function.o
End Get
Set(ByVal vNewValue As Object)
ASPX_Admin_Function.o =vNewValue
End Set
End Property

''' <summary>
''' Reaches two levels down, through ASPX_Admin_Function into its ASPX_Inc_MD5 object. It therefore
''' also depends on that nested object having been set when the function helper was set up.
''' </summary>
Public Property m_lOnBits As Object
Get
m_lOnBits = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
End Get
Set(ByVal vNewValue As Object)
ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits =vNewValue
End Set
End Property

Public Property m_l2Power As Object
Get
m_l2Power = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
End Get
Set(ByVal vNewValue As Object)
ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power =vNewValue
End Set
End Property

''' <summary>
''' This and the CSB_NoSqlHack_ members below go through the ASPX_Inc_NoHack object nested in
''' ASPX_Admin_Function.
''' </summary>
Public Property server_v1 As Object
Get
server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
End Get
Set(ByVal vNewValue As Object)
ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 =vNewValue
End Set
End Property

Public Property server_v2 As Object
Get
server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
End Get
Set(ByVal vNewValue As Object)
ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 =vNewValue
End Set
End Property

Public Property CSB_NoSqlHack_AllStr As Object
Get
CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
End Get
Set(ByVal vNewValue As Object)
ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr =vNewValue
End Set
End Property

Public Property CSB_NoSqlHack_Str As Object
Get
CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
End Get
Set(ByVal vNewValue As Object)
ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str =vNewValue
End Set
End Property

Public Property CSB_NoSqlHack_ComeUrlGet As Object
Get
CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
End Get
Set(ByVal vNewValue As Object)
ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet =vNewValue
End Set
End Property

Public Property CSB_NoSqlHack_ComeUrlPost As Object
Get
CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
End Get
Set(ByVal vNewValue As Object)
ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost =vNewValue
End Set
End Property

Public Property CSB_NoSqlHack_Get As Object
Get
CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
End Get
Set(ByVal vNewValue As Object)
ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get =vNewValue
End Set
End Property

Public Property CSB_NoSqlHack_Post As Object
Get
CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
End Get
Set(ByVal vNewValue As Object)
ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post =vNewValue
End Set
End Property

Public Property CSB_NoSqlHack_i As Object
Get
CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
End Get
Set(ByVal vNewValue As Object)
ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i =vNewValue
End Set
End Property

''' <summary>
''' Goes through the ASPX_Inc_Base64 object nested in ASPX_Admin_Function.
''' </summary>
Public Property sBASE_64_CHARACTERS As Object
Get
sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
End Get
Set(ByVal vNewValue As Object)
ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS =vNewValue
End Set
End Property

''' <summary>
''' The arguments are ByRef and passed straight on. If the caller passes variables, any change the
''' helper makes to them reaches those variables.
''' </summary>
Public Sub ReturnMsgBox(ByRef message,ByRef gourl)
ASPX_Admin_Function.ReturnMsgBox(message, gourl)
End Sub

Public Sub ReturnNoBox(ByRef gourl)
ASPX_Admin_Function.ReturnNoBox(gourl)
End Sub

Public Sub ReturnHtmlInfo(ByRef title,ByRef info,ByRef gourl)
ASPX_Admin_Function.ReturnHtmlInfo(title, info, gourl)
End Sub

Public Sub ReturnHtmlInfo2(ByRef title,ByRef info)
ASPX_Admin_Function.ReturnHtmlInfo2(title, info)
End Sub

Public Sub ReturnErrMessage(ByRef title,ByRef info)
ASPX_Admin_Function.ReturnErrMessage(title, info)
End Sub

''' <summary>
''' The MD5 round steps take all arguments ByRef and pass them through unchanged, so whatever the
''' helper writes to a reaches the caller's variable.
''' </summary>
Public Sub md5_FF(ByRef a,ByRef b,ByRef c,ByRef d,ByRef x,ByRef s,ByRef ac)
ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
End Sub

Public Sub md5_GG(ByRef a,ByRef b,ByRef c,ByRef d,ByRef x,ByRef s,ByRef ac)
ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
End Sub

Public Sub md5_HH(ByRef a,ByRef b,ByRef c,ByRef d,ByRef x,ByRef s,ByRef ac)
ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
End Sub

Public Sub md5_II(ByRef a,ByRef b,ByRef c,ByRef d,ByRef x,ByRef s,ByRef ac)
ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
End Sub

''' <summary>
''' Parameterless functions forward the helper's return value by assigning it to the function name.
''' </summary>
Function CheckSytavexDomain
CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain()
End Function

Function SytavexDomainFree
SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree()
End Function

Function CheckFile(ByRef FilePath)
CheckFile = ASPX_Admin_Function.CheckFile(FilePath)
End Function

Function ReadText(ByRef Fileurl,ByRef Charset)
ReadText = ASPX_Admin_Function.ReadText(Fileurl, Charset)
End Function

Function IsObjInstalled(ByRef strClassString)
IsObjInstalled = ASPX_Admin_Function.IsObjInstalled(strClassString)
End Function

Function CreateDir(ByRef sPATH)
CreateDir = ASPX_Admin_Function.CreateDir(sPATH)
End Function

Function CreateFolder(ByRef sPATH)
CreateFolder = ASPX_Admin_Function.CreateFolder(sPATH)
End Function

Function DelFile(ByRef fPath)
DelFile = ASPX_Admin_Function.DelFile(fPath)
End Function

Function rannumkey(ByRef digits)
rannumkey = ASPX_Admin_Function.rannumkey(digits)
End Function

Function FormatDate(ByRef sTime,ByRef Types)
FormatDate = ASPX_Admin_Function.FormatDate(sTime, Types)
End Function

Function gotTopic(ByRef Sytavex_Net_Str,ByRef strlen)
gotTopic = ASPX_Admin_Function.gotTopic(Sytavex_Net_Str, strlen)
End Function

Function getFileInfo(ByRef FileName)
getFileInfo = ASPX_Admin_Function.getFileInfo(FileName)
End Function

Function getPathList(ByRef pathName)
getPathList = ASPX_Admin_Function.getPathList(pathName)
End Function

Function getFileIcons(ByRef Sytavex_Net_Str)
getFileIcons = ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
End Function

Function GetTotalSize(ByRef GetLocal,ByRef Sytavex_Net_GetType)
GetTotalSize = ASPX_Admin_Function.GetTotalSize(GetLocal, Sytavex_Net_GetType)
End Function

Function DateToStr(ByRef Sytavex_Net_DateTime,ByRef ShowType)
DateToStr = ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
End Function

Function randomStr(ByRef intLength)
randomStr = ASPX_Admin_Function.randomStr(intLength)
End Function

Function CopyFiles(ByRef TempSource,ByRef TempEnd)
CopyFiles = ASPX_Admin_Function.CopyFiles(TempSource, TempEnd)
End Function

Function DeleteFiles(ByRef FilePath)
DeleteFiles = ASPX_Admin_Function.DeleteFiles(FilePath)
End Function

Function FileExist(ByRef FilePath)
FileExist = ASPX_Admin_Function.FileExist(FilePath)
End Function

Function DisI(ByRef b)
DisI = ASPX_Admin_Function.DisI(b)
End Function

''' <summary>
''' RD and Path declare no passing mode, which in VB.NET means ByVal. Unlike most forwarders here,
''' the helper cannot change the caller's variable through them.
''' </summary>
Function RD(sPath)
RD = ASPX_Admin_Function.RD(sPath)
End Function

Function Path(sPath)
Path = ASPX_Admin_Function.Path(sPath)
End Function

Function bc(ByRef t,ByRef s)
bc = ASPX_Admin_Function.bc(t, s)
End Function

Function getcode()
getcode = ASPX_Admin_Function.getcode()
End Function

Function SendMyMail(ByRef mailsend,ByRef tomail,ByRef title,ByRef content)
SendMyMail = ASPX_Admin_Function.SendMyMail(mailsend, tomail, title, content)
End Function

Function PermitLevelIF(ByRef levelstr)
PermitLevelIF = ASPX_Admin_Function.PermitLevelIF(levelstr)
End Function

Function LoadHtmlStr(ByRef sPath)
LoadHtmlStr = ASPX_Admin_Function.LoadHtmlStr(sPath)
End Function

Function ReadFile(ByRef filePath,ByRef CharSet)
ReadFile = ASPX_Admin_Function.ReadFile(filePath, CharSet)
End Function

Function showcount(ByRef datatable,ByRef wherestr)
showcount = ASPX_Admin_Function.showcount(datatable, wherestr)
End Function

Function GetContent(ByRef Sytavex_Net_Str,ByRef start,ByRef last,ByRef n)
GetContent = ASPX_Admin_Function.GetContent(Sytavex_Net_Str, start, last, n)
End Function

Function addzero(ByRef ID)
addzero = ASPX_Admin_Function.addzero(ID)
End Function

Function CheckShowTimes(ByRef TheChar,ByRef TheString)
CheckShowTimes = ASPX_Admin_Function.CheckShowTimes(TheChar, TheString)
End Function

Function CopyFolders(ByRef fromfile,ByRef tofile)
CopyFolders = ASPX_Admin_Function.CopyFolders(fromfile, tofile)
End Function

Function SetArchiveBit(ByRef filepath)
SetArchiveBit = ASPX_Admin_Function.SetArchiveBit(filepath)
End Function

Function ReplaceBadChar(ByRef strChar)
ReplaceBadChar = ASPX_Admin_Function.ReplaceBadChar(strChar)
End Function

''' <summary>
''' The shift and arithmetic helpers forward to ASPX_Inc_MD5 and need the same nested object as
''' m_lOnBits.
''' </summary>
Function LShift(ByRef lValue,ByRef iShiftBits)
LShift = ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
End Function

Function RShift(ByRef lValue,ByRef iShiftBits)
RShift = ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
End Function

Function RotateLeft(ByRef lValue,ByRef iShiftBits)
RotateLeft = ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
End Function

Function AddUnsigned(ByRef lX,ByRef lY)
AddUnsigned = ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
End Function

Function md5_F(ByRef x,ByRef y,ByRef z)
md5_F = ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x, y, z)
End Function

Function md5_G(ByRef x,ByRef y,ByRef z)
md5_G = ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x, y, z)
End Function

Function md5_H(ByRef x,ByRef y,ByRef z)
md5_H = ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x, y, z)
End Function

Function md5_I(ByRef x,ByRef y,ByRef z)
md5_I = ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x, y, z)
End Function

Function ConvertToWordArray(ByRef sMessage)
ConvertToWordArray = ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
End Function

Function WordToHex(ByRef lValue)
WordToHex = ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
End Function

''' <summary>
''' Both the message and stype go to the ASPX_Inc_MD5 object unchanged, and its result is returned
''' as is.
''' </summary>
Function MD5(ByRef sMessage,ByRef stype)
MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
End Function

''' <summary>
''' These ASPX_Inc_Function forwarders use ByVal for parameters with no passing mode, so the
''' caller's arguments cannot be changed through them.
''' </summary>
Public Function InStrCheck(cValue,iValue)
InStrCheck = ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
End Function

Public Function CheckRadio(sValue,cValue)
CheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
End Function

Public Function MCheckRadio(sValue,cValue)
MCheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
End Function

Public Function CheckSelect(sValue,cValue)
CheckSelect = ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
End Function

Public Function CheckNull(sValue,cValue)
CheckNull = ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
End Function

Public Function CheckIsNo(sValue,isValue,noValue)
CheckIsNo = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
End Function

Public Function CheckIsValue(cValue,tValue,isValue)
CheckIsValue = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
End Function

Public Function TitleSignIcon(tValue)
TitleSignIcon = ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
End Function

Public Function DiffDay(ByRef sTime)
DiffDay = ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
End Function

Public Function IsNewIcon(ByRef sTime,ByRef sShow,ByRef sDay)
IsNewIcon = ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
End Function

Public Function MyState(ByRef s)
MyState = ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
End Function

Public Function FilterBadWord(ByRef c,ByRef b)
FilterBadWord = ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c, b)
End Function

Public Function StopBadWord(ByRef c,ByRef b)
StopBadWord = ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c, b)
End Function

Public Function StopReg(ByRef c,ByRef b)
StopReg = ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c, b)
End Function

Public Function htmlencode2(ByRef Sytavex_Net_Str)
htmlencode2 = ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
End Function

Public Function cutStr(ByRef Sytavex_Net_Str,ByRef strlen)
cutStr = ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
End Function

''' <summary>
''' The Base64 routines forward to ASPX_Inc_Base64. Base64Encode, Base64Decode and the two
''' strUnicode functions before strAnsi2Unicode pass their argument ByVal.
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

''' <summary>
''' Inside this function the parameter names shadow the page fields Total, Max, P and Num. When
''' Sytavex_Net_Page_Init passes the field Num, any value the helper assigns flows back to it by
''' reference. Max is a Const, so VB passes a temporary copy, and a write to it would be lost.
''' </summary>
Public Function ShowPage(ByRef Total,ByRef Max,ByRef P,ByRef Num)
ShowPage = ASPX_Admin_Page.ShowPage(Total, Max, P, Num)
End Function

End Class
