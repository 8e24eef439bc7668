' Renders an administration page that lists the rows of the Sytavex_MailListClass table as
' editable entries, with every change posted to MailListUpdate.aspx. The page owns three helper
' objects: a connection helper, an admin helper and a functions helper. Page_Load sets the host
' reference to the page, builds the helpers through Sytavex_Net_InitIncludeFiles and then runs
' Sytavex_Net_Page_Init. Nearly all other members are thin pass-throughs to one of those helpers,
' or to objects nested inside the functions helper, so the page exposes their state and methods
' under its own names. Those forwarders only work between initialization and
' Sytavex_Net_UnloadIncludeFiles, because outside that window the helper fields are Nothing.
Partial Public Class _Admin_MailListClass
Inherits System.Web.UI.Page
''' <summary>
''' Reference handed to each helper during Sytavex_Net_InitIncludeFiles. Page_Load sets it to this
''' page instance first, so the helpers receive a back-reference to the page rather than Nothing.
''' </summary>
Public Sytavex_Net_Host_Class_Object As Object
''' <summary>
''' Builds the helpers in a fixed order: connection, then admin, then functions. Each one gets the
''' host reference before its own InitIncludeFiles is called, so the reference is already in place
''' while that helper initializes.
''' </summary>
Public Sub Sytavex_Net_InitIncludeFiles()
ASPX_Conn = New _Conn
ASPX_Conn.Sytavex_Net_Host_Class_Object = Me.Sytavex_Net_Host_Class_Object
ASPX_Conn.Sytavex_Net_InitIncludeFiles()
ASPX_Admin_Admin = New _Admin_Admin
ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Me.Sytavex_Net_Host_Class_Object
ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
ASPX_Admin_Function = New _Admin_Function
ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Me.Sytavex_Net_Host_Class_Object
ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
End Sub
''' <summary>
''' Tears the helpers down in the same order they were built, calling each one's unload before
''' clearing its field. Calling this before initialization, or a second time, raises
''' NullReferenceException on the first helper, because the field is Nothing at that point.
''' </summary>
Public Sub Sytavex_Net_UnloadIncludeFiles()
ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
ASPX_Conn = Nothing
ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
ASPX_Admin_Admin = Nothing
ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
ASPX_Admin_Function = Nothing
End Sub
''' <summary>
''' Conn, ConnStr and DB keep no state of their own. Reads and writes go straight to the connection
''' helper, so a value set here is the one the helper sees, and any access before initialization
''' throws.
''' </summary>
Public Property Conn As Object
Get
Return ASPX_Conn.Conn
End Get
Set(ByVal value As Object)
ASPX_Conn.Conn = value
End Set
End Property
Public Property ConnStr As Object
Get
Return ASPX_Conn.ConnStr
End Get
Set(ByVal value As Object)
ASPX_Conn.ConnStr = value
End Set
End Property
Public Property DB As Object
Get
Return ASPX_Conn.DB
End Get
Set(ByVal value As Object)
ASPX_Conn.DB = value
End Set
End Property
''' <summary>
''' Returns the connection helper's result unchanged. The function has no declared type, so the
''' result comes back as an Object.
''' </summary>
Public Function CloseConn()
CloseConn = ASPX_Conn.CloseConn()
End Function
Public Function CloseRs()
CloseRs = ASPX_Conn.CloseRs()
End Function
''' <summary>
''' These Shared constants need no instance, unlike the forwarding properties in this class, so they
''' can be read even before the helpers exist.
''' </summary>
Public Shared ReadOnly Property CE_Conn As Object
Get
Return ""
End Get
End Property
Public Shared ReadOnly Property CE_RS As Object
Get
Return ""
End Get
End Property
Public Shared ReadOnly Property CE_FSO As Object
Get
Return ""
End Get
End Property
Public Shared ReadOnly Property CE_HTTP As Object
Get
Return ""
End Get
End Property
Public Shared ReadOnly Property Charsetutf8 As Object
Get
Return ""
End Get
End Property
''' <summary>
''' The three sizes agree with each other: 8 bits per byte times 4 bytes per word gives the 32 bits
''' per word reported by BITS_TO_A_WORD.
''' </summary>
Public Shared ReadOnly Property BITS_TO_A_BYTE As Object
Get
Return 8
End Get
End Property
Public Shared ReadOnly Property BYTES_TO_A_WORD As Object
Get
Return 4
End Get
End Property
Public Shared ReadOnly Property BITS_TO_A_WORD As Object
Get
Return 32
End Get
End Property
Public Shared ReadOnly Property BASE_64_CHARACTERS As Object
Get
Return ""
End Get
End Property
''' <summary>
''' From here on, the forwarders reach the functions helper. Some go one level deeper, into
''' ASPX_Inc_MD5, ASPX_Inc_Function, ASPX_Inc_Base64 or ASPX_Inc_NoHack on that helper; if one of
''' those nested objects is Nothing, the members that use it fail.
''' </summary>
Public Property InstalledObjects As Object
Get
Return ASPX_Admin_Function.InstalledObjects
End Get
Set(ByVal value As Object)
ASPX_Admin_Function.InstalledObjects = value
End Set
End Property
Public Property o As Object
Get
Return ASPX_Admin_Function.o
End Get
Set(ByVal value As Object)
ASPX_Admin_Function.o = value
End Set
End Property
''' <summary>
''' The Return* procedures pass their ByRef arguments straight to the functions helper. Whether the
''' caller's variables can be changed depends on how that helper declares its own parameters.
''' </summary>
Public Sub ReturnMsgBox(ByRef message As Object, ByRef gourl As Object)
ASPX_Admin_Function.ReturnMsgBox(message, gourl)
End Sub
Public Sub ReturnNoBox(ByRef gourl As Object)
ASPX_Admin_Function.ReturnNoBox(gourl)
End Sub
Public Sub ReturnHtmlInfo(ByRef title As Object, ByRef info As Object, ByRef gourl As Object)
ASPX_Admin_Function.ReturnHtmlInfo(title, info, gourl)
End Sub
Public Sub ReturnHtmlInfo2(ByRef title As Object, ByRef info As Object)
ASPX_Admin_Function.ReturnHtmlInfo2(title, info)
End Sub
Public Sub ReturnErrMessage(ByRef title As Object, ByRef info As Object)
ASPX_Admin_Function.ReturnErrMessage(title, info)
End Sub
''' <summary>
''' m_lOnBits and m_l2Power read and write fields held on the MD5 object inside the functions
''' helper, so the page and that object share a single copy.
''' </summary>
Public Property m_lOnBits As Object
Get
Return ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
End Get
Set(ByVal value As Object)
ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
End Set
End Property
Public Property m_l2Power As Object
Get
Return ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
End Get
Set(ByVal value As Object)
ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
End Set
End Property
''' <summary>
''' The md5_* procedures forward all seven arguments ByRef to the MD5 object. They are Subs, so any
''' result has to come back through the arguments rather than a return value.
''' </summary>
Public Sub md5_FF(ByRef a As Object, ByRef b As Object, ByRef c As Object, ByRef d As Object, ByRef x As Object, ByRef s As Object, ByRef ac As Object)
ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
End Sub
Public Sub md5_GG(ByRef a As Object, ByRef b As Object, ByRef c As Object, ByRef d As Object, ByRef x As Object, ByRef s As Object, ByRef ac As Object)
ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
End Sub
Public Sub md5_HH(ByRef a As Object, ByRef b As Object, ByRef c As Object, ByRef d As Object, ByRef x As Object, ByRef s As Object, ByRef ac As Object)
ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
End Sub
Public Sub md5_II(ByRef a As Object, ByRef b As Object, ByRef c As Object, ByRef d As Object, ByRef x As Object, ByRef s As Object, ByRef ac As Object)
ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
End Sub
''' <summary>
''' Declared without As, these fields are typed Object and start as Nothing.
''' </summary>
Public AdminCheckID, AdminCheckUserName, AdminCheckPassWord, AdminCheckIsAdmin, AdminCheckLoginState
''' <summary>
''' The functions below return the helper's value by assigning it to the function name. They add no
''' argument checks of their own.
''' </summary>
Public Function CheckSytavexDomain()
CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain()
End Function
Public Function SytavexDomainFree()
SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree()
End Function
Public Function CheckFile(ByRef FilePath As Object)
CheckFile = ASPX_Admin_Function.CheckFile(FilePath)
End Function
Public Function ReadText(ByRef Fileurl As Object, ByRef Charset As Object)
ReadText = ASPX_Admin_Function.ReadText(Fileurl, Charset)
End Function
Public Function IsObjInstalled(ByRef strClassString)
IsObjInstalled = ASPX_Admin_Function.IsObjInstalled(strClassString)
End Function
Public Function CreateDir(ByRef sPATH As Object)
CreateDir = ASPX_Admin_Function.CreateDir(sPATH)
End Function
Public Function CreateFolder(ByRef sPATH As Object)
CreateFolder = ASPX_Admin_Function.CreateFolder(sPATH)
End Function
Public Function DelFile(ByRef fPath As Object)
DelFile = ASPX_Admin_Function.DelFile(fPath)
End Function
''' <summary>
''' Shared working fields. Sytavex_Net_Page_Init keeps its query text in sql, the recordset in rs
''' and the current row's ID in i, so after rendering they still hold the last values used.
''' </summary>
Public sql, rs, iii, i
Public Function rannumkey(ByRef digits As Object)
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
''' Unlike its neighbours, IsNewIcon reaches the ASPX_Inc_Function object inside the functions
''' helper, not the helper itself.
''' </summary>
Public Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
IsNewIcon = ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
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
Public Function RD(ByVal sPath As Object)
RD = ASPX_Admin_Function.RD(sPath)
End Function
''' <summary>
''' Path takes its argument ByVal, so unlike the ByRef forwarders around it, the callee cannot
''' replace the caller's variable.
''' </summary>
Public Function Path(ByVal sPath As Object)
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
''' LShift through WordToHex forward to the MD5 object. Because the working routines are exposed one
''' by one, a caller can invoke a single step as well as the full MD5 function.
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
Public Function MD5(ByRef sMessage, ByRef stype)
MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
End Function
''' <summary>
''' These checks take ByVal arguments, so nothing they do can reassign the caller's variables. They
''' return whatever the ASPX_Inc_Function object computes.
''' </summary>
Public Function InStrCheck(ByVal cValue As Object, ByVal iValue As Object)
InStrCheck = ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
End Function
Public Function CheckRadio(ByVal sValue As Object, ByVal cValue As Object)
CheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
End Function
Public Function MCheckRadio(ByVal sValue As Object, ByVal cValue As Object)
MCheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
End Function
Public Function CheckSelect(ByVal sValue As Object, ByVal cValue As Object)
CheckSelect = ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
End Function
Public Function CheckNull(ByVal sValue As Object, ByVal cValue As Object)
CheckNull = ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
End Function
Public Function CheckIsNo(ByVal sValue As Object, ByVal isValue As Object, ByVal noValue As Object)
CheckIsNo = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
End Function
Public Function CheckIsValue(ByVal cValue As Object, ByVal tValue As Object, ByVal isValue As Object)
CheckIsValue = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
End Function
Public Function TitleSignIcon(ByVal tValue As Object)
TitleSignIcon = ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
End Function
Public Function DiffDay(ByRef sTime)
DiffDay = ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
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
''' The Base64 conversions and the Unicode/ANSI length and conversion calls all go to the
''' ASPX_Inc_Base64 object. Only strAnsi2Unicode takes its argument ByRef.
''' </summary>
Public Function Base64Encode(ByVal asContents As Object)
Base64Encode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
End Function
Public Function Base64Decode(ByVal asContents As Object)
Base64Decode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
End Function
Public Function strUnicodeLen(ByVal asContents As Object)
strUnicodeLen = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
End Function
Public Function strUnicode2Ansi(ByVal asContents As Object)
strUnicode2Ansi = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
End Function
Public Function strAnsi2Unicode(ByRef asContents)
strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
End Function
''' <summary>
''' The CSB_NoSqlHack_* and server_v* properties expose fields of the ASPX_Inc_NoHack object, so
''' setting one here changes that object's field directly.
''' </summary>
Public Property CSB_NoSqlHack_AllStr As Object
Get
Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
End Get
Set(ByVal value As Object)
ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
End Set
End Property
Public Property CSB_NoSqlHack_Str As Object
Get
Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
End Get
Set(ByVal value As Object)
ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
End Set
End Property
Public Property CSB_NoSqlHack_ComeUrlGet As Object
Get
Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
End Get
Set(ByVal value As Object)
ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
End Set
End Property
Public Property CSB_NoSqlHack_ComeUrlPost As Object
Get
Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
End Get
Set(ByVal value As Object)
ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
End Set
End Property
Public Property CSB_NoSqlHack_Get As Object
Get
Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
End Get
Set(ByVal value As Object)
ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
End Set
End Property
Public Property CSB_NoSqlHack_Post As Object
Get
Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
End Get
Set(ByVal value As Object)
ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
End Set
End Property
Public Property CSB_NoSqlHack_i As Object
Get
Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
End Get
Set(ByVal value As Object)
ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
End Set
End Property
Public Property server_v1 As Object
Get
Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
End Get
Set(ByVal value As Object)
ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
End Set
End Property
Public Property server_v2 As Object
Get
Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
End Get
Set(ByVal value As Object)
ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
End Set
End Property
''' <summary>
''' sBASE_64_CHARACTERS is an instance property on the Base64 object, separate from the Shared
''' BASE_64_CHARACTERS property above. Assigning it leaves that Shared property as it was.
''' </summary>
Public Property sBASE_64_CHARACTERS As Object
Get
Return ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
End Get
Set(ByVal value As Object)
ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
End Set
End Property
Public IsSqlDataBase, HttpUrl
Public SytavexCopyRight, SytavexXMLConfig, DataBaseName, ExtName, SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword
''' <summary>
''' Typed references to the three helpers. They are Nothing until Sytavex_Net_InitIncludeFiles runs
''' and are cleared again by Sytavex_Net_UnloadIncludeFiles.
''' </summary>
Public ASPX_Conn As [Sytavex].[Web].[_Conn]
Public ASPX_Admin_Admin As [Sytavex].[Web].[_Admin_Admin]
Public ASPX_Admin_Function As [Sytavex].[Web].[_Admin_Function]


'邮件列表类别: 每个类别一个修改表单, 末尾为添加表单; 提交到 MailListUpdate.aspx
Public Sub Sytavex_Net_Page_Init()
' Each helper's own page init runs before any output or query, so whatever the connection helper
' prepares there is in place before Conn.Execute runs below.
ASPX_Conn.Sytavex_Net_Page_Init()
ASPX_Admin_Admin.Sytavex_Net_Page_Init()
ASPX_Admin_Function.Sytavex_Net_Page_Init()
' The charset markup comes from the Shared Charsetutf8 on _Inc_Const, not from this class's
' property of the same name.
Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Mailing-list classes</title></head><body>")
Response.Write("<p><a href=""MailList.aspx"">Mailing list</a></p><table border=""1""><tr><th>ID</th><th>Name</th><th>Order</th><th></th></tr>")
' Sorting by OrderID and then ID gives a fixed order when OrderID ties. For example, classes with
' IDs 5 and 3 that both have OrderID 0 are listed as 3, then 5.
sql = "select ID,ClassName,OrderID from Sytavex_MailListClass order by OrderID,ID"
' Conn resolves to the connection helper's Conn, so the query runs on that helper's connection.
rs = Conn.Execute(sql)
' With no rows, EOF is true at once. The table then keeps only its header row, and the add form is
' still written after it.
Do While Not rs.EOF
i = rs("ID")
' Each row is its own form whose action carries the row ID. &amp; is the HTML escape for &, so for
' ID 7 the browser posts to MailListUpdate.aspx?Action=EditClass&ID=7.
Response.Write("<tr><form method=""post"" action=""MailListUpdate.aspx?Action=EditClass&amp;ID=" & i & """><td>" & i & "</td>")
' Concatenating the field with a string literal makes VB's late-bound & turn a database null in
' ClassName into a string before HtmlEncode. Encoding also keeps a quote in a name from ending the
' value attribute early.
Response.Write("<td><input type=""text"" name=""ClassName"" value=""" & Server.HtmlEncode(rs("ClassName") & "") & """ /></td><td><input type=""text"" name=""OrderID"" value=""" & rs("OrderID") & """ size=""4"" /></td>")
' The Addresses link passes the same ID to MailList.aspx as CID. Delete is a plain link carrying
' Action=DelClass and the ID in its query string.
Response.Write("<td><input type=""submit"" value=""Save"" /> <a href=""MailList.aspx?CID=" & i & """>Addresses</a> <a href=""MailListUpdate.aspx?Action=DelClass&amp;ID=" & i & """>Delete</a></td></form></tr>")
' MoveNext is what ends the loop; without it, EOF never becomes true and the same row is written
' endlessly.
rs.MoveNext()
Loop
' The recordset is closed once all rows are written, before the add form is output.
rs.Close()
' The add form posts only ClassName and OrderID, with Action=AddClass and no ID. If OrderID is
' left at 0, the new class sorts among the others at 0, ordered by ID.
Response.Write("</table><form method=""post"" action=""MailListUpdate.aspx?Action=AddClass""><p>New class: <input type=""text"" name=""ClassName"" /> Order: <input type=""text"" name=""OrderID"" value=""0"" size=""4"" />")
Response.Write(" <input type=""submit"" value=""Add class"" /></p></form></body></html>")
End Sub
''' <summary>
''' The order matters here. The host reference must be set before the helpers are built so they
''' receive this page, and the helpers must exist before Sytavex_Net_Page_Init calls into them.
''' </summary>
Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
Sytavex_Net_Host_Class_Object = Me
Sytavex_Net_InitIncludeFiles()
Sytavex_Net_Page_Init()
End Sub

End Class
