' Renders an admin page that lists about pages as an HTML table, indenting each title by a depth
' worked out from the row's SortPath. Page_Load makes the page its own host object, creates three
' helper objects and then runs Flash_Page_Init. That method initialises two of the helpers,
' streams the table from a recordset opened on Conn, and finally unloads all helpers. Most members
' are forwarding properties and functions, so the page exposes state held in the site-data helper,
' its nested function helper and that helper's Base64 helper. Forwarding members work only while
' the helpers exist, that is between Flash_InitIncludeFiles and Flash_UnloadIncludeFiles.
Imports System.Security.Cryptography
Partial Public Class _System_AboutList
Inherits System.Web.UI.Page
''' <summary>
''' These fields are declared without a type, so they hold Object values. Flash_Host_Class_Object is
''' set to the page itself in Page_Load and handed to each helper.
''' </summary>
Public Flash_Host_Class_Object,Flash_Action,SysRootDir,Str_Soft_Version,SytavexConfig,IsDatabaseType
Public SiteDataAccess,DEF_SQLserver,DEF_SQLdatabase,DEF_SQLusername,DEF_SQLpassword,SystemVersionType
Public CompanyAdminName,CompanyAdminPurview,CompanyLoginSystem,CompanyAdminLoginCode,CompanyAdminLoginIP
Public EnableSiteManageCode,SiteManageCode
''' <summary>
''' Helper instances live from Flash_InitIncludeFiles until Flash_UnloadIncludeFiles sets them back
''' to Nothing. Every forwarding member below dereferences one of them.
''' </summary>
Public ASPX_Include_Const as _Include_Const
Public ASPX_Include_ConnSiteData as _Include_ConnSiteData
Public ASPX_System_CheckAdmin as _System_CheckAdmin
''' <summary>
''' Helpers are built in a fixed order: constants, then site data, then admin check. Each helper
''' receives the host before its own Flash_InitIncludeFiles call, so that call already runs with the
''' page set.
''' </summary>
Sub Flash_InitIncludeFiles
 ASPX_Include_Const = New _Include_Const
 ASPX_Include_Const.Flash_Host_Class_Object = Flash_Host_Class_Object
 ASPX_Include_Const.Flash_InitIncludeFiles()
 ASPX_Include_ConnSiteData = New _Include_ConnSiteData
 ASPX_Include_ConnSiteData.Flash_Host_Class_Object = Flash_Host_Class_Object
 ASPX_Include_ConnSiteData.Flash_InitIncludeFiles()
 ASPX_System_CheckAdmin = New _System_CheckAdmin
 ASPX_System_CheckAdmin.Flash_Host_Class_Object = Flash_Host_Class_Object
 ASPX_System_CheckAdmin.Flash_InitIncludeFiles()
End Sub
''' <summary>
''' Each helper is unloaded and then dropped. Calling this twice, or before Flash_InitIncludeFiles,
''' dereferences Nothing and raises a NullReferenceException.
''' </summary>
Sub Flash_UnloadIncludeFiles
 ASPX_Include_Const.Flash_UnloadIncludeFiles()
 ASPX_Include_Const = Nothing
 ASPX_Include_ConnSiteData.Flash_UnloadIncludeFiles()
 ASPX_Include_ConnSiteData = Nothing
 ASPX_System_CheckAdmin.Flash_UnloadIncludeFiles()
 ASPX_System_CheckAdmin = Nothing
End Sub
''' <summary>
''' The host must be assigned before the helpers are created, because they copy it during creation.
''' The helpers must exist before Flash_Page_Init, which uses them and Conn.
''' </summary>
Protected Sub Page_Load(Byval sender as System.Object,Byval e as System.EventArgs) Handles Me.Load
 Flash_Host_Class_Object = Me
 Call Flash_InitIncludeFiles()
 Call Flash_Page_Init()
End Sub
''' <summary>
''' This property reads a shared member of _Include_Const, so it needs no page instance and works
''' even before any helper is created.
''' </summary>
Public Shared ReadOnly Property BASE_64_CHARACTERS
 Get
  BASE_64_CHARACTERS = _Include_Const.BASE_64_CHARACTERS
 End Get
End Property
''' <summary>
''' The connection is held in the site-data helper rather than the page. Flash_Page_Init opens its
''' recordset on this value, so it is only usable while that helper is loaded.
''' </summary>
Public Property [Conn]
 Get
  [Conn] = ASPX_Include_ConnSiteData.[Conn]
 End Get
 Set(Value)
  ASPX_Include_ConnSiteData.[Conn] = Value
 End Set
End Property
Public Property [ConnStr]
 Get
  [ConnStr] = ASPX_Include_ConnSiteData.[ConnStr]
 End Get
 Set(Value)
  ASPX_Include_ConnSiteData.[ConnStr] = Value
 End Set
End Property
''' <summary>
''' This and the similar properties that follow pass both get and set two levels down, to the
''' function helper inside the site-data helper. A value set here is stored in that helper and is
''' visible to anything else reading it there.
''' </summary>
Public Property [SiteTitle]
 Get
  [SiteTitle] = ASPX_Include_ConnSiteData.[ASPX_Include_Function].[SiteTitle]
 End Get
 Set(Value)
  ASPX_Include_ConnSiteData.[ASPX_Include_Function].[SiteTitle]=Value
 End Set
End Property
Public Property [SiteUrl]
 Get
  [SiteUrl] = ASPX_Include_ConnSiteData.[ASPX_Include_Function].[SiteUrl]
 End Get
 Set(Value)
  ASPX_Include_ConnSiteData.[ASPX_Include_Function].[SiteUrl]=Value
 End Set
End Property
Public Property [ComName]
 Get
  [ComName] = ASPX_Include_ConnSiteData.[ASPX_Include_Function].[ComName]
 End Get
 Set(Value)
  ASPX_Include_ConnSiteData.[ASPX_Include_Function].[ComName]=Value
 End Set
End Property
Public Property [Address]
 Get
  [Address] = ASPX_Include_ConnSiteData.[ASPX_Include_Function].[Address]
 End Get
 Set(Value)
  ASPX_Include_ConnSiteData.[ASPX_Include_Function].[Address]=Value
 End Set
End Property
Public Property [ZipCode]
 Get
  [ZipCode] = ASPX_Include_ConnSiteData.[ASPX_Include_Function].[ZipCode]
 End Get
 Set(Value)
  ASPX_Include_ConnSiteData.[ASPX_Include_Function].[ZipCode]=Value
 End Set
End Property
Public Property [Telephone]
 Get
  [Telephone] = ASPX_Include_ConnSiteData.[ASPX_Include_Function].[Telephone]
 End Get
 Set(Value)
  ASPX_Include_ConnSiteData.[ASPX_Include_Function].[Telephone]=Value
 End Set
End Property
Public Property [Fax]
 Get
  [Fax] = ASPX_Include_ConnSiteData.[ASPX_Include_Function].[Fax]
 End Get
 Set(Value)
  ASPX_Include_ConnSiteData.[ASPX_Include_Function].[Fax]=Value
 End Set
End Property
Public Property [Email]
 Get
  [Email] = ASPX_Include_ConnSiteData.[ASPX_Include_Function].[Email]
 End Get
 Set(Value)
  ASPX_Include_ConnSiteData.[ASPX_Include_Function].[Email]=Value
 End Set
End Property
Public Property [Keywords]
 Get
  [Keywords] = ASPX_Include_ConnSiteData.[ASPX_Include_Function].[Keywords]
 End Get
 Set(Value)
  ASPX_Include_ConnSiteData.[ASPX_Include_Function].[Keywords]=Value
 End Set
End Property
Public Property [Descriptions]
 Get
  [Descriptions] = ASPX_Include_ConnSiteData.[ASPX_Include_Function].[Descriptions]
 End Get
 Set(Value)
  ASPX_Include_ConnSiteData.[ASPX_Include_Function].[Descriptions]=Value
 End Set
End Property
Public Property [IcpNumber]
 Get
  [IcpNumber] = ASPX_Include_ConnSiteData.[ASPX_Include_Function].[IcpNumber]
 End Get
 Set(Value)
  ASPX_Include_ConnSiteData.[ASPX_Include_Function].[IcpNumber]=Value
 End Set
End Property
Public Property [SiteDetail]
 Get
  [SiteDetail] = ASPX_Include_ConnSiteData.[ASPX_Include_Function].[SiteDetail]
 End Get
 Set(Value)
  ASPX_Include_ConnSiteData.[ASPX_Include_Function].[SiteDetail]=Value
 End Set
End Property
Public Property [SiteJs]
 Get
  [SiteJs] = ASPX_Include_ConnSiteData.[ASPX_Include_Function].[SiteJs]
 End Get
 Set(Value)
  ASPX_Include_ConnSiteData.[ASPX_Include_Function].[SiteJs]=Value
 End Set
End Property
Public Property [FlashMusic]
 Get
  [FlashMusic] = ASPX_Include_ConnSiteData.[ASPX_Include_Function].[FlashMusic]
 End Get
 Set(Value)
  ASPX_Include_ConnSiteData.[ASPX_Include_Function].[FlashMusic]=Value
 End Set
End Property
Public Property [FlashSlideShow]
 Get
  [FlashSlideShow] = ASPX_Include_ConnSiteData.[ASPX_Include_Function].[FlashSlideShow]
 End Get
 Set(Value)
  ASPX_Include_ConnSiteData.[ASPX_Include_Function].[FlashSlideShow]=Value
 End Set
End Property
Public Property [FlashLogo]
 Get
  [FlashLogo] = ASPX_Include_ConnSiteData.[ASPX_Include_Function].[FlashLogo]
 End Get
 Set(Value)
  ASPX_Include_ConnSiteData.[ASPX_Include_Function].[FlashLogo]=Value
 End Set
End Property
Public Property [FlashVideoMain]
 Get
  [FlashVideoMain] = ASPX_Include_ConnSiteData.[ASPX_Include_Function].[FlashVideoMain]
 End Get
 Set(Value)
  ASPX_Include_ConnSiteData.[ASPX_Include_Function].[FlashVideoMain]=Value
 End Set
End Property
Public Property [textBgColor]
 Get
  [textBgColor] = ASPX_Include_ConnSiteData.[ASPX_Include_Function].[textBgColor]
 End Get
 Set(Value)
  ASPX_Include_ConnSiteData.[ASPX_Include_Function].[textBgColor]=Value
 End Set
End Property
Public Property [menuOverColor]
 Get
  [menuOverColor] = ASPX_Include_ConnSiteData.[ASPX_Include_Function].[menuOverColor]
 End Get
 Set(Value)
  ASPX_Include_ConnSiteData.[ASPX_Include_Function].[menuOverColor]=Value
 End Set
End Property
Public Property [menuOutColor]
 Get
  [menuOutColor] = ASPX_Include_ConnSiteData.[ASPX_Include_Function].[menuOutColor]
 End Get
 Set(Value)
  ASPX_Include_ConnSiteData.[ASPX_Include_Function].[menuOutColor]=Value
 End Set
End Property
Public Property [btnOverColor]
 Get
  [btnOverColor] = ASPX_Include_ConnSiteData.[ASPX_Include_Function].[btnOverColor]
 End Get
 Set(Value)
  ASPX_Include_ConnSiteData.[ASPX_Include_Function].[btnOverColor]=Value
 End Set
End Property
Public Property [btnOutColor]
 Get
  [btnOutColor] = ASPX_Include_ConnSiteData.[ASPX_Include_Function].[btnOutColor]
 End Get
 Set(Value)
  ASPX_Include_ConnSiteData.[ASPX_Include_Function].[btnOutColor]=Value
 End Set
End Property
Public Property [menuBgColor]
 Get
  [menuBgColor] = ASPX_Include_ConnSiteData.[ASPX_Include_Function].[menuBgColor]
 End Get
 Set(Value)
  ASPX_Include_ConnSiteData.[ASPX_Include_Function].[menuBgColor]=Value
 End Set
End Property
Public Property [menuMainOverColor]
 Get
  [menuMainOverColor] = ASPX_Include_ConnSiteData.[ASPX_Include_Function].[menuMainOverColor]
 End Get
 Set(Value)
  ASPX_Include_ConnSiteData.[ASPX_Include_Function].[menuMainOverColor]=Value
 End Set
End Property
Public Property [menuMainOutColor]
 Get
  [menuMainOutColor] = ASPX_Include_ConnSiteData.[ASPX_Include_Function].[menuMainOutColor]
 End Get
 Set(Value)
  ASPX_Include_ConnSiteData.[ASPX_Include_Function].[menuMainOutColor]=Value
 End Set
End Property
Public Property [htmlBgColor]
 Get
  [htmlBgColor] = ASPX_Include_ConnSiteData.[ASPX_Include_Function].[htmlBgColor]
 End Get
 Set(Value)
  ASPX_Include_ConnSiteData.[ASPX_Include_Function].[htmlBgColor]=Value
 End Set
End Property
Public Property [Copyright]
 Get
  [Copyright] = ASPX_Include_ConnSiteData.[ASPX_Include_Function].[Copyright]
 End Get
 Set(Value)
  ASPX_Include_ConnSiteData.[ASPX_Include_Function].[Copyright]=Value
 End Set
End Property
''' <summary>
''' The alphabet is reached three levels down, in the Base64 helper owned by the function helper, so
''' setting it changes what that helper's encode and decode calls see.
''' </summary>
Public Property [sBASE_64_CHARACTERS]
 Get
  [sBASE_64_CHARACTERS] = ASPX_Include_ConnSiteData.[ASPX_Include_Function].[ASPX_Include_Base64].[sBASE_64_CHARACTERS]
 End Get
 Set(Value)
  ASPX_Include_ConnSiteData.[ASPX_Include_Function].[ASPX_Include_Base64].[sBASE_64_CHARACTERS]=Value
 End Set
End Property
''' <summary>
''' Runs the function helper's SiteInfo. Any site fields it fills become readable through the
''' forwarding properties above.
''' </summary>
Public Sub [SiteInfo]()
 ASPX_Include_ConnSiteData.[ASPX_Include_Function].[SiteInfo]()
End Sub
''' <summary>
''' Because strChar is taken ByRef and passed straight on, any change the helper makes to a ByRef
''' parameter reaches the caller's variable.
''' </summary>
Public Function [CheckBadChar](Byref strChar)
 [CheckBadChar] = ASPX_Include_ConnSiteData.[ASPX_Include_Function].[CheckBadChar](strChar)
End Function
Public Function [CheckFlashDomain]()
 [CheckFlashDomain] = ASPX_Include_ConnSiteData.[ASPX_Include_Function].[CheckFlashDomain]()
End Function
Public Function [CheckFile](Byref FilePath)
 [CheckFile] = ASPX_Include_ConnSiteData.[ASPX_Include_Function].[CheckFile](FilePath)
End Function
Public Function [ReadText](Byref Fileurl, Byref Charset)
 [ReadText] = ASPX_Include_ConnSiteData.[ASPX_Include_Function].[ReadText](Fileurl, Charset)
End Function
Public Function [Base64Encode](asContents)
 [Base64Encode] = ASPX_Include_ConnSiteData.[ASPX_Include_Function].[ASPX_Include_Base64].[Base64Encode](asContents)
End Function
Public Function [Base64Decode](asContents)
 [Base64Decode] = ASPX_Include_ConnSiteData.[ASPX_Include_Function].[ASPX_Include_Base64].[Base64Decode](asContents)
End Function
Public Function [strUnicodeLen](asContents)
 [strUnicodeLen] = ASPX_Include_ConnSiteData.[ASPX_Include_Function].[ASPX_Include_Base64].[strUnicodeLen](asContents)
End Function
Public Function [strUnicode2Ansi](asContents)
 [strUnicode2Ansi] = ASPX_Include_ConnSiteData.[ASPX_Include_Function].[ASPX_Include_Base64].[strUnicode2Ansi](asContents)
End Function
''' <summary>
''' asContents is ByRef here, unlike in the neighbouring Base64 forwards, so changes made by the
''' helper can flow back to the caller.
''' </summary>
Public Function [strAnsi2Unicode](Byref asContents)
 [strAnsi2Unicode] = ASPX_Include_ConnSiteData.[ASPX_Include_Function].[ASPX_Include_Base64].[strAnsi2Unicode](asContents)
End Function
''' <summary>
''' Unlike the other forwards, this one goes to the admin-check helper, not the site-data helper.
''' </summary>
Public Function [ReplaceBadChar](Byref strChar)
 [ReplaceBadChar] = ASPX_System_CheckAdmin.[ReplaceBadChar](strChar)
End Function
'关于我们页面列表: 按 SortPath 列成树, 每页可修改、删除(连同下级页面)
Public Sub Flash_Page_Init()
 ' rs and Depth are untyped, so every recordset call below is resolved at run time.
 Dim rs, Depth
 ' The constants helper is initialised before the admin-check helper, and both run before any HTML
 ' is written.
 ASPX_Include_Const.Flash_Page_Init()
 ASPX_System_CheckAdmin.Flash_Page_Init()
 ' The charset markup comes from a shared constant and is placed inside head ahead of the title.
 Response.Write("<html><head>" & _Include_Const.Charsetutf8 & "<title>About pages</title></head><body><h3>About pages</h3><p><a href=""/System/AboutEdit.aspx"">Add an about page</a></p>")
 Response.Write("<table border=""1""><tr><th>ID</th><th>Title</th><th>Updated</th><th></th></tr>")
 ' The recordset is created as a COM object whose ProgID is held in _Include_Const.CE_RS.
 rs = CreateObject(_Include_Const.CE_RS)
 ' Ordering by SortPath as text is what puts the rows in tree order; the indentation below depends
 ' on that order.
 rs.Open("select ID,AboutName,SortPath,UpdateTime from SytaVex_About order by SortPath", Conn, 1, 1)
 Do While Not rs.EOF
  ' Depth is the number of commas in SortPath minus two. For example, "0,3," splits into three
  ' parts, giving UBound 2 and Depth 0, while "0,3,7," gives UBound 3 and Depth 1. Appending ""
  ' turns a null into an empty string, but SortPath needs at least two commas for Depth to be zero
  ' or more.
  Depth = UBound(Split(rs("SortPath") & "", ",")) - 2
  ' Each level adds two dashes before the title, and the title is HTML-encoded after & "" converts
  ' nulls. Edit and delete both link to AboutEdit.aspx with the row's ID. Delete adds Result=Del
  ' (written &amp; inside the attribute) and asks the browser to confirm first.
  Response.Write("<tr><td>" & rs("ID") & "</td><td>" & New String("-"c, 2 * Depth) & Server.HtmlEncode(rs("AboutName") & "") & "</td><td>" & rs("UpdateTime") & "</td><td><a href=""/System/AboutEdit.aspx?ID=" & rs("ID") & """>Edit</a> <a href=""/System/AboutEdit.aspx?Result=Del&amp;ID=" & rs("ID") & """ onclick=""return confirm('Delete this page and the pages under it?');"">Delete</a></td></tr>")
  ' Without this call the loop would never reach EOF.
  rs.MoveNext()
 Loop
 ' The recordset is closed before the closing markup is written and before the helpers, including
 ' the one holding Conn, are unloaded.
 rs.Close()
 Response.Write("</table></body></html>")
 ' Unloading is the last step of the render. After it, Conn and every other forwarding member
 ' would dereference Nothing.
 Flash_UnloadIncludeFiles()
End Sub
End Class
