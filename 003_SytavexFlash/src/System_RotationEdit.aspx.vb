' Runs an admin page that lists, adds, edits and deletes rows of the SytaVex_Rotation table, where
' each row holds a slide's type ("Image" or "Text") and its picture file or text. Page_Load makes
' the page the host object, builds three helper objects and initialises them, checks sign-in, then
' acts on the Result query value: "List" writes the table, and "Edit" shows the form or carries
' out Job=Save or Job=Del. The many properties and functions below only forward to the helpers,
' mostly the connection helper and its function and Base64 members, so they work only while the
' helpers exist. Database writes go through one parameterised ADO command, and every exit that
' answers with a message box unloads the helpers first.
Imports System
Imports System.Data.OleDb
Imports System.Web.HttpContext
Partial Public Class _System_RotationEdit 
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Untyped. Page_Load sets it to this page, and each helper receives it before its own
    ''' initialisation, so the helpers can reach back to the page.
    ''' </summary>
    Public Flash_Host_Class_Object
    ''' <summary>
    ''' ID, FlashText and FlashType carry the slide being saved or shown through the steps of
    ''' FlashEdit and into the form it writes.
    ''' </summary>
    Public Result,ID,FlashText,FlashType,SysRootDir,Str_Soft_Version
    '数据库
    Public SytavexConfig,IsDatabaseType,SiteDataAccess,DEF_SQLserver,DEF_SQLdatabase,DEF_SQLusername,DEF_SQLpassword
    '要访问管理页面权限的编号
    Public SystemVersionType,CompanyAdminName,CompanyAdminPurview     
    Public CompanyLoginSystem, CompanyAdminLoginCode,CompanyAdminLoginIP
    Public EnableSiteManageCode,SiteManageCode
    ''' <summary>
    ''' Created in Flash_InitIncludeFiles and set to Nothing in Flash_UnloadIncludeFiles. The
    ''' forwarding members below depend on these three helpers between those two calls.
    ''' </summary>
    Public ASPX_Include_Const As _Include_Const
    ''' <summary>
    ''' Conn and ConnStr come from this object, and so do all site settings and string helpers,
    ''' through its ASPX_Include_Function member.
    ''' </summary>
    Public ASPX_Include_ConnSiteData As _Include_ConnSiteData
    ''' <summary>
    ''' Supplies ReplaceBadChar and FoundOrBack to this page.
    ''' </summary>
    Public ASPX_System_CheckAdmin As _System_CheckAdmin
    '/*-- 以下是共有库函数 -- Start --*/ 
    Sub Flash_InitIncludeFiles()
        ' Each helper receives the host object before its own Flash_InitIncludeFiles runs.
        ' Page_Load sets Flash_Host_Class_Object before calling here, so no helper starts with it
        ' unset.
        ASPX_Include_Const=New _Include_Const()
        ASPX_Include_Const.Flash_Host_Class_Object=Flash_Host_Class_Object
        ASPX_Include_Const.Flash_InitIncludeFiles()
        ASPX_Include_ConnSiteData=New _Include_ConnSiteData()
        ASPX_Include_ConnSiteData.Flash_Host_Class_Object=Flash_Host_Class_Object
        ASPX_Include_ConnSiteData.Flash_InitIncludeFiles()
        ASPX_System_CheckAdmin=New _System_CheckAdmin()
        ASPX_System_CheckAdmin.Flash_Host_Class_Object=Flash_Host_Class_Object
        ASPX_System_CheckAdmin.Flash_InitIncludeFiles()
    End Sub
    Sub Flash_UnloadIncludeFiles()
        ' Releases the helpers in creation order. After this, any forwarding member such as Conn
        ' reaches a Nothing reference and raises a NullReferenceException, so no database work may
        ' follow.
        ASPX_Include_Const.Flash_UnloadIncludeFiles()
        ASPX_Include_Const=Nothing
        ASPX_Include_ConnSiteData.Flash_UnloadIncludeFiles()
        ASPX_Include_ConnSiteData=Nothing    
        ASPX_System_CheckAdmin.Flash_UnloadIncludeFiles()
        ASPX_System_CheckAdmin=Nothing
    End Sub
    '/*-- 以上是共有库函数 -- End --*/ 
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Must come before Flash_InitIncludeFiles, which copies this value into every helper.
        Flash_Host_Class_Object=Me
        Flash_InitIncludeFiles()
        ' The helpers have to exist before Flash_Page_Init calls their own Flash_Page_Init.
        Flash_Page_Init()
    End Sub
    '/*** 系统基本函数 - 不需要放在类模块内部 - begin ***/
    '*************************************************************************
    '*************************************************************************
    '// 初始化
    Sub Flash_Page_Init()
        ' The helpers' page initialisation runs before AppSysPass, so the sign-in check sees
        ' whatever the helpers have prepared.
        ASPX_Include_Const.Flash_Page_Init()
        ASPX_Include_ConnSiteData.Flash_Page_Init()
        ASPX_System_CheckAdmin.Flash_Page_Init()
        '/*============= Public Vars Definition - Start =============*/ 
        AppSysPass  ' 判断通过密码
        Result      = ""
        ' A Result other than "List" or "Edit", or no Result at all, writes nothing and goes
        ' straight to unloading.
        Select case Request.QueryString("Result")
        Case  "List"    
            ' FlashList returns the whole page as one string, which is written here in a single
            ' call.
            Response.Write(FlashList()) '// 显示、列表
        Case  "Edit"
            FlashEdit()         '// 修改
        End select
        ' Not reached when AppSysPass has ended the response through Error_Reponse.
        Flash_UnloadIncludeFiles()
    End Sub
    '*************************************************************************
    '============= Public Vars Definition - End =============
    Public Shared ReadOnly Property BASE_64_CHARACTERS As Object
        Get
            ' Returns the same 65-character string on every read. It is shared across instances
            ' and separate from sBASE_64_CHARACTERS, which forwards to the Base64 helper's own
            ' value.
            BASE_64_CHARACTERS = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz+/="
        End Get
    End Property
    '============= Connect Site Database - End =============
    Sub Error_Reponse(ErrStr)
        Response.Write(ErrStr)
        ' A message that starts with "false|0" is written and the page carries on. Any other
        ' message ends the response, and nothing after the call runs. For example, "Please sign in
        ' first." starts with "Please ", so the page stops there.
        IF Mid(ErrStr,1,7)="false|0" Then Exit Sub
        Response.End()
    End Sub
'*************************************************************************
'*************************************************************************
'// Page Class & ADO Class Definition - Start
Public Property Conn As Object
	Get
		' Forwards to the connection helper, so reads and writes work only between
		' Flash_InitIncludeFiles and Flash_UnloadIncludeFiles.
		Conn=ASPX_Include_ConnSiteData.Conn
	End Get
	Set(ByVal value As Object)
		ASPX_Include_ConnSiteData.Conn=value
	End Set
End Property
Public Property ConnStr As Object
	Get
		ConnStr=ASPX_Include_ConnSiteData.ConnStr
	End Get
	Set(ByVal value As Object)
		ASPX_Include_ConnSiteData.ConnStr=value
	End Set
End Property
Public Property SiteTitle As Object
	Get
		' The site settings from here down reach one level deeper, into the connection helper's
		' ASPX_Include_Function member. The page caches nothing, so every read returns the
		' helper's current value.
		SiteTitle=ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle
	End Get
	Set(ByVal value As Object)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle=value
	End Set
End Property
Public Property SiteUrl As Object
	Get
		SiteUrl=ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl
	End Get
	Set(ByVal value As Object)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl=value
	End Set
End Property
Public Property ComName As Object
	Get
		ComName=ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName
	End Get
	Set(ByVal value As Object)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName=value
	End Set
End Property
Public Property Address As Object
	Get
		Address=ASPX_Include_ConnSiteData.ASPX_Include_Function.Address
	End Get
	Set(ByVal value As Object)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.Address=value
	End Set
End Property
Public Property ZipCode As Object
	Get
		ZipCode=ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode
	End Get
	Set(ByVal value As Object)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode=value
	End Set
End Property
Public Property Telephone As Object
	Get
		Telephone=ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone
	End Get
	Set(ByVal value As Object)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone=value
	End Set
End Property
Public Property Fax As Object
	Get
		Fax=ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax
	End Get
	Set(ByVal value As Object)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax=value
	End Set
End Property
Public Property Email As Object
	Get
		Email=ASPX_Include_ConnSiteData.ASPX_Include_Function.Email
	End Get
	Set(ByVal value As Object)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.Email=value
	End Set
End Property
Public Property Keywords As Object
	Get
		Keywords=ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords
	End Get
	Set(ByVal value As Object)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords=value
	End Set
End Property
Public Property Descriptions As Object
	Get
		Descriptions=ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions
	End Get
	Set(ByVal value As Object)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions=value
	End Set
End Property
Public Property IcpNumber As Object
	Get
		IcpNumber=ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber
	End Get
	Set(ByVal value As Object)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber=value
	End Set
End Property
Public Property SiteDetail As Object
	Get
		SiteDetail=ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail
	End Get
	Set(ByVal value As Object)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail=value
	End Set
End Property
Public Property SiteJs As Object
	Get
		SiteJs=ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs
	End Get
	Set(ByVal value As Object)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs=value
	End Set
End Property
Public Property FlashMusic As Object
	Get
		FlashMusic=ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic
	End Get
	Set(ByVal value As Object)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic=value
	End Set
End Property
Public Property FlashSlideShow As Object
	Get
		FlashSlideShow=ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow
	End Get
	Set(ByVal value As Object)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow=value
	End Set
End Property
Public Property FlashLogo As Object
	Get
		FlashLogo=ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo
	End Get
	Set(ByVal value As Object)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo=value
	End Set
End Property
Public Property FlashVideoMain As Object
	Get
		FlashVideoMain=ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain
	End Get
	Set(ByVal value As Object)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain=value
	End Set
End Property
Public Property textBgColor As Object
	Get
		textBgColor=ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor
	End Get
	Set(ByVal value As Object)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor=value
	End Set
End Property
Public Property menuOverColor As Object
	Get
		menuOverColor=ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor
	End Get
	Set(ByVal value As Object)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor=value
	End Set
End Property
Public Property menuOutColor As Object
	Get
		menuOutColor=ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor
	End Get
	Set(ByVal value As Object)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor=value
	End Set
End Property
Public Property btnOverColor As Object
	Get
		btnOverColor=ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor
	End Get
	Set(ByVal value As Object)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor=value
	End Set
End Property
Public Property btnOutColor As Object
	Get
		btnOutColor=ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor
	End Get
	Set(ByVal value As Object)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor=value
	End Set
End Property
Public Property menuBgColor As Object
	Get
		menuBgColor=ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor
	End Get
	Set(ByVal value As Object)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor=value
	End Set
End Property
Public Property menuMainOverColor As Object
	Get
		menuMainOverColor=ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor
	End Get
	Set(ByVal value As Object)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor=value
	End Set
End Property
Public Property menuMainOutColor As Object
	Get
		menuMainOutColor=ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor
	End Get
	Set(ByVal value As Object)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor=value
	End Set
End Property
Public Property htmlBgColor As Object
	Get
		htmlBgColor=ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor
	End Get
	Set(ByVal value As Object)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor=value
	End Set
End Property
Public Property Copyright As Object
	Get
		Copyright=ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright
	End Get
	Set(ByVal value As Object)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright=value
	End Set
End Property
Public Property sBASE_64_CHARACTERS As Object
	Get
		' Reaches two levels down, into the Base64 helper held by the function helper.
		sBASE_64_CHARACTERS=ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS
	End Get
	Set(ByVal value As Object)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS=value
	End Set
End Property
Sub SiteInfo()
	ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteInfo()
End Sub
''' <summary>
''' These forwarders return the helper's result without change and add no checks of their own.
''' </summary>
Public Function CheckBadChar(byRef  strChar)
	CheckBadChar=ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckBadChar(strChar)
End Function
Public Function CheckFlashDomain()
	CheckFlashDomain=ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFlashDomain()
End Function
Public Function CheckFile(byRef FilePath)
	CheckFile=ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFile(FilePath)
End Function
Public Function ReadText(byRef Fileurl,byRef  Charset)
	ReadText=ASPX_Include_ConnSiteData.ASPX_Include_Function.ReadText(Fileurl,Charset)
End Function
Public Function Base64Encode(asContents)
	Base64Encode=ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Encode(asContents)
End Function
Public Function Base64Decode(asContents )
	Base64Decode=ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Decode(asContents)
End Function
Public Function strUnicodeLen(asContents)
	strUnicodeLen=ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicodeLen(asContents)
End Function
Public Function strUnicode2Ansi(asContents)
	strUnicode2Ansi=ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicode2Ansi(asContents)
End Function
Public Function strAnsi2Unicode(byRef  asContents)
	strAnsi2Unicode=ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strAnsi2Unicode(asContents)
End Function
''' <summary>
''' The only string helper that comes from the admin helper instead of the connection helper.
''' </summary>
Public Function ReplaceBadChar(byRef  strChar)
	ReplaceBadChar=ASPX_System_CheckAdmin.ReplaceBadChar(strChar)
End Function
'// Page Class & ADO Class Definition - End
'*************************************************************************
'*************************************************************************
    '// 管理员验证已通过(CheckAdmin 已填 CompanyAdminName), 否则结束
    Sub AppSysPass()
        ' Appending "" makes an unset (Nothing) name count as empty. A request without sign-in
        ' therefore gets the message, and the response ends there.
        If CompanyAdminName & "" = "" Then Error_Reponse("Please sign in first.")
    End Sub
    '// 轮换图片列表: 返回表格及添加链接
    Function FlashList()
        ' Builds the whole page as one string. Rows come in ascending ID order, and each row's
        ' Edit and Delete links carry that row's ID back to FlashEdit.
        Dim rs, Html
        Html = "<html><head>" & _Include_Const.Charsetutf8 & "<title>Rotation slides</title></head><body><h3>Rotation slides</h3><p><a href=""/System/RotationEdit.aspx?Result=Edit"">Add a slide</a></p>"
        Html = Html & "<table border=""1""><tr><th>ID</th><th>Type</th><th>Picture or text</th><th></th></tr>"
        ' The recordset class name comes from the constants helper.
        rs = CreateObject(_Include_Const.CE_RS)
        rs.Open("select * from SytaVex_Rotation order by ID", Conn, 1, 1)
        Do While Not rs.EOF
            ' Appending "" turns a null field into an empty string before HtmlEncode, and encoding
            ' stops stored text from being read as markup. The Delete link asks for confirmation
            ' in the browser before it is followed.
            Html = Html & "<tr><td>" & rs("ID") & "</td><td>" & Server.HtmlEncode(rs("FlashType") & "") & "</td><td>" & Server.HtmlEncode(rs("FlashText") & "") & "</td><td><a href=""/System/RotationEdit.aspx?Result=Edit&amp;ID=" & rs("ID") & """>Edit</a> <a href=""/System/RotationEdit.aspx?Result=Edit&amp;Job=Del&amp;ID=" & rs("ID") & """ onclick=""return confirm('Delete this slide?');"">Delete</a></td></tr>"
            rs.MoveNext()
        Loop
        ' An empty table still yields a page with only the header row.
        rs.Close()
        FlashList = Html & "</table></body></html>"
    End Function
    '// 轮换图片: 表单(有 ID 为修改, 否则添加); Job=Save 保存(须有图片文件或文字); Job=Del 删除
    Sub FlashEdit()
        Dim cmd, rs
        ' Val turns a missing or non-numeric ID into 0, which means a new slide; a leading number
        ' is kept, so "12abc" gives 12. Request searches the query string as well as the form, so
        ' the ID in the form's action address is found on Save.
        ID = Val(Request("ID") & "")
        ' One command serves whichever query runs. Parameters bind to the ? placeholders by
        ' position, so they must be appended in placeholder order.
        cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        Select Case Request("Job") & ""
            Case "Save"
                FlashText = Trim(Request.Form("FlashText") & "")
                ' Anything other than exactly "Text" is stored as "Image", so only those two
                ' values reach the table.
                FlashType = IIf(Request.Form("FlashType") & "" = "Text", "Text", "Image")
                ' The text is trimmed first, so blanks alone count as empty. The message names
                ' text or a file depending on the chosen type.
                If FlashText = "" Then
                    Flash_UnloadIncludeFiles()
                    Call New Sytavex.Web._Function().ReturnMsgBox(IIf(FlashType = "Text", "Enter the text of the slide.", "Enter the file of the picture."), "")
                End If
                ' ID 0 inserts a new row, and any other ID updates that row. Only the update has a
                ' third placeholder, which is why the id parameter below is appended only when ID
                ' is not 0. For example, ID=5 with type Text binds FlashText, "Text" and 5, in
                ' that order.
                cmd.CommandText = IIf(ID = 0, "insert into SytaVex_Rotation (FlashText,FlashType) values (?,?)", "update SytaVex_Rotation set FlashText=?,FlashType=? where ID=?")
                ' The size is the text's own length, so the value is passed whole. The type
                ' parameter's size of 10 fits both "Image" and "Text".
                cmd.Parameters.Append(cmd.CreateParameter("text", 203, 1, Len(FlashText), FlashText))
                cmd.Parameters.Append(cmd.CreateParameter("type", 202, 1, 10, FlashType))
                If ID <> 0 Then cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 0, ID))
                cmd.Execute()
                ' The helpers are released before the message box, which points the reply back to
                ' the list.
                Flash_UnloadIncludeFiles()
                Call New Sytavex.Web._Function().ReturnMsgBox("Saved.", "/System/RotationEdit.aspx?Result=List")
            Case "Del"
                cmd.CommandText = "delete from SytaVex_Rotation where ID=?"
                cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 0, ID))
                cmd.Execute()
                Flash_UnloadIncludeFiles()
                Call New Sytavex.Web._Function().ReturnMsgBox("Deleted.", "/System/RotationEdit.aspx?Result=List")
        End Select
        ' The form for a new slide starts with Image selected.
        FlashType = "Image"
        If ID <> 0 Then
            ' Runs only for an existing ID. The stored text and type replace the defaults, so the
            ' form shows the saved values.
            cmd.CommandText = "select * from SytaVex_Rotation where ID=?"
            cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 0, ID))
            ' FoundOrBack receives the executed result together with a not-found message and the
            ' list address, and the fields are read from what it returns.
            rs = ASPX_System_CheckAdmin.FoundOrBack(cmd.Execute(), "There is no such slide.", "/System/RotationEdit.aspx?Result=List")
            FlashText = rs("FlashText") : FlashType = rs("FlashType") & ""
            rs.Close()
        End If
        Response.Write("<html><head>" & _Include_Const.Charsetutf8 & "<title>Rotation slide</title></head><body><h3>" & IIf(ID = 0, "Add a slide", "Edit a slide") & "</h3>")
        ' Posts back with Job=Save and the same ID. A form opened for ID 0 therefore inserts a
        ' row, and one opened for an existing row updates it.
        Response.Write("<form method=""post"" action=""/System/RotationEdit.aspx?Result=Edit&amp;Job=Save&amp;ID=" & ID & """>")
        ' Image is listed first, so it stays selected unless the slide's type is "Text".
        Response.Write("<p>Type: <select name=""FlashType""><option value=""Image"">Image</option><option value=""Text""" & IIf(FlashType = "Text", " selected=""selected""", "") & ">Text</option></select></p>")
        ' The value is HtmlEncoded so that quotes in stored text cannot break out of the
        ' attribute.
        Response.Write("<p>Picture file or text: <input type=""text"" name=""FlashText"" size=""60"" value=""" & Server.HtmlEncode(FlashText & "") & """ /></p>")
        Response.Write("<p><input type=""submit"" value=""Save"" /> <a href=""/System/RotationEdit.aspx?Result=List"">Back to the list</a></p></form></body></html>")
    End Sub

End Class
