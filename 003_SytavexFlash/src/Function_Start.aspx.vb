' Renders an administrator list page. On load, the page registers itself as the host object,
' builds three helper objects and runs their page setup. It then reads every row of
' FlashCompanyAdmin in ID order and writes an HTML table with edit and delete links for each row.
' The many properties and functions here forward to the connection helper, the function helper
' nested inside it, that helper's Base64 helper, or the admin-check helper. They therefore work
' only between Flash_InitIncludeFiles and Flash_UnloadIncludeFiles, and the page releases the
' helpers as its last step.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Data.OleDb
Imports ADODB
Imports ADOX
Imports Microsoft.VisualBasic

Partial Public Class _System_AdminList
Inherits System.Web.UI.Page
''' <summary>
''' Holds the page itself once Page_Load runs; each helper receives this reference before its own
''' initialization, so it must be assigned first.
''' </summary>
Public Flash_Host_Class_Object
Public ASPX_Include_Const As _Include_Const
Public ASPX_Include_ConnSiteData As _Include_ConnSiteData
Public ASPX_System_CheckAdmin As _System_CheckAdmin
Public SysRootDir
Public Str_Soft_Version
Public SytavexConfig
Public IsDatabaseType
Public SiteDataAccess
Public DEF_SQLserver
Public DEF_SQLdatabase
Public DEF_SQLusername
Public DEF_SQLpassword
Public SystemVersionType
Public CompanyAdminName
Public CompanyAdminPurview
Public CompanyLoginSystem
Public CompanyAdminLoginCode
Public CompanyAdminLoginIP
Public EnableSiteManageCode
Public SiteManageCode
''' <summary>
''' Creates the helpers in a fixed order and hands each the host object before calling its
''' Flash_InitIncludeFiles, so a helper's init can already reach back to this page. The connection
''' helper carries the nested function and Base64 helpers that most members below reach through.
''' </summary>
Sub Flash_InitIncludeFiles()
ASPX_Include_Const = New _Include_Const
ASPX_Include_Const.Flash_Host_Class_Object = Flash_Host_Class_Object
Call ASPX_Include_Const.Flash_InitIncludeFiles()
ASPX_Include_ConnSiteData = New _Include_ConnSiteData
ASPX_Include_ConnSiteData.Flash_Host_Class_Object = Flash_Host_Class_Object
Call ASPX_Include_ConnSiteData.Flash_InitIncludeFiles()
ASPX_System_CheckAdmin = New _System_CheckAdmin
ASPX_System_CheckAdmin.Flash_Host_Class_Object = Flash_Host_Class_Object
Call ASPX_System_CheckAdmin.Flash_InitIncludeFiles()
End Sub
''' <summary>
''' Releases the helpers in the order they were created and sets each reference to Nothing; after
''' this, any forwarding property or function on this page fails with a null reference.
''' </summary>
Sub Flash_UnloadIncludeFiles()
Call ASPX_Include_Const.Flash_UnloadIncludeFiles()
ASPX_Include_Const = Nothing
Call ASPX_Include_ConnSiteData.Flash_UnloadIncludeFiles()
ASPX_Include_ConnSiteData = Nothing
Call ASPX_System_CheckAdmin.Flash_UnloadIncludeFiles()
ASPX_System_CheckAdmin = Nothing
End Sub
''' <summary>
''' Order matters: the host is assigned before init, and init runs before Flash_Page_Init, which
''' uses Conn and the helpers.
''' </summary>
Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
Flash_Host_Class_Object = Me
Call Flash_InitIncludeFiles
Call Flash_Page_Init
End Sub
''' <summary>
''' Shared and fixed, so unlike sBASE_64_CHARACTERS it never reads or changes the Base64 helper's
''' value.
''' </summary>
Public Shared ReadOnly Property BASE_64_CHARACTERS()
Get
BASE_64_CHARACTERS = ""
End Get
End Property
''' <summary>
''' Conn and ConnStr pass straight through to the connection helper, so setting them here changes
''' the helper's own value rather than a copy on the page.
''' </summary>
Public Property [Conn]()
Get
[Conn] = ASPX_Include_ConnSiteData.[Conn] 
End Get
Set(value)
ASPX_Include_ConnSiteData.[Conn] = value
End Set
End Property
Public Property [ConnStr]()
Get
[ConnStr] = ASPX_Include_ConnSiteData.[ConnStr] 
End Get
Set(value)
ASPX_Include_ConnSiteData.[ConnStr] = value
End Set
End Property
''' <summary>
''' This and the following site-setting properties read and write the function helper nested in the
''' connection helper; the page stores none of these values itself.
''' </summary>
Public Property [SiteTitle]()
Get
[SiteTitle] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[SiteTitle] 
End Get
Set(value)
ASPX_Include_ConnSiteData.ASPX_Include_Function.[SiteTitle] = value
End Set
End Property
Public Property [SiteUrl]()
Get
[SiteUrl] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[SiteUrl] 
End Get
Set(value)
ASPX_Include_ConnSiteData.ASPX_Include_Function.[SiteUrl] = value
End Set
End Property
Public Property [ComName]()
Get
[ComName] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[ComName] 
End Get
Set(value)
ASPX_Include_ConnSiteData.ASPX_Include_Function.[ComName] = value
End Set
End Property
Public Property [Address]()
Get
[Address] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[Address] 
End Get
Set(value)
ASPX_Include_ConnSiteData.ASPX_Include_Function.[Address] = value
End Set
End Property
Public Property [ZipCode]()
Get
[ZipCode] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[ZipCode] 
End Get
Set(value)
ASPX_Include_ConnSiteData.ASPX_Include_Function.[ZipCode] = value
End Set
End Property
Public Property [Telephone]()
Get
[Telephone] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[Telephone] 
End Get
Set(value)
ASPX_Include_ConnSiteData.ASPX_Include_Function.[Telephone] = value
End Set
End Property
Public Property [Fax]()
Get
[Fax] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[Fax] 
End Get
Set(value)
ASPX_Include_ConnSiteData.ASPX_Include_Function.[Fax] = value
End Set
End Property
Public Property [Email]()
Get
[Email] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[Email] 
End Get
Set(value)
ASPX_Include_ConnSiteData.ASPX_Include_Function.[Email] = value
End Set
End Property
Public Property [Keywords]()
Get
[Keywords] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[Keywords] 
End Get
Set(value)
ASPX_Include_ConnSiteData.ASPX_Include_Function.[Keywords] = value
End Set
End Property
Public Property [Descriptions]()
Get
[Descriptions] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[Descriptions] 
End Get
Set(value)
ASPX_Include_ConnSiteData.ASPX_Include_Function.[Descriptions] = value
End Set
End Property
Public Property [IcpNumber]()
Get
[IcpNumber] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[IcpNumber] 
End Get
Set(value)
ASPX_Include_ConnSiteData.ASPX_Include_Function.[IcpNumber] = value
End Set
End Property
Public Property [SiteDetail]()
Get
[SiteDetail] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[SiteDetail] 
End Get
Set(value)
ASPX_Include_ConnSiteData.ASPX_Include_Function.[SiteDetail] = value
End Set
End Property
Public Property [SiteJs]()
Get
[SiteJs] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[SiteJs] 
End Get
Set(value)
ASPX_Include_ConnSiteData.ASPX_Include_Function.[SiteJs] = value
End Set
End Property
Public Property [FlashMusic]()
Get
[FlashMusic] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[FlashMusic] 
End Get
Set(value)
ASPX_Include_ConnSiteData.ASPX_Include_Function.[FlashMusic] = value
End Set
End Property
Public Property [FlashSlideShow]()
Get
[FlashSlideShow] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[FlashSlideShow] 
End Get
Set(value)
ASPX_Include_ConnSiteData.ASPX_Include_Function.[FlashSlideShow] = value
End Set
End Property
Public Property [FlashLogo]()
Get
[FlashLogo] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[FlashLogo] 
End Get
Set(value)
ASPX_Include_ConnSiteData.ASPX_Include_Function.[FlashLogo] = value
End Set
End Property
Public Property [FlashVideoMain]()
Get
[FlashVideoMain] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[FlashVideoMain] 
End Get
Set(value)
ASPX_Include_ConnSiteData.ASPX_Include_Function.[FlashVideoMain] = value
End Set
End Property
Public Property [textBgColor]()
Get
[textBgColor] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[textBgColor] 
End Get
Set(value)
ASPX_Include_ConnSiteData.ASPX_Include_Function.[textBgColor] = value
End Set
End Property
Public Property [menuOverColor]()
Get
[menuOverColor] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[menuOverColor] 
End Get
Set(value)
ASPX_Include_ConnSiteData.ASPX_Include_Function.[menuOverColor] = value
End Set
End Property
Public Property [menuOutColor]()
Get
[menuOutColor] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[menuOutColor] 
End Get
Set(value)
ASPX_Include_ConnSiteData.ASPX_Include_Function.[menuOutColor] = value
End Set
End Property
Public Property [btnOverColor]()
Get
[btnOverColor] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[btnOverColor] 
End Get
Set(value)
ASPX_Include_ConnSiteData.ASPX_Include_Function.[btnOverColor] = value
End Set
End Property
Public Property [btnOutColor]()
Get
[btnOutColor] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[btnOutColor] 
End Get
Set(value)
ASPX_Include_ConnSiteData.ASPX_Include_Function.[btnOutColor] = value
End Set
End Property
Public Property [menuBgColor]()
Get
[menuBgColor] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[menuBgColor] 
End Get
Set(value)
ASPX_Include_ConnSiteData.ASPX_Include_Function.[menuBgColor] = value
End Set
End Property
Public Property [menuMainOverColor]()
Get
[menuMainOverColor] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[menuMainOverColor] 
End Get
Set(value)
ASPX_Include_ConnSiteData.ASPX_Include_Function.[menuMainOverColor] = value
End Set
End Property
Public Property [menuMainOutColor]()
Get
[menuMainOutColor] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[menuMainOutColor] 
End Get
Set(value)
ASPX_Include_ConnSiteData.ASPX_Include_Function.[menuMainOutColor] = value
End Set
End Property
Public Property [htmlBgColor]()
Get
[htmlBgColor] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[htmlBgColor] 
End Get
Set(value)
ASPX_Include_ConnSiteData.ASPX_Include_Function.[htmlBgColor] = value
End Set
End Property
Public Property [Copyright]()
Get
[Copyright] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[Copyright] 
End Get
Set(value)
ASPX_Include_ConnSiteData.ASPX_Include_Function.[Copyright] = value
End Set
End Property
''' <summary>
''' Reaches one level deeper than the site settings, into the Base64 helper inside the function
''' helper.
''' </summary>
Public Property [sBASE_64_CHARACTERS]()
Get
[sBASE_64_CHARACTERS] = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.[sBASE_64_CHARACTERS] 
End Get
Set(value)
ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.[sBASE_64_CHARACTERS] = value
End Set
End Property
''' <summary>
''' Runs the function helper's SiteInfo; any values it loads are then visible through the forwarding
''' properties above.
''' </summary>
Public Sub SiteInfo()
call ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteInfo()
End Sub
''' <summary>
''' ByRef is kept when forwarding, so if the helper changes strChar, the caller's variable changes
''' too.
''' </summary>
Public Function CheckBadChar(ByRef strChar)
CheckBadChar = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckBadChar(strChar)
End Function
Public Function CheckFlashDomain()
CheckFlashDomain = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFlashDomain()
End Function
Public Function CheckFile(ByRef FilePath)
CheckFile = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFile(FilePath)
End Function
''' <summary>
''' Both arguments are forwarded ByRef, so changes the helper makes to Fileurl or Charset reach the
''' caller.
''' </summary>
Public Function ReadText(ByRef Fileurl, ByRef Charset)
ReadText = ASPX_Include_ConnSiteData.ASPX_Include_Function.ReadText(Fileurl, Charset)
End Function
Public Function Base64Encode(asContents)
Base64Encode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Encode(asContents)
End Function
Public Function Base64Decode(asContents)
Base64Decode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Decode(asContents)
End Function
Public Function strUnicodeLen(asContents)
strUnicodeLen = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicodeLen(asContents)
End Function
Public Function strUnicode2Ansi(asContents)
strUnicode2Ansi = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicode2Ansi(asContents)
End Function
Public Function strAnsi2Unicode(ByRef asContents)
strAnsi2Unicode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strAnsi2Unicode(asContents)
End Function
''' <summary>
''' Unlike the other checks, this goes to the admin-check helper rather than the function helper.
''' </summary>
Public Function ReplaceBadChar(ByRef strChar)
ReplaceBadChar = ASPX_System_CheckAdmin.ReplaceBadChar(strChar)
End Function
'管理员列表: 名称、权限、备注、是否在用、登录次数及最近一次登录, 每项可修改或删除
Sub Flash_Page_Init()
' Untyped, so the recordset's members are resolved at run time.
Dim rs
' Helper page setup runs before the query: the constant helper first, then the admin check.
ASPX_Include_Const.Flash_Page_Init()
ASPX_System_CheckAdmin.Flash_Page_Init()
' Created by late binding from the class name held in CE_RS.
rs = CreateObject(_Include_Const.CE_RS)
' Reads all columns of every administrator row in ID order over the shared Conn; an empty table
' yields only the header row written below.
rs.Open("select * from FlashCompanyAdmin order by ID", Conn, 1, 1)
' Writes the page head, the title and a link to the edit page with no ID for adding a new
' administrator.
Response.Write("<html><head>" & _Include_Const.Charsetutf8 & "<title>Administrators</title></head><body><h3>Administrators</h3><p><a href=""/System/AdminEdit.aspx"">Add an administrator</a></p>")
Response.Write("<table border=""1""><tr><th>ID</th><th>Name</th><th>Purview</th><th>Note</th><th>Working</th><th>Sign-ins</th><th>Last sign-in</th><th>Last IP</th><th></th></tr>")
Do While Not rs.EOF
' Appending "" turns a null column into an empty string before HtmlEncode, so the stored text
' columns (name, purview, note) render blank instead of failing.
Response.Write("<tr><td>" & rs("ID") & "</td><td>" & Server.HtmlEncode(rs("CompanyAdminName") & "") & "</td><td>" & Server.HtmlEncode(rs("CompanyAdminPurview") & "") & "</td><td>" & Server.HtmlEncode(rs("CompanyAdminExplain") & "") & "</td>")
' Val of the value plus "" maps null or empty to 0, so such rows show No; for example, "1" or "-1"
' give a nonzero number and show Yes.
Response.Write("<td>" & IIf(Val(rs("CompanyAdminWorking") & "") <> 0, "Yes", "No") & "</td><td>" & rs("CompanyLoginSystem") & "</td><td>" & rs("CompanyAdminLoginTime") & "</td><td>" & Server.HtmlEncode(rs("CompanyAdminLoginIP") & "") & "</td>")
' Both links carry the row ID; the delete link adds Action=Del, written with &amp; inside the
' attribute, and returning false from the confirm dialog cancels the navigation.
Response.Write("<td><a href=""/System/AdminEdit.aspx?ID=" & rs("ID") & """>Edit</a> <a href=""/System/AdminEdit.aspx?Action=Del&amp;ID=" & rs("ID") & """ onclick=""return confirm('Delete this administrator?');"">Delete</a></td></tr>")
' Advancing here is what lets the loop reach EOF and end.
rs.MoveNext()
Loop
' Closed before the closing markup and the helper release.
rs.Close()
Response.Write("</table></body></html>")
' Last step: once the helpers are released, Conn and the other forwarders are unusable for the
' rest of the request.
Flash_UnloadIncludeFiles()
End Sub

End Class
