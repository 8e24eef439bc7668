' Renders an HTML form for editing one product record, chosen by the numeric ID in the query
' string, and posts it to ProShowUpdate.aspx. Page_Load makes the page its own host, builds the
' connection, admin, function-library and config-setting components, and then runs
' Sytavex_Net_Page_Init, which reads the product through a parameterized ADODB command and writes
' every field prefilled from that row. Almost every other public member is a pass-through that
' reads, writes or calls the same-named member on one of the components, or on objects reached
' through ASPX_Admin_Function such as ASPX_Inc_MD5, ASPX_Inc_NoHack, ASPX_Inc_Base64 and
' ASPX_Inc_Function. Because the component fields are typed references, any pass-through used
' before Sytavex_Net_InitIncludeFiles or after Sytavex_Net_UnloadIncludeFiles raises a
' NullReferenceException.
Partial Public Class _Admin_ProShowEdit
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Admin page that builds four components on each load and forwards most of its members to
    ''' them. This field is set to Me in Page_Load before init, and each component receives this
    ''' same reference in Sytavex_Net_InitIncludeFiles.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
''' <summary>
''' Fields declared without As are Object and are late bound. Here i receives the numeric product
''' ID, rs holds the product row and rs_c holds the display-class list while Sytavex_Net_Page_Init
''' writes the form.
''' </summary>
Public sql,rs,rs_c,rs_c2,sql2,i,j,showclass,csqlcon,cid,cids,rsec,sqlec,rsc,sqlc
Public IsSqlDataBase,HttpUrl,SytavexCopyRight,SytavexXMLConfig,DataBaseName,ExtName,SqlLocalName,SqlDatabaseName,SqlUsername,SqlPassword
Public AdminCheckID,AdminCheckUserName,AdminCheckPassWord,AdminCheckIsAdmin,AdminCheckLoginState
''' <summary>
''' Each component field is Nothing until Sytavex_Net_InitIncludeFiles has run, and is Nothing again
''' after Sytavex_Net_UnloadIncludeFiles.
''' </summary>
Public ASPX_Conn As _Conn
Public ASPX_Admin_Admin As _Admin_Admin
Public ASPX_Admin_Function As _Admin_Function
Public ASPX_Inc_ConfigSetting As _Inc_ConfigSetting
''' <summary>
''' Each component goes through the same three steps: create it, give it the host reference, then
''' call its own init, so that its init can already reach the host. If Sytavex_Net_Host_Class_Object
''' is still Nothing when this runs, every component is handed Nothing.
''' </summary>
Sub Sytavex_Net_InitIncludeFiles()
ASPX_Conn = New _Conn()
ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
call ASPX_Conn.Sytavex_Net_InitIncludeFiles()
ASPX_Admin_Admin = New _Admin_Admin()
ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
call ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
ASPX_Admin_Function = New _Admin_Function()
ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
call ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
ASPX_Inc_ConfigSetting = New _Inc_ConfigSetting()
ASPX_Inc_ConfigSetting.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
call ASPX_Inc_ConfigSetting.Sytavex_Net_InitIncludeFiles()
End Sub
''' <summary>
''' Both queries in Sytavex_Net_Page_Init run on the connection this property returns. Assigning to
''' it replaces the connection held inside the _Conn component, so every other code path that goes
''' through ASPX_Conn sees the new value.
''' </summary>
Public Property Conn()
	Get
		Conn = ASPX_Conn.Conn
	End Get
	Set
		ASPX_Conn.Conn = Value
	End Set
	End Property
Public Property ConnStr()
	Get
		ConnStr = ASPX_Conn.ConnStr
	End Get
	Set
		ASPX_Conn.ConnStr = Value
	End Set
	End Property
Public Property DB()
	Get
		DB = ASPX_Conn.DB
	End Get
	Set
		ASPX_Conn.DB = Value
	End Set
	End Property

''' <summary>
''' Whatever the _Conn component returns is passed back unchanged.
''' </summary>
Public Function CloseConn()
CloseConn = ASPX_Conn.CloseConn()
End Function
Public Function CloseRs()
CloseRs = ASPX_Conn.CloseRs()
End Function
''' <summary>
''' Each component runs its own unload before its field is cleared, in the same order as init.
''' Calling this before init, or a second time, fails on the first component, because its field is
''' then Nothing.
''' </summary>
Sub Sytavex_Net_UnloadIncludeFiles()
Call ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
ASPX_Conn = Nothing
Call ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
ASPX_Admin_Admin = Nothing
Call ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
ASPX_Admin_Function = Nothing
Call ASPX_Inc_ConfigSetting.Sytavex_Net_UnloadIncludeFiles()
ASPX_Inc_ConfigSetting = Nothing
End Sub
    '修改产品表单, 提交到 ProShowUpdate.aspx?Action=Edit&ID=
    Public Sub Sytavex_Net_Page_Init()
        ' Only three components get a page-init call. ASPX_Inc_ConfigSetting is initialised in
        ' Sytavex_Net_InitIncludeFiles and receives no call here.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' Val keeps only the leading number of the query value, so "?ID=42" gives 42, "?ID=42abc"
        ' also gives 42, and a missing or non-numeric ID gives 0. That number, not the raw query
        ' text, is what later goes into the links and the form action.
        i = Val(Request.QueryString("ID"))
        ' The ? placeholder is filled from the appended parameter, so the query value never
        ' becomes part of the SQL text.
        Dim cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        cmd.CommandText = "select * from Sytavex_Product where ID=?"
        ' In ADO's numbering, type 3 is adInteger and direction 1 is adParamInput, with a size of
        ' 4 bytes. The value bound is i.
        cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, i))
        ' rs is a class field, which lets the v and row lambdas below read from it after they are
        ' defined.
        rs = cmd.Execute()
        ' When no row matches, the not-found case is handed to ReturnMsgBox, with the product list
        ' page as its target.
        If rs.EOF Then ReturnMsgBox("No such product.", "ProShowList.aspx")
        ' Appending an empty string turns a Null column into text before it is encoded. A Title of
        ' A "B" <C> is written as A &quot;B&quot; &lt;C&gt;, so a quote in the data cannot end an
        ' attribute value early.
        Dim v = Function(name) Server.HtmlEncode(rs(name) & "")
        ' The charset text comes from the shared member on _Inc_Const, not from this page's own
        ' Charsetutf8 property.
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Edit product</title></head><body>")
        Response.Write("<p><a href=""ProImage.aspx?ID=" & i & """>Images of this product</a></p>")
        ' Inside the attribute, &amp; is the escaped ampersand, so the browser posts to
        ' ProShowUpdate.aspx?Action=Edit&ID=42 for product 42.
        Response.Write("<form method=""post"" action=""ProShowUpdate.aspx?Action=Edit&amp;ID=" & i & """><table>")
        Response.Write("<tr><td>Catalog</td><td><select name=""ParentID"">")
        ' The product's current ParentID is passed in, and the option markup is whatever the
        ' function component returns. This call goes straight to the component, because the page
        ' has no pass-through for CatalogOptions.
        Response.Write(ASPX_Admin_Function.CatalogOptions(rs("ParentID")))
        Response.Write("</select></td></tr>")
        ' The name serves as both the posted form field and the column read through v, so each
        ' input posts back under its column name. For example, row("Price","Price") with a stored
        ' price of 19.5 gives <tr><td>Price</td><td><input type="text" name="Price" value="19.5"
        ' /></td></tr>. Only the value is encoded; name and label are inserted as they stand.
        Dim row = Function(name, label) "<tr><td>" & label & "</td><td><input type=""text"" name=""" & name & """ value=""" & v(name) & """ /></td></tr>"
        ' The inputs appear on screen in the order of the row calls, five per Response.Write.
        Response.Write(row("Title", "Name") & row("TitStyle", "Name style") & row("CodeID", "Code") & row("Price", "Price") & row("MPrice", "Member price"))
        Response.Write(row("FileUrl1", "Small image") & row("FileUrl2", "Large image") & row("FileUrl3", "Attachment") & row("Keywords", "Keywords") & row("Description", "Meta description"))
        ' The None option with value 0 comes first. If the product's ShowClass matches no listed
        ' ID, no option is marked selected and the browser shows None.
        Response.Write("<tr><td>Display class</td><td><select name=""ShowClass""><option value=""0"">None</option>")
        ' This query takes no outside input, so it runs directly on the connection. Classes are
        ' listed by Orders and then by ID when two share the same Orders value.
        rs_c = Conn.Execute("select ID,ClassName from Sytavex_ShowClass order by Orders,ID")
        Do While Not rs_c.EOF
            ' The option is marked selected when the class ID equals the product's ShowClass. The
            ' class name is encoded; the ID is written as it stands.
            Response.Write("<option value=""" & rs_c("ID") & """" & If(rs_c("ID") = rs("ShowClass"), " selected=""selected""", "") & ">" & Server.HtmlEncode(rs_c("ClassName") & "") & "</option>")
            ' Without MoveNext the loop would never reach EOF and would keep writing the same
            ' option.
            rs_c.MoveNext()
        Loop
        ' The class list is closed as soon as it has been written. rs stays open, because v still
        ' reads from it below.
        rs_c.Close()
        Response.Write("</select></td></tr>")
        ' The box is checked only when the encoded IsTop text is exactly "1": a stored 1 checks
        ' it, while 0, an empty value or Null leaves it unchecked. Browsers leave an unchecked box
        ' out of the post altogether.
        Response.Write("<tr><td>On top</td><td><input type=""checkbox"" name=""IsTop"" value=""1""" & If(v("IsTop") = "1", " checked=""checked""", "") & " /></td></tr>")
        ' Textarea content goes through v like the text inputs. HtmlEncode leaves line breaks as
        ' they are, so multi-line parameters keep their layout.
        Response.Write("<tr><td>Parameters</td><td><textarea name=""ProPara"" rows=""5"" cols=""80"">" & v("ProPara") & "</textarea></td></tr>")
        Response.Write("<tr><td>Summary</td><td><textarea name=""Intro"" rows=""5"" cols=""80"">" & v("Intro") & "</textarea></td></tr>")
        Response.Write("<tr><td>Description</td><td><textarea name=""Content"" rows=""15"" cols=""80"">" & v("Content") & "</textarea></td></tr>")
        Response.Write("</table><p><input type=""submit"" value=""Save product"" /></p></form></body></html>")
        ' rs is closed only after the last v call. Any v call placed after this line would read
        ' from a closed recordset.
        rs.Close()
    End Sub

''' <summary>
''' Order matters here. The host must be Me before the components are built, because each one is
''' handed Sytavex_Net_Host_Class_Object during init. The page's own start-up runs last, once every
''' forwarding member below has a live component behind it.
''' </summary>
Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
Sytavex_Net_Host_Class_Object = Me
call Sytavex_Net_InitIncludeFiles()
' Load runs on every request, and nothing here tests for a postback, so every request queries the
' product again and rewrites the whole form.
call Sytavex_Net_Page_Init()
End Sub
''' <summary>
''' These Shared constant members need no instance and no component, so they can be read even before
''' Sytavex_Net_InitIncludeFiles runs.
''' </summary>
Public Shared ReadOnly Property CE_Conn
	Get
		' The getter sets its own name to a fixed integer and has no backing field, so every read
		' returns the same value.
		CE_Conn=680148
	End Get
	End Property 

Public Shared ReadOnly Property CE_RS
	Get
		CE_RS=680184
	End Get
	End Property 

Public Shared ReadOnly Property CE_FSO
	Get
		CE_FSO=680218
	End Get
	End Property 

Public Shared ReadOnly Property CE_HTTP
	Get
		CE_HTTP=680274
	End Get
	End Property 

Public Shared ReadOnly Property Charsetutf8
	Get
		Charsetutf8=680312
	End Get
	End Property 

''' <summary>
''' These three values are consistent with one another: 8 bits per byte times 4 bytes per word gives
''' 32 bits per word.
''' </summary>
Public Shared ReadOnly Property BITS_TO_A_BYTE
	Get
		BITS_TO_A_BYTE=8
	End Get
	End Property 

Public Shared ReadOnly Property BYTES_TO_A_WORD
	Get
		BYTES_TO_A_WORD=4
	End Get
	End Property 

Public Shared ReadOnly Property BITS_TO_A_WORD
	Get
		BITS_TO_A_WORD=32
	End Get
	End Property 

''' <summary>
''' This shared read-only integer is separate from the instance property sBASE_64_CHARACTERS further
''' down, which forwards to the Base64 component.
''' </summary>
Public Shared ReadOnly Property BASE_64_CHARACTERS
	Get
		BASE_64_CHARACTERS=680454
	End Get
	End Property 

''' <summary>
''' Both accessors go straight to the same-named member on the function component.
''' </summary>
Public Property InstalledObjects
	Get
		InstalledObjects=ASPX_Admin_Function.InstalledObjects
	End Get
	Set
		ASPX_Admin_Function.InstalledObjects=Value
	End Set
	End Property 

Public Property o
	Get
		o=ASPX_Admin_Function.o
	End Get
	Set
		ASPX_Admin_Function.o=Value
	End Set
	End Property 

''' <summary>
''' This pass-through goes two levels deep, so both ASPX_Admin_Function and its ASPX_Inc_MD5 member
''' must be non-Nothing for either accessor to work.
''' </summary>
Public Property m_lOnBits
	Get
		m_lOnBits=ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
	End Get
	Set
		ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits=Value
	End Set
	End Property 

Public Property m_l2Power
	Get
		m_l2Power=ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
	End Get
	Set
		ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power=Value
	End Set
	End Property 

''' <summary>
''' The server_v and CSB_NoSqlHack_ members forward to ASPX_Inc_NoHack, which is reached through the
''' function component. A value assigned here is stored on that object, not on the page.
''' </summary>
Public Property server_v1
	Get
		server_v1=ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
	End Get
	Set
		ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1=Value
	End Set
	End Property 

Public Property server_v2
	Get
		server_v2=ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
	End Get
	Set
		ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2=Value
	End Set
	End Property 

Public Property CSB_NoSqlHack_AllStr
	Get
		CSB_NoSqlHack_AllStr=ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
	End Get
	Set
		ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr=Value
	End Set
	End Property 

Public Property CSB_NoSqlHack_Str
	Get
		CSB_NoSqlHack_Str=ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
	End Get
	Set
		ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str=Value
	End Set
	End Property 

Public Property CSB_NoSqlHack_ComeUrlGet
	Get
		CSB_NoSqlHack_ComeUrlGet=ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
	End Get
	Set
		ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet=Value
	End Set
	End Property 

Public Property CSB_NoSqlHack_ComeUrlPost
	Get
		CSB_NoSqlHack_ComeUrlPost=ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
	End Get
	Set
		ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost=Value
	End Set
	End Property 

Public Property CSB_NoSqlHack_Get
	Get
		CSB_NoSqlHack_Get=ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
	End Get
	Set
		ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get=Value
	End Set
	End Property 

Public Property CSB_NoSqlHack_Post
	Get
		CSB_NoSqlHack_Post=ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
	End Get
	Set
		ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post=Value
	End Set
	End Property 

Public Property CSB_NoSqlHack_i
	Get
		CSB_NoSqlHack_i=ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
	End Get
	Set
		ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i=Value
	End Set
	End Property 

''' <summary>
''' Unlike the shared BASE_64_CHARACTERS, this property can be assigned, and it reads and writes the
''' value held by the Base64 object under the function component.
''' </summary>
Public Property sBASE_64_CHARACTERS
	Get
		sBASE_64_CHARACTERS=ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
	End Get
	Set
		ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS=Value
	End Set
	End Property 

''' <summary>
''' The message and return-page methods pass their arguments through unchanged. Page_Init relies on
''' ReturnMsgBox for its not-found case.
''' </summary>
Public Sub ReturnMsgBox(ByRef message,ByRef gourl)
	ASPX_Admin_Function.ReturnMsgBox(message,gourl)
End Sub
Public Sub ReturnNoBox(ByRef gourl)
	ASPX_Admin_Function.ReturnNoBox(gourl)
End Sub
Public Sub ReturnHtmlInfo(ByRef title,ByRef info,ByRef gourl)
	ASPX_Admin_Function.ReturnHtmlInfo(title,info,gourl)
End Sub
Public Sub ReturnHtmlInfo2(ByRef title,ByRef info)
	ASPX_Admin_Function.ReturnHtmlInfo2(title,info)
End Sub
Public Sub ReturnErrMessage(ByRef title,ByRef info)
	ASPX_Admin_Function.ReturnErrMessage(title,info)
End Sub
''' <summary>
''' md5_FF, md5_GG, md5_HH and md5_II are Subs and return no value, so anything they produce can
''' reach the caller only through the ByRef arguments, which are forwarded in the same order.
''' </summary>
Public Sub md5_FF(ByRef a,ByRef b,ByRef c,ByRef d,ByRef x,ByRef s,ByRef ac)
	ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a,b,c,d,x,s,ac)
End Sub
Public Sub md5_GG(ByRef a,ByRef b,ByRef c,ByRef d,ByRef x,ByRef s,ByRef ac)
	ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a,b,c,d,x,s,ac)
End Sub
Public Sub md5_HH(ByRef a,ByRef b,ByRef c,ByRef d,ByRef x,ByRef s,ByRef ac)
	ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a,b,c,d,x,s,ac)
End Sub
Public Sub md5_II(ByRef a,ByRef b,ByRef c,ByRef d,ByRef x,ByRef s,ByRef ac)
	ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a,b,c,d,x,s,ac)
End Sub
''' <summary>
''' The file, text, date and mail helpers below each return the function component's result
''' unchanged.
''' </summary>
Public Function CheckSytavexDomain()
	CheckSytavexDomain=ASPX_Admin_Function.CheckSytavexDomain()
End Function
Public Function SytavexDomainFree()
	SytavexDomainFree=ASPX_Admin_Function.SytavexDomainFree()
End Function
Public Function CheckFile(ByRef FilePath)
	CheckFile=ASPX_Admin_Function.CheckFile(FilePath)
End Function
Public Function ReadText(ByRef Fileurl,ByRef Charset)
	ReadText=ASPX_Admin_Function.ReadText(Fileurl,Charset)
End Function
Public Function IsObjInstalled(ByRef strClassString)
	IsObjInstalled=ASPX_Admin_Function.IsObjInstalled(strClassString)
End Function
Public Function CreateDir(ByRef sPATH)
	CreateDir=ASPX_Admin_Function.CreateDir(sPATH)
End Function
Public Function CreateFolder(ByRef sPATH)
	CreateFolder=ASPX_Admin_Function.CreateFolder(sPATH)
End Function
Public Function DelFile(ByRef fPath)
	DelFile=ASPX_Admin_Function.DelFile(fPath)
End Function
Public Function rannumkey(ByRef digits)
	rannumkey=ASPX_Admin_Function.rannumkey(digits)
End Function
Public Function FormatDate(ByRef sTime,ByRef Types)
	FormatDate=ASPX_Admin_Function.FormatDate(sTime,Types)
End Function
Public Function gotTopic(ByRef Sytavex_Net_Str,ByRef strlen)
	gotTopic=ASPX_Admin_Function.gotTopic(Sytavex_Net_Str,strlen)
End Function
Public Function getFileInfo(ByRef FileName)
	getFileInfo=ASPX_Admin_Function.getFileInfo(FileName)
End Function
Public Function getPathList(ByRef pathName)
	getPathList=ASPX_Admin_Function.getPathList(pathName)
End Function
Public Function getFileIcons(ByRef Sytavex_Net_Str)
	getFileIcons=ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
End Function
Public Function GetTotalSize(ByRef GetLocal,ByRef Sytavex_Net_GetType)
	GetTotalSize=ASPX_Admin_Function.GetTotalSize(GetLocal,Sytavex_Net_GetType)
End Function
Public Function DateToStr(ByRef Sytavex_Net_DateTime,ByRef ShowType)
	DateToStr=ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime,ShowType)
End Function
Public Function randomStr(ByRef intLength)
	randomStr=ASPX_Admin_Function.randomStr(intLength)
End Function
Public Function CopyFiles(ByRef TempSource,ByRef TempEnd)
	CopyFiles=ASPX_Admin_Function.CopyFiles(TempSource,TempEnd)
End Function
Public Function DeleteFiles(ByRef FilePath)
	DeleteFiles=ASPX_Admin_Function.DeleteFiles(FilePath)
End Function
Public Function FileExist(ByRef FilePath)
	FileExist=ASPX_Admin_Function.FileExist(FilePath)
End Function
Public Function DisI(ByRef b)
	DisI=ASPX_Admin_Function.DisI(b)
End Function
''' <summary>
''' RD and Path declare their parameter without ByRef, so it is passed ByVal. A change the component
''' makes to sPath never reaches the caller's variable.
''' </summary>
Public Function RD(sPath)
	RD=ASPX_Admin_Function.RD(sPath)
End Function
Public Function Path(sPath)
	Path=ASPX_Admin_Function.Path(sPath)
End Function
Public Function bc(ByRef t,ByRef s)
	bc=ASPX_Admin_Function.bc(t,s)
End Function
Public Function getcode()
	getcode=ASPX_Admin_Function.getcode()
End Function
Public Function SendMyMail(ByRef mailsend,ByRef tomail,ByRef title,ByRef content)
	SendMyMail=ASPX_Admin_Function.SendMyMail(mailsend,tomail,title,content)
End Function
Public Function PermitLevelIF(ByRef levelstr)
	PermitLevelIF=ASPX_Admin_Function.PermitLevelIF(levelstr)
End Function
Public Function LoadHtmlStr(ByRef sPath)
	LoadHtmlStr=ASPX_Admin_Function.LoadHtmlStr(sPath)
End Function
Public Function ReadFile(ByRef filePath,ByRef CharSet)
	ReadFile=ASPX_Admin_Function.ReadFile(filePath,CharSet)
End Function
Public Function showcount(ByRef datatable,ByRef wherestr)
	showcount=ASPX_Admin_Function.showcount(datatable,wherestr)
End Function
Public Function GetContent(ByRef Sytavex_Net_Str,ByRef start,ByRef last,ByRef n)
	GetContent=ASPX_Admin_Function.GetContent(Sytavex_Net_Str,start,last,n)
End Function
Public Function addzero(ByRef ID)
	addzero=ASPX_Admin_Function.addzero(ID)
End Function
Public Function CheckShowTimes(ByRef TheChar,ByRef TheString)
	CheckShowTimes=ASPX_Admin_Function.CheckShowTimes(TheChar,TheString)
End Function
Public Function CopyFolders(ByRef fromfile,ByRef tofile)
	CopyFolders=ASPX_Admin_Function.CopyFolders(fromfile,tofile)
End Function
Public Function SetArchiveBit(ByRef filepath)
	SetArchiveBit=ASPX_Admin_Function.SetArchiveBit(filepath)
End Function
Public Function ReplaceBadChar(ByRef strChar)
	ReplaceBadChar=ASPX_Admin_Function.ReplaceBadChar(strChar)
End Function
''' <summary>
''' The bit and word helpers, together with MD5 itself, forward to the MD5 object under the function
''' component. Results are returned exactly as that object produces them.
''' </summary>
Public Function LShift(ByRef lValue,ByRef iShiftBits)
	LShift=ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue,iShiftBits)
End Function
Public Function RShift(ByRef lValue,ByRef iShiftBits)
	RShift=ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue,iShiftBits)
End Function
Public Function RotateLeft(ByRef lValue,ByRef iShiftBits)
	RotateLeft=ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue,iShiftBits)
End Function
Public Function AddUnsigned(ByRef lX,ByRef lY)
	AddUnsigned=ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX,lY)
End Function
Public Function md5_F(ByRef x,ByRef y,ByRef z)
	md5_F=ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x,y,z)
End Function
Public Function md5_G(ByRef x,ByRef y,ByRef z)
	md5_G=ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x,y,z)
End Function
Public Function md5_H(ByRef x,ByRef y,ByRef z)
	md5_H=ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x,y,z)
End Function
Public Function md5_I(ByRef x,ByRef y,ByRef z)
	md5_I=ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x,y,z)
End Function
Public Function ConvertToWordArray(ByRef sMessage)
	ConvertToWordArray=ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
End Function
Public Function WordToHex(ByRef lValue)
	WordToHex=ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
End Function
Public Function MD5(ByRef sMessage,ByRef stype)
	MD5=ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage,stype)
End Function
''' <summary>
''' The helpers that declare their parameters without ByRef take copies of the caller's references,
''' so they cannot reassign the caller's variables.
''' </summary>
Public Function InStrCheck(cValue,iValue)
	InStrCheck=ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue,iValue)
End Function
Public Function CheckRadio(sValue,cValue)
	CheckRadio=ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue,cValue)
End Function
Public Function MCheckRadio(sValue,cValue)
	MCheckRadio=ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue,cValue)
End Function
Public Function CheckSelect(sValue,cValue)
	CheckSelect=ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue,cValue)
End Function
Public Function CheckNull(sValue,cValue)
	CheckNull=ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue,cValue)
End Function
Public Function CheckIsNo(sValue,isValue,noValue)
	CheckIsNo=ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue,isValue,noValue)
End Function
Public Function CheckIsValue(cValue,tValue,isValue)
	CheckIsValue=ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue,tValue,isValue)
End Function
Public Function TitleSignIcon(tValue)
	TitleSignIcon=ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
End Function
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
''' Base64Encode, Base64Decode and the Unicode/ANSI helpers forward to the Base64 object under the
''' function component. Only strAnsi2Unicode takes its argument ByRef.
''' </summary>
Public Function Base64Encode(asContents)
	Base64Encode=ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
End Function
Public Function Base64Decode(asContents)
	Base64Decode=ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
End Function
Public Function strUnicodeLen(asContents)
	strUnicodeLen=ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
End Function
Public Function strUnicode2Ansi(asContents)
	strUnicode2Ansi=ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
End Function
Public Function strAnsi2Unicode(ByRef asContents)
	strAnsi2Unicode=ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
End Function
''' <summary>
''' Configuration values from here on are forwarded to ASPX_Inc_ConfigSetting. That instance is
''' created anew on every load, so reading these is only meaningful after
''' Sytavex_Net_InitIncludeFiles has run in the same request.
''' </summary>
Public Property sqlsetting()
	Get
		sqlsetting = ASPX_Inc_ConfigSetting.sqlsetting
	End Get
	Set
		ASPX_Inc_ConfigSetting.sqlsetting = Value
	End Set
	End Property
Public Property rssetting()
	Get
		rssetting = ASPX_Inc_ConfigSetting.rssetting
	End Get
	Set
		ASPX_Inc_ConfigSetting.rssetting = Value
	End Set
	End Property
Public Property cachesysdata()
	Get
		cachesysdata = ASPX_Inc_ConfigSetting.cachesysdata
	End Get
	Set
		ASPX_Inc_ConfigSetting.cachesysdata = Value
	End Set
	End Property
''' <summary>
''' Each template and setting accessor reads and writes one member of the config component, under
''' the same name.
''' </summary>
Public Property TemplateHtml()
	Get
		TemplateHtml = ASPX_Inc_ConfigSetting.TemplateHtml
	End Get
	Set
		ASPX_Inc_ConfigSetting.TemplateHtml = Value
	End Set
	End Property
Public Property FName()
	Get
		FName = ASPX_Inc_ConfigSetting.FName
	End Get
	Set
		ASPX_Inc_ConfigSetting.FName = Value
	End Set
	End Property
Public Property MainMenuID()
	Get
		MainMenuID = ASPX_Inc_ConfigSetting.MainMenuID
	End Get
	Set
		ASPX_Inc_ConfigSetting.MainMenuID = Value
	End Set
	End Property
Public Property SiteName()
	Get
		SiteName = ASPX_Inc_ConfigSetting.SiteName
	End Get
	Set
		ASPX_Inc_ConfigSetting.SiteName = Value
	End Set
	End Property
Public Property SiteIsClose()
	Get
		SiteIsClose = ASPX_Inc_ConfigSetting.SiteIsClose
	End Get
	Set
		ASPX_Inc_ConfigSetting.SiteIsClose = Value
	End Set
	End Property
Public Property CloseIntro()
	Get
		CloseIntro = ASPX_Inc_ConfigSetting.CloseIntro
	End Get
	Set
		ASPX_Inc_ConfigSetting.CloseIntro = Value
	End Set
	End Property
Public Property CompanyName()
	Get
		CompanyName = ASPX_Inc_ConfigSetting.CompanyName
	End Get
	Set
		ASPX_Inc_ConfigSetting.CompanyName = Value
	End Set
	End Property
Public Property CreatTime()
	Get
		CreatTime = ASPX_Inc_ConfigSetting.CreatTime
	End Get
	Set
		ASPX_Inc_ConfigSetting.CreatTime = Value
	End Set
	End Property
Public Property SiteICP()
	Get
		SiteICP = ASPX_Inc_ConfigSetting.SiteICP
	End Get
	Set
		ASPX_Inc_ConfigSetting.SiteICP = Value
	End Set
	End Property
Public Property AdminMail()
	Get
		AdminMail = ASPX_Inc_ConfigSetting.AdminMail
	End Get
	Set
		ASPX_Inc_ConfigSetting.AdminMail = Value
	End Set
	End Property
Public Property HtmlPath()
	Get
		HtmlPath = ASPX_Inc_ConfigSetting.HtmlPath
	End Get
	Set
		ASPX_Inc_ConfigSetting.HtmlPath = Value
	End Set
	End Property
Public Property FNExtName()
	Get
		FNExtName = ASPX_Inc_ConfigSetting.FNExtName
	End Get
	Set
		ASPX_Inc_ConfigSetting.FNExtName = Value
	End Set
	End Property
Public Property FNType()
	Get
		FNType = ASPX_Inc_ConfigSetting.FNType
	End Get
	Set
		ASPX_Inc_ConfigSetting.FNType = Value
	End Set
	End Property
Public Property ProFNType()
	Get
		ProFNType = ASPX_Inc_ConfigSetting.ProFNType
	End Get
	Set
		ASPX_Inc_ConfigSetting.ProFNType = Value
	End Set
	End Property
''' <summary>
''' The per-page values are forwarded as they stand. Any conversion to a number is left to the code
''' that reads them.
''' </summary>
Public Property PerPageInfo()
	Get
		PerPageInfo = ASPX_Inc_ConfigSetting.PerPageInfo
	End Get
	Set
		ASPX_Inc_ConfigSetting.PerPageInfo = Value
	End Set
	End Property
Public Property PerPagePic()
	Get
		PerPagePic = ASPX_Inc_ConfigSetting.PerPagePic
	End Get
	Set
		ASPX_Inc_ConfigSetting.PerPagePic = Value
	End Set
	End Property
Public Property PerPagePro()
	Get
		PerPagePro = ASPX_Inc_ConfigSetting.PerPagePro
	End Get
	Set
		ASPX_Inc_ConfigSetting.PerPagePro = Value
	End Set
	End Property
Public Property PerPageShop()
	Get
		PerPageShop = ASPX_Inc_ConfigSetting.PerPageShop
	End Get
	Set
		ASPX_Inc_ConfigSetting.PerPageShop = Value
	End Set
	End Property
Public Property PerPageDown()
	Get
		PerPageDown = ASPX_Inc_ConfigSetting.PerPageDown
	End Get
	Set
		ASPX_Inc_ConfigSetting.PerPageDown = Value
	End Set
	End Property
Public Property PerPageJob()
	Get
		PerPageJob = ASPX_Inc_ConfigSetting.PerPageJob
	End Get
	Set
		ASPX_Inc_ConfigSetting.PerPageJob = Value
	End Set
	End Property
Public Property NewIsClose()
	Get
		NewIsClose = ASPX_Inc_ConfigSetting.NewIsClose
	End Get
	Set
		ASPX_Inc_ConfigSetting.NewIsClose = Value
	End Set
	End Property
Public Property NewDays()
	Get
		NewDays = ASPX_Inc_ConfigSetting.NewDays
	End Get
	Set
		ASPX_Inc_ConfigSetting.NewDays = Value
	End Set
	End Property
Public Property SysSkinID()
	Get
		SysSkinID = ASPX_Inc_ConfigSetting.SysSkinID
	End Get
	Set
		ASPX_Inc_ConfigSetting.SysSkinID = Value
	End Set
	End Property
Public Property CateJobID()
	Get
		CateJobID = ASPX_Inc_ConfigSetting.CateJobID
	End Get
	Set
		ASPX_Inc_ConfigSetting.CateJobID = Value
	End Set
	End Property
Public Property IndexTitle()
	Get
		IndexTitle = ASPX_Inc_ConfigSetting.IndexTitle
	End Get
	Set
		ASPX_Inc_ConfigSetting.IndexTitle = Value
	End Set
	End Property
Public Property IndexFileName()
	Get
		IndexFileName = ASPX_Inc_ConfigSetting.IndexFileName
	End Get
	Set
		ASPX_Inc_ConfigSetting.IndexFileName = Value
	End Set
	End Property
Public Property IndexKeywords()
	Get
		IndexKeywords = ASPX_Inc_ConfigSetting.IndexKeywords
	End Get
	Set
		ASPX_Inc_ConfigSetting.IndexKeywords = Value
	End Set
	End Property
Public Property IndexDescription()
	Get
		IndexDescription = ASPX_Inc_ConfigSetting.IndexDescription
	End Get
	Set
		ASPX_Inc_ConfigSetting.IndexDescription = Value
	End Set
	End Property
Public Property SplitText()
	Get
		SplitText = ASPX_Inc_ConfigSetting.SplitText
	End Get
	Set
		ASPX_Inc_ConfigSetting.SplitText = Value
	End Set
	End Property
''' <summary>
''' rsskin and sqlskin forward to members of the config component with the same names, just as
''' rssetting and sqlsetting do.
''' </summary>
Public Property rsskin()
	Get
		rsskin = ASPX_Inc_ConfigSetting.rsskin
	End Get
	Set
		ASPX_Inc_ConfigSetting.rsskin = Value
	End Set
	End Property
Public Property sqlskin()
	Get
		sqlskin = ASPX_Inc_ConfigSetting.sqlskin
	End Get
	Set
		ASPX_Inc_ConfigSetting.sqlskin = Value
	End Set
	End Property
Public Property show_indextemplate()
	Get
		show_indextemplate = ASPX_Inc_ConfigSetting.show_indextemplate
	End Get
	Set
		ASPX_Inc_ConfigSetting.show_indextemplate = Value
	End Set
	End Property
Public Property show_cssjs()
	Get
		show_cssjs = ASPX_Inc_ConfigSetting.show_cssjs
	End Get
	Set
		ASPX_Inc_ConfigSetting.show_cssjs = Value
	End Set
	End Property
Public Property show_header()
	Get
		show_header = ASPX_Inc_ConfigSetting.show_header
	End Get
	Set
		ASPX_Inc_ConfigSetting.show_header = Value
	End Set
	End Property
Public Property show_bottom()
	Get
		show_bottom = ASPX_Inc_ConfigSetting.show_bottom
	End Get
	Set
		ASPX_Inc_ConfigSetting.show_bottom = Value
	End Set
	End Property
Public Property show_searchtemplate()
	Get
		show_searchtemplate = ASPX_Inc_ConfigSetting.show_searchtemplate
	End Get
	Set
		ASPX_Inc_ConfigSetting.show_searchtemplate = Value
	End Set
	End Property
Public Property show_sitemaptemplate()
	Get
		show_sitemaptemplate = ASPX_Inc_ConfigSetting.show_sitemaptemplate
	End Get
	Set
		ASPX_Inc_ConfigSetting.show_sitemaptemplate = Value
	End Set
	End Property
''' <summary>
''' Like every other config pass-through, this fails with a NullReferenceException when
''' ASPX_Inc_ConfigSetting is Nothing.
''' </summary>
Public Property dataskin()
	Get
		dataskin = ASPX_Inc_ConfigSetting.dataskin
	End Get
	Set
		ASPX_Inc_ConfigSetting.dataskin = Value
	End Set
	End Property
End Class
