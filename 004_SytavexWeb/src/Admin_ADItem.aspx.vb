' Renders the admin page that lists ads and adds or edits one, and re-exposes the members of
' shared helper objects on the page. Page_Load makes the page its own host and builds a connection
' helper, an admin helper and a function helper, handing each the page. Sytavex_Net_Page_Init then
' writes the whole response. It looks up the ad named by the ID query value, writes a form posting
' to ADUpdate.aspx (prefilled when that ad exists, empty otherwise), and then writes a table of
' all ads, newest ID first. The remaining members forward to the helpers, to helpers nested inside
' the function helper, or to _Inc_Const, so the instance ones work only between initialisation and
' unload.
Imports System.IO
Imports System.IO.File

Partial Public Class _Admin_ADItem
Inherits System.Web.UI.Page
''' <summary>
''' Holds Nothing until Page_Load sets it to the page itself. Sytavex_Net_InitIncludeFiles then
''' copies it into each helper.
''' </summary>
Public Sytavex_Net_Host_Class_Object
''' <summary>
''' Sytavex_Net_Page_Init reuses sql and rs. rs first holds the single-ad lookup and is then
''' replaced by the list query.
''' </summary>
Public sql,rs,rsc,sqlc
Public iii,i,IsSqlDataBase,HttpUrl,SytavexCopyRight,SytavexXMLConfig,DataBaseName,ExtName,SqlLocalName,SqlDatabaseName,SqlUsername,SqlPassword
Public AdminCheckID,AdminCheckUserName,AdminCheckPassWord,AdminCheckIsAdmin,AdminCheckLoginState
''' <summary>
''' These three fields are created only in Sytavex_Net_InitIncludeFiles and set to Nothing in
''' Sytavex_Net_UnloadIncludeFiles. Every instance forwarding member below reads through them.
''' </summary>
Public ASPX_Conn As _Conn
Public ASPX_Admin_Admin As _Admin_Admin
Public ASPX_Admin_Function As _Admin_Function
Public Sub Sytavex_Net_InitIncludeFiles()
' On each line the host is assigned before that helper's own Sytavex_Net_InitIncludeFiles is
' called, so the helper already holds the page when it initialises. The helpers are built in this
' order: connection, admin, then functions.
ASPX_Conn = New _Conn:ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object:ASPX_Conn.Sytavex_Net_InitIncludeFiles()
ASPX_Admin_Admin = New _Admin_Admin:ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object:ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
ASPX_Admin_Function = New _Admin_Function:ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object:ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
End Sub
''' <summary>
''' Each helper is unloaded and then released. After this, every forwarding member of the page
''' throws NullReferenceException until Sytavex_Net_InitIncludeFiles runs again. Calling this before
''' initialisation throws on its first line.
''' </summary>
Public Sub Sytavex_Net_UnloadIncludeFiles()
ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
ASPX_Conn = Nothing
ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
ASPX_Admin_Admin = Nothing
ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
ASPX_Admin_Function = Nothing
End Sub
'广告列表和添加表单; 带 ID 时为该广告的修改表单; 提交到 ADUpdate.aspx
Public Sub Sytavex_Net_Page_Init()
' The helpers' own Page_Init steps run first, in the same order in which they were built. Conn,
' used below, is read through the page property from ASPX_Conn.
ASPX_Conn.Sytavex_Net_Page_Init()
ASPX_Admin_Admin.Sytavex_Net_Page_Init()
ASPX_Admin_Function.Sytavex_Net_Page_Init()
' Val yields 0 for a missing or non-numeric ID and reads only leading digits, so "abc" gives 0 and
' "12x" gives 12. The form is in edit mode only if an ad with that exact ID exists.
i = Val(Request.QueryString("ID"))
Dim cmd = CreateObject("ADODB.Command")
cmd.ActiveConnection = Conn
cmd.CommandText = "select * from Sytavex_AD where ID=?"
' The ID travels as a command parameter instead of being joined into the SQL text, so the query
' string never becomes part of the statement.
cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, i))
rs = cmd.Execute()
' No matching row, including the ID-0 case, means the page shows an add form. A found row switches
' every field, the form action and the button text to edit mode.
Dim edit As Boolean = Not rs.EOF
' The lambda reads the field rs each time it is called, not a copy. Every call must therefore come
' before rs is closed or reassigned below. The & "" turns a database Null into an empty string
' before HTML encoding.
Dim v = Function(name) If(edit, Server.HtmlEncode(rs(name) & ""), "")
Dim types = New String() {"Image", "Flash", "Text", "Code"}
Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Ads</title></head><body>")
' An edit posts Action=Edit with the ID taken from i. An add posts Action=Add with no ID. The
' &amp; keeps the attribute valid HTML and the browser decodes it back to &.
Response.Write("<form method=""post"" action=""ADUpdate.aspx?Action=" & If(edit, "Edit&amp;ID=" & i, "Add") & """><table>")
Response.Write("<tr><td>Title</td><td><input type=""text"" name=""Title"" value=""" & v("Title") & """ /></td></tr><tr><td>Kind</td><td><select name=""ADType"">")
' Option values 0 to 3 are the indexes into types, so the stored ADType number maps straight onto
' a label.
For iii = 0 To 3
' Both sides are compared as strings. A stored ADType of 2 gives "2" = "2", so Text is selected.
' In add mode v returns "", nothing matches, and the browser shows the first option, Image.
Response.Write("<option value=""" & iii & """" & If(v("ADType") = iii & "", " selected=""selected""", "") & ">" & types(iii) & "</option>")
Next
Response.Write("</select></td></tr><tr><td>Image or Flash file</td><td><input type=""text"" name=""ADUrl"" value=""" & v("ADUrl") & """ /></td></tr>")
Response.Write("<tr><td>Link</td><td><input type=""text"" name=""LinkUrl"" value=""" & v("LinkUrl") & """ /></td></tr>")
' Encoding the textarea content lets stored markup or code appear in the box as its literal text,
' and the browser posts that text back unchanged.
Response.Write("<tr><td>Text or code</td><td><textarea name=""ADText"" rows=""4"" cols=""50"">" & v("ADText") & "</textarea></td></tr>")
' In add mode v returns "", so the If supplies "0" for both sizes. In edit mode the stored values
' are shown, even when empty.
Response.Write("<tr><td>Width x height</td><td><input type=""text"" name=""Width"" value=""" & If(edit, v("Width"), "0") & """ size=""4"" /> x <input type=""text"" name=""Height"" value=""" & If(edit, v("Height"), "0") & """ size=""4"" /></td></tr>")
' The box is checked in add mode, and in edit mode for any stored value other than "0". A Null
' IsShow becomes "" and is therefore shown as checked. Browsers send IsShow=1 only when the box is
' ticked.
Response.Write("<tr><td>Shown</td><td><input type=""checkbox"" name=""IsShow"" value=""1""" & If(Not edit OrElse v("IsShow") <> "0", " checked=""checked""", "") & " /></td></tr>")
Response.Write("</table><p><input type=""submit"" value=""" & If(edit, "Save ad", "Add ad") & """ /></p></form>")
' This closes the lookup recordset after the last use of v and before rs is reused for the list.
rs.Close()
Response.Write("<table border=""1""><tr><th>ID</th><th>Title</th><th>Kind</th><th>Link</th><th>Shown</th><th></th></tr>")
sql = "select ID,Title,ADType,LinkUrl,IsShow from Sytavex_AD order by ID desc"
' The list reads only the five columns it displays, ordered by descending ID so the newest ads
' appear first.
rs = Conn.Execute(sql)
Do While Not rs.EOF
' The kind index is clamped to 0–3 before indexing types. A stored 7 becomes Min(3, 7) = 3,
' "Code". A stored -1 becomes Max(0, -1) = 0, "Image". A Null becomes "", which Val turns into 0,
' "Image".
Response.Write("<tr><td>" & rs("ID") & "</td><td>" & Server.HtmlEncode(rs("Title") & "") & "</td><td>" & types(Math.Max(0, Math.Min(3, Val(rs("ADType") & "")))) & "</td><td>" & Server.HtmlEncode(rs("LinkUrl") & ""))
' Only a stored "0" shows No. Null and any other value show Yes, which matches the checkbox rule
' in the form. The Edit link reloads this page with the ID, and the Delete link sends Action=Del
' to ADUpdate.aspx.
Response.Write("</td><td>" & If(rs("IsShow") & "" = "0", "No", "Yes") & "</td><td><a href=""ADItem.aspx?ID=" & rs("ID") & """>Edit</a> <a href=""ADUpdate.aspx?Action=Del&amp;ID=" & rs("ID") & """>Delete</a></td></tr>")
rs.MoveNext()
Loop
rs.Close()
Response.Write("</table></body></html>")
End Sub
Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
' This must run before Sytavex_Net_InitIncludeFiles, which copies this field into each helper. If
' the two lines are swapped, every helper receives Nothing as its host.
Sytavex_Net_Host_Class_Object = Me
Call Sytavex_Net_InitIncludeFiles()
' Writes the entire response, so it needs the three helpers created on the line above.
Call Sytavex_Net_Page_Init()
End Sub
''' <summary>
''' Conn, ConnStr and DB have no storage on the page. They read and write ASPX_Conn directly, so
''' using them before initialisation or after unload throws NullReferenceException.
''' </summary>
Public Property Conn()
    Get
	    Conn = ASPX_Conn.Conn
	End Get
    Set(newValue)
	    ASPX_Conn.Conn = newValue
    End Set
End Property
Public Property ConnStr()
    Get
	    ConnStr = ASPX_Conn.ConnStr
	End Get
    Set(newValue)
	    ASPX_Conn.ConnStr = newValue
    End Set
End Property
Public Property DB()
    Get
	    DB = ASPX_Conn.DB
	End Get
    Set(newValue)
	    ASPX_Conn.DB = newValue
    End Set
End Property

'****************************************************
' 函数名：CloseConn
' 作  用：关闭数据连接
' 参  数：无
' 返回值：无
'****************************************************
Public Function CloseConn()
	' Passes the call to the connection helper and returns whatever it returns.
	CloseConn = ASPX_Conn.CloseConn()
End Function

'****************************************************
' 函数名：CloseRs
' 作  用：关闭记录
' 参  数：无
' 返回值：无
'****************************************************
Public Function CloseRs()
	CloseRs = ASPX_Conn.CloseRs()
End Function
''' <summary>
''' These Shared members read _Inc_Const or fixed numbers. They need no page instance and keep
''' working before initialisation and after unload.
''' </summary>
Public Shared ReadOnly Property CE_Conn()
    Get
	    CE_Conn = _Inc_Const.CE_Conn
	End Get
End Property
Public Shared ReadOnly Property CE_RS()
    Get
	    CE_RS = _Inc_Const.CE_RS
	End Get
End Property
Public Shared ReadOnly Property CE_FSO()
    Get
	    CE_FSO = _Inc_Const.CE_FSO
	End Get
End Property
Public Shared ReadOnly Property CE_HTTP()
    Get
	    CE_HTTP = _Inc_Const.CE_HTTP
	End Get
End Property
Public Shared ReadOnly Property Charsetutf8()
    Get
	    Charsetutf8 = _Inc_Const.Charsetutf8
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
''' <summary>
''' This equals BITS_TO_A_BYTE times BYTES_TO_A_WORD, 8 × 4 = 32.
''' </summary>
Public Shared ReadOnly Property BITS_TO_A_WORD()
    Get
	    BITS_TO_A_WORD = 32
	End Get
End Property
''' <summary>
''' This Shared value is read from _Inc_Const. It is a separate member from sBASE_64_CHARACTERS
''' below, which reads the Base64 helper's instance value, so setting one does not change the other.
''' </summary>
Public Shared ReadOnly Property BASE_64_CHARACTERS()
    Get
		BASE_64_CHARACTERS = _Inc_Const.BASE_64_CHARACTERS
	End Get
End Property
''' <summary>
''' InstalledObjects and o live on the function helper, so a value set through the page is the same
''' value the helper sees.
''' </summary>
Public Property InstalledObjects()
    Get
        InstalledObjects = ASPX_Admin_Function.InstalledObjects
    End Get
    Set(newValue)
	    ASPX_Admin_Function.InstalledObjects = newValue
    End Set
End Property
Public Property o()
    Get
        o = ASPX_Admin_Function.o
    End Get
    Set(newValue)
	    ASPX_Admin_Function.o = newValue
    End Set
End Property
''' <summary>
''' m_lOnBits and m_l2Power go two levels deep, through the function helper to its ASPX_Inc_MD5
''' object. Either link being Nothing throws.
''' </summary>
Public Property m_lOnBits()
    Get
        m_lOnBits = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
    End Get
    Set(newValue)
	    ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = newValue
    End Set
End Property
Public Property m_l2Power()
    Get
        m_l2Power = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
    End Get
    Set(newValue)
	    ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = newValue
    End Set
End Property
''' <summary>
''' This property and the CSB_NoSqlHack members below read and write fields of the function helper's
''' ASPX_Inc_NoHack object. No copy is kept on the page.
''' </summary>
Public Property server_v1()
    Get
        server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
    End Get
    Set(newValue)
	    ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = newValue
    End Set
End Property
Public Property server_v2()
    Get
        server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
    End Get
    Set(newValue)
	    ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = newValue
    End Set
End Property
Public Property CSB_NoSqlHack_AllStr()
    Get
        CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
    End Get
    Set(newValue)
	    ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = newValue
    End Set
End Property
Public Property CSB_NoSqlHack_Str()
    Get
        CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
    End Get
    Set(newValue)
	    ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = newValue
    End Set
End Property
Public Property CSB_NoSqlHack_ComeUrlGet()
    Get
        CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
    End Get
    Set(newValue)
	    ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = newValue
    End Set
End Property
Public Property CSB_NoSqlHack_ComeUrlPost()
    Get
        CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
    End Get
    Set(newValue)
	    ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = newValue
    End Set
End Property
Public Property CSB_NoSqlHack_Get()
    Get
        CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
    End Get
    Set(newValue)
	    ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = newValue
    End Set
End Property
Public Property CSB_NoSqlHack_Post()
    Get
        CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
    End Get
    Set(newValue)
	    ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = newValue
    End Set
End Property
Public Property CSB_NoSqlHack_i()
    Get
        CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
    End Get
    Set(newValue)
	    ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = newValue
    End Set
End Property
''' <summary>
''' Reads the Base64 helper's instance value. It is separate from the Shared BASE_64_CHARACTERS
''' above.
''' </summary>
Public Property sBASE_64_CHARACTERS()
    Get
        sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
    End Get
    Set(newValue)
	    ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = newValue
    End Set
End Property

'****************************************************
' 函数名：ReturnMsgBox
' 作  用：返回带消息框的参数
' 参  数：message ------ 消息
'         gourl -------- 返回地址
' 返回值：无
'****************************************************
Public Sub ReturnMsgBox(ByRef message,ByRef gourl)
    ' The page's ByRef parameters are passed straight on as ByRef. Any value the helper assigns to
    ' message or gourl reaches the caller's variables.
    ASPX_Admin_Function.ReturnMsgBox(message, gourl)
End Sub 

'****************************************************
' 函数名：ReturnNoBox
' 作  用：无消息框的返回
' 参  数：gourl -------- 返回地址
' 返回值：无
'****************************************************
Public Sub ReturnNoBox(ByRef gourl)
    ASPX_Admin_Function.ReturnNoBox(gourl)
End Sub 
''' <summary>
''' Passes the title, info and return address to the function helper, keeping the ByRef passing of
''' the other message methods.
''' </summary>
Public Sub ReturnHtmlInfo(ByRef title,ByRef info,ByRef gourl)
    ASPX_Admin_Function.ReturnHtmlInfo(title, info, gourl)
End Sub 
Public Sub ReturnHtmlInfo2(ByRef title,ByRef info)
    ASPX_Admin_Function.ReturnHtmlInfo2(title, info)
End Sub 

'****************************************************
' 函数名：ReturnErrMessage
' 作  用：提示信息
' 参  数：title -------- 标题
'         info --------- 信息
' 返回值：无
'****************************************************
Public Sub ReturnErrMessage(ByRef title,ByRef info)
    ASPX_Admin_Function.ReturnErrMessage(title, info)
End Sub 
''' <summary>
''' As a Sub it returns nothing. All seven arguments pass ByRef straight through, so any change the
''' MD5 helper makes to them reaches the caller's variables.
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

'****************************************************
' 函数名：CheckSytavexDomain
' 作  用：验证域名
' 参  数：无
'****************************************************
Public Function CheckSytavexDomain()
    ' Passes the call to the function helper and returns its result unchanged.
    CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain()
End Function

'****************************************************
' 函数名：SytavexDomainFree
' 作  用：父级域名跳转
' 参  数：无
'****************************************************
Public Function SytavexDomainFree()
    SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree()
End Function
Public Function CheckFile(ByRef FilePath)
    CheckFile = ASPX_Admin_Function.CheckFile(FilePath)
End Function
Public Function ReadText(ByRef Fileurl,ByRef Charset)
    ReadText = ASPX_Admin_Function.ReadText(Fileurl, Charset)
End Function
Public Function IsObjInstalled(ByRef strClassString)
    IsObjInstalled = ASPX_Admin_Function.IsObjInstalled(strClassString)
End Function

'****************************************************
' 函数名：CreateDir
' 作  用：创建目录
' 参  数：sPATH ------ 目录
' 返回值：True/False
'****************************************************
Public Function CreateDir(ByRef sPATH)
    CreateDir = ASPX_Admin_Function.CreateDir(sPATH)
End Function

'****************************************************
' 函数名：CreateFolder
' 作  用：新建文件夹
' 参  数：sPath --- 文件夹路径(物理地址)
' 返回值：True --- 创建成功；False --- 创建失败
'****************************************************
Public Function CreateFolder(ByRef sPATH)
    CreateFolder = ASPX_Admin_Function.CreateFolder(sPATH)
End Function

'****************************************************
' 函数名：DelFile
' 作  用：删除文件
' 参  数：fPath ------ 文件地址
'****************************************************
Public Function DelFile(ByRef fPath)
    DelFile = ASPX_Admin_Function.DelFile(fPath)
End Function
''' <summary>
''' Like the other function forwards, the result is whatever the function helper returns for the
''' same argument.
''' </summary>
Public Function rannumkey(ByRef digits)
   rannumkey = ASPX_Admin_Function.rannumkey(digits)
End Function
Public Function FormatDate(ByRef sTime,ByRef Types)
    FormatDate = ASPX_Admin_Function.FormatDate(sTime, Types)
End Function
Public Function gotTopic(ByRef Sytavex_Net_Str,ByRef strlen)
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

'****************************************************
' 函数名：GetTotalSize
' 作  用：获得文件或文件夹的大小
' 参  数：GetLocal -------- 获得的文件或文件夹地址
'         Sytavex_Net_GetType -------- 获得类型0为文件1为文件夹
' 返回值：大小
'****************************************************
Public Function GetTotalSize(ByRef GetLocal,ByRef Sytavex_Net_GetType)
    GetTotalSize = ASPX_Admin_Function.GetTotalSize(GetLocal, Sytavex_Net_GetType)
End Function
Public Function DateToStr(ByRef Sytavex_Net_DateTime,ByRef ShowType)
    DateToStr = ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
End Function
Public Function randomStr(ByRef intLength)
    randomStr = ASPX_Admin_Function.randomStr(intLength)
End Function
Public Function CopyFiles(ByRef TempSource,ByRef TempEnd)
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
''' <summary>
''' RD and Path take their path ByVal, so unlike the neighbouring ByRef forwards, nothing the helper
''' does to sPath reaches the caller.
''' </summary>
Public Function RD(ByVal sPath)
    RD = ASPX_Admin_Function.RD(sPath)
End Function
Public Function Path(ByVal sPath)
    Path = ASPX_Admin_Function.Path(sPath)
End Function
Public Function bc(ByRef t,ByRef s)
    bc = ASPX_Admin_Function.bc(t, s)
End Function
Public Function getcode()
    getcode = ASPX_Admin_Function.getcode()
End Function
Public Function SendMyMail(ByRef mailsend,ByRef tomail,ByRef title,ByRef content)
    SendMyMail = ASPX_Admin_Function.SendMyMail(mailsend, tomail, title, content)
End Function
Public Function PermitLevelIF(ByRef levelstr)
    PermitLevelIF = ASPX_Admin_Function.PermitLevelIF(levelstr)
End Function
Public Function LoadHtmlStr(ByRef sPath)
    LoadHtmlStr = ASPX_Admin_Function.LoadHtmlStr(sPath)
End Function
Public Function ReadFile(ByRef filePath,ByRef CharSet)
    ReadFile = ASPX_Admin_Function.ReadFile(filePath, CharSet)
End Function
Public Function showcount(ByRef datatable,ByRef wherestr)
    showcount = ASPX_Admin_Function.showcount(datatable, wherestr)
End Function
Public Function GetContent(ByRef Sytavex_Net_Str,ByRef start,ByRef last,ByRef n)
    GetContent = ASPX_Admin_Function.GetContent(Sytavex_Net_Str, start, last, n)
End Function
Public Function addzero(ByRef ID)
    addzero = ASPX_Admin_Function.addzero(ID)
End Function
Public Function CheckShowTimes(ByRef TheChar,ByRef TheString)
    CheckShowTimes = ASPX_Admin_Function.CheckShowTimes(TheChar, TheString)
End Function
Public Function CopyFolders(ByRef fromfile,ByRef tofile)
    CopyFolders = ASPX_Admin_Function.CopyFolders(fromfile, tofile)
End Function
Public Function SetArchiveBit(ByRef filepath)
    SetArchiveBit = ASPX_Admin_Function.SetArchiveBit(filepath)
End Function
Public Function ReplaceBadChar(ByRef strChar)
    ReplaceBadChar = ASPX_Admin_Function.ReplaceBadChar(strChar)
End Function
''' <summary>
''' The bit-shift, rotate and unsigned-add members forward to the function helper's ASPX_Inc_MD5
''' object, the same one that backs m_lOnBits and m_l2Power.
''' </summary>
Public Function LShift(ByRef lValue,ByRef iShiftBits)
    LShift = ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
End Function
Public Function RShift(ByRef lValue,ByRef iShiftBits)
    RShift = ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
End Function
Public Function RotateLeft(ByRef lValue,ByRef iShiftBits)
    RotateLeft = ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
End Function
Public Function AddUnsigned(ByRef lX,ByRef lY)
    AddUnsigned = ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
End Function
Public Function md5_F(ByRef x,ByRef y,ByRef z)
    md5_F = ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x, y, z)
End Function
Public Function md5_G(ByRef x,ByRef y,ByRef z)
    md5_G = ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x, y, z)
End Function
Public Function md5_H(ByRef x,ByRef y,ByRef z)
    md5_H = ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x, y, z)
End Function
Public Function md5_I(ByRef x,ByRef y,ByRef z)
    md5_I = ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x, y, z)
End Function
Public Function ConvertToWordArray(ByRef sMessage)
    ConvertToWordArray = ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
End Function
Public Function WordToHex(ByRef lValue)
    WordToHex = ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
End Function
''' <summary>
''' Both the message and stype pass ByRef to the MD5 helper, and its return value is passed back
''' unchanged.
''' </summary>
Public Function MD5(ByRef sMessage,ByRef stype)
    MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
End Function
''' <summary>
''' These members forward to the function helper's ASPX_Inc_Function object, and every argument here
''' is passed ByVal.
''' </summary>
Public Function InStrCheck(ByVal cValue, ByVal iValue)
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
Public Function IsNewIcon(ByRef sTime,ByRef sShow,ByRef sDay)
    IsNewIcon = ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
End Function
Public Function MyState(ByRef s)
    MyState = ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
End Function
''' <summary>
''' FilterBadWord, StopBadWord and StopReg pass both arguments ByRef, unlike the ByVal check members
''' above.
''' </summary>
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
''' Base64Encode, Base64Decode, strUnicodeLen and strUnicode2Ansi take their argument ByVal.
''' </summary>
Public Function Base64Encode(ByVal asContents)
    Base64Encode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
End Function
Public Function Base64Decode(ByVal asContents)
    Base64Decode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
End Function
Public Function strUnicodeLen(ByVal asContents)
    strUnicodeLen = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
End Function
Public Function strUnicode2Ansi(ByVal asContents)
    strUnicode2Ansi = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
End Function
''' <summary>
''' Unlike the other Base64 forwards, strAnsi2Unicode passes its argument ByRef, so a change made by
''' the helper reaches the caller's variable.
''' </summary>
Public Function strAnsi2Unicode(ByRef asContents)
    strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
End Function

End Class
