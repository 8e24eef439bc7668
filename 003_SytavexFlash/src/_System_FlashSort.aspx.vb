' Serves a small picker page that lists either the about pages or the news, image or video sorts,
' chosen by the Datafrom request value. On load the page records itself as the host object, builds
' three helper objects that all receive that host, and then runs Flash_Page_Init. Flash_Page_Init
' opens a recordset on the shared Conn and hands it to the admin helper's SortPicks to build list
' items. It then writes the HTML and releases the helpers. Most properties and functions only
' forward to the site data helper or to its nested function and Base64 objects, so they work only
' between init and unload.
Partial Public Class _System_FlashSort
	Inherits System.Web.UI.Page
	''' <summary>
	''' Holds the page itself once Page_Load runs; each helper gets this same reference so they can
	''' reach back into this page.
	''' </summary>
	Public Flash_Host_Class_Object
	Public Result 
	''' <summary>
	''' Request value that selects what is listed; set in Flash_Page_Init.
	''' </summary>
	Public Datafrom 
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
	''' Helper objects owned by this page: created in Flash_InitIncludeFiles and set to Nothing in
	''' Flash_UnloadIncludeFiles.
	''' </summary>
	Public ASPX_Include_Const As _Include_Const
	Public ASPX_Include_ConnSiteData As _Include_ConnSiteData
	Public ASPX_System_CheckAdmin As _System_CheckAdmin

	''' <summary>
	''' Each helper gets the host object before its own Flash_InitIncludeFiles runs, so anything it
	''' sets up during init can already see the page.
	''' </summary>
	Public Sub Flash_InitIncludeFiles()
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
	''' Must run once after Flash_InitIncludeFiles, because it calls into each helper field without
	''' checking for Nothing and leaves every field as Nothing afterwards.
	''' </summary>
	Public Sub Flash_UnloadIncludeFiles()
		Call ASPX_Include_Const.Flash_UnloadIncludeFiles()
		ASPX_Include_Const = Nothing
		Call ASPX_Include_ConnSiteData.Flash_UnloadIncludeFiles()
		ASPX_Include_ConnSiteData = Nothing
		Call ASPX_System_CheckAdmin.Flash_UnloadIncludeFiles()
		ASPX_System_CheckAdmin = Nothing
	End Sub

	Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Must come first: Flash_InitIncludeFiles copies this field into every helper, so without
		' it they would all receive Nothing.
		Flash_Host_Class_Object = Me
		Call Flash_InitIncludeFiles()
		Me.Flash_Page_Init()
	End Sub
	
''' <summary>
''' Shared, so it reads the class-level value directly and, unlike the instance properties below,
''' works even before the helpers exist.
''' </summary>
Public Shared ReadOnly Property BASE_64_CHARACTERS()
	Get
		BASE_64_CHARACTERS = _Include_ConnSiteData.BASE_64_CHARACTERS
	End Get
End Property
''' <summary>
''' Reads and writes go straight to the site data helper, so the connection is the one that helper
''' holds.
''' </summary>
Public Property Conn()
	Get
		Conn = ASPX_Include_ConnSiteData.Conn
	End Get
	Set(vData)
		ASPX_Include_ConnSiteData.Conn = vData
	End Set
End Property
Public Property ConnStr()
	Get
		ConnStr = ASPX_Include_ConnSiteData.ConnStr
	End Get
	Set(vNewValue)
		ASPX_Include_ConnSiteData.ConnStr = vNewValue
	End Set
End Property
Public Property SiteTitle()
	Get
		SiteTitle = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle
	End Get
	Set(vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle = vNewValue
	End Set
End Property
Public Property SiteUrl()
	Get
		SiteUrl = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl
	End Get
	Set(vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl = vNewValue
	End Set
End Property
Public Property ComName()
	Get
		ComName = ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName
	End Get
	Set(vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName = vNewValue
	End Set
End Property
Public Property Address()
	Get
		Address = ASPX_Include_ConnSiteData.ASPX_Include_Function.Address
	End Get
	Set(vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.Address = vNewValue
	End Set
End Property
Public Property ZipCode()
	Get
		ZipCode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode
	End Get
	Set(vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode = vNewValue
	End Set
End Property
Public Property Telephone()
	Get
		Telephone = ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone
	End Get
	Set(vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone = vNewValue
	End Set
End Property
Public Property Fax()
	Get
		Fax = ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax
	End Get
	Set(vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax = vNewValue
	End Set
End Property
Public Property Email()
	Get
		Email = ASPX_Include_ConnSiteData.ASPX_Include_Function.Email
	End Get
	Set(vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.Email = vNewValue
	End Set
End Property
Public Property Keywords()
	Get
		Keywords = ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords
	End Get
	Set(vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords = vNewValue
	End Set
End Property
Public Property Descriptions()
	Get
		Descriptions = ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions
	End Get
	Set(vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions = vNewValue
	End Set
End Property
Public Property IcpNumber()
	Get
		IcpNumber = ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber
	End Get
	Set(vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber = vNewValue
	End Set
End Property
Public Property SiteDetail()
	Get
		SiteDetail = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail
	End Get
	Set(vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail = vNewValue
	End Set
End Property
Public Property SiteJs()
	Get
		SiteJs = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs
	End Get
	Set(vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs = vNewValue
	End Set
End Property
Public Property FlashMusic()
	Get
		FlashMusic = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic
	End Get
	Set(vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic = vNewValue
	End Set
End Property
Public Property FlashSlideShow()
	Get
		FlashSlideShow = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow
	End Get
	Set(vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow = vNewValue
	End Set
End Property
Public Property FlashLogo()
	Get
		FlashLogo = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo
	End Get
	Set(vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo = vNewValue
	End Set
End Property
Public Property FlashVideoMain()
	Get
		FlashVideoMain = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain
	End Get
	Set(vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain = vNewValue
	End Set
End Property
Public Property textBgColor()
	Get
		textBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor
	End Get
	Set(vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor = vNewValue
	End Set
End Property
Public Property menuOverColor()
	Get
		menuOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor
	End Get
	Set(vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor = vNewValue
	End Set
End Property
Public Property menuOutColor()
	Get
		menuOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor
	End Get
	Set(vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor = vNewValue
	End Set
End Property
Public Property btnOverColor()
	Get
		btnOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor
	End Get
	Set(vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor = vNewValue
	End Set
End Property
Public Property btnOutColor()
	Get
		btnOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor
	End Get
	Set(vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor = vNewValue
	End Set
End Property
Public Property menuBgColor()
	Get
		menuBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor
	End Get
	Set(vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor = vNewValue
	End Set
End Property
Public Property menuMainOverColor()
	Get
		menuMainOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor
	End Get
	Set(vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor = vNewValue
	End Set
End Property
Public Property menuMainOutColor()
	Get
		menuMainOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor
	End Get
	Set(vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor = vNewValue
	End Set
End Property
Public Property htmlBgColor()
	Get
		htmlBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor
	End Get
	Set(vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor = vNewValue
	End Set
End Property
Public Property Copyright()
	Get
		Copyright = ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright
	End Get
	Set(vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright = vNewValue
	End Set
End Property
''' <summary>
''' Unlike the shared BASE_64_CHARACTERS above, this reaches the Base64 helper instance nested two
''' levels down.
''' </summary>
Public Property sBASE_64_CHARACTERS()
	Get
		sBASE_64_CHARACTERS = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS
	End Get
	Set(vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS = vNewValue
	End Set
End Property
Public Sub SiteInfo()
	ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteInfo()
End Sub
''' <summary>
''' The page-level helpers below pass their arguments on unchanged to the matching member of the
''' function or Base64 object.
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
Public Function ReadText(ByRef Fileurl ,ByRef Charset)
	ReadText = ASPX_Include_ConnSiteData.ASPX_Include_Function.ReadText(Fileurl ,Charset)
End Function
Public Function Base64Encode(ByVal asContents)
	Base64Encode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Encode(asContents)
End Function
Public Function Base64Decode(ByVal asContents)
	Base64Decode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Decode(asContents)
End Function
Public Function strUnicodeLen(ByVal asContents)
	strUnicodeLen = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicodeLen(asContents)
End Function
Public Function strUnicode2Ansi(ByVal asContents)
	strUnicode2Ansi = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicode2Ansi(asContents)
End Function
Public Function strAnsi2Unicode(ByRef asContents)
	strAnsi2Unicode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strAnsi2Unicode(asContents)
End Function
''' <summary>
''' Goes to the admin helper instead of the function object that CheckBadChar uses.
''' </summary>
Public Function ReplaceBadChar(ByRef strChar)
	ReplaceBadChar = ASPX_System_CheckAdmin.ReplaceBadChar(strChar)
End Function
	'选择导航要打开的页面或分类(新开窗口): Datafrom 为 About(关于我们页面)、News、Image 或 Video(各自的分类); 点一项即把编号和名称填回打开它的表单的 SortID、SortName
	Public Sub Flash_Page_Init()
		Dim rs
		' The constants and admin helpers run their own page setup before the request is read or
		' the database is queried.
		ASPX_Include_Const.Flash_Page_Init()
		ASPX_System_CheckAdmin.Flash_Page_Init()
		' Appending an empty string turns a missing value into "", which matches no case and falls
		' through to Case Else.
		Datafrom = Request("Datafrom") & ""
		' Late-bound recordset created from the ProgID held in CE_RS.
		rs = CreateObject(_Include_Const.CE_RS)
		Select Case Datafrom
			Case "About"
				' AboutName is aliased to SortName so both branches give SortPicks the same
				' columns: ID, SortName and SortPath; ADO cursor type 1 and lock type 1 open it
				' keyset and read-only.
				rs.Open("select ID,AboutName as SortName,SortPath from SytaVex_About order by SortPath", Conn, 1, 1)
			Case "News", "Image", "Video"
				' The table name is built from Datafrom only after it has matched one of these
				' three literals, e.g. "News" gives SytaVex_NewsSort.
				rs.Open("select ID,SortName,SortPath from SytaVex_" & Datafrom & "Sort order by SortPath", Conn, 1, 1)
			Case Else
				' On this path the helpers are released before the message box call.
				Flash_UnloadIncludeFiles()
				Call New Sytavex.Web._Function().ReturnMsgBox("A link opens no page or sort: enter its address.", "")
		End Select
		' SortPicks turns the open recordset into the list item markup placed inside the ul below.
		Result = ASPX_System_CheckAdmin.SortPicks(rs)
		' The heading follows Datafrom, e.g. "Image" gives "Pick a image sort" because LCase only
		' lowers the value; an empty Result adds the nothing-to-pick note under the empty list.
		Response.Write("<html><head>" & _Include_Const.Charsetutf8 & "<title>Pick</title></head><body><h3>" & IIf(Datafrom = "About", "Pick an about page", "Pick a " & LCase(Datafrom) & " sort") & "</h3><ul>" & Result & "</ul>" & IIf(Result = "", "<p>There is nothing to pick yet.</p>", "") & "</body></html>")
		' Releases the helpers only after the response text is written, because Result and the
		' markup depend on them.
		Flash_UnloadIncludeFiles()
	End Sub

End Class
