' Drives the video category page by hosting three helper objects and forwarding calls to them. On
' load the page stores itself as the host object, then creates the constant, site-data and
' admin-check helpers, hands each that host and initialises it. It then runs their page
' initialisation and the shared category routine before unloading them again. Most members are
' pass-throughs: site settings, colours and text helpers read and write the function object held
' by the site-data helper, so the page and the helper see one shared value. The helpers exist only
' between Flash_InitIncludeFiles and Flash_UnloadIncludeFiles, and every instance forwarding
' member needs that window.
Option Explicit On
Imports System
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Security.Cryptography

Partial Public Class _System_VideoSort
Inherits Page
'ASP兼容函数
    Public Flash_Host_Class_Object
    ''' <summary>
    ''' These fields have no As clause, so each is typed Object and any member access on them binds
    ''' late at run time.
    ''' </summary>
    Public Flash_Action
    Public rs
    Public sql
    Public SortPath
    Public SysRootDir
    Public Str_Soft_Version
    Public SytavexConfig
    Public IsDatabaseType	'系统数据库类型，1为网站内调用 2为自己数据库调用
    Public SiteDataAccess
    Public DEF_SQLserver
    Public DEF_SQLdatabase
    Public DEF_SQLusername
    Public DEF_SQLpassword
    Public SystemVersionType
    Public CompanyAdminName	' 记录管理员的用户名
    Public CompanyAdminPurview	' 记录管理员的身份权限,0为超级管理员
    Public CompanyLoginSystem	'是否使用后台登录验证码
    Public CompanyAdminLoginCode	'后台登录验证码
    Public CompanyAdminLoginIP	'管理员上次登录的IP
    Public EnableSiteManageCode	'后台进入验证码
    Public SiteManageCode	'进入后台管理的密码,用于增加管理员登录的安全性
	''' <summary>
	''' Set in Flash_InitIncludeFiles and reset to Nothing in Flash_UnloadIncludeFiles, so these
	''' three hold live objects only between those two calls.
	''' </summary>
	Public ASPX_Include_Const As _Include_Const
	Public ASPX_Include_ConnSiteData As _Include_ConnSiteData
	Public ASPX_System_CheckAdmin As _System_CheckAdmin
'Flash版本兼容函数  供asp调用的函数
Public Sub Flash_InitIncludeFiles()
	' Helpers are created and initialised in this order: constants, then site data, then admin
	' check; Flash_UnloadIncludeFiles releases them in the same order.
	ASPX_Include_Const = New _Include_Const
	' The host is assigned before the helper's own Flash_InitIncludeFiles runs, so that call
	' already sees the page; Page_Load must therefore set Flash_Host_Class_Object before calling
	' this.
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
''' Calling this before Flash_InitIncludeFiles, or twice, dereferences a field that is Nothing and
''' throws NullReferenceException.
''' </summary>
Public Sub Flash_UnloadIncludeFiles()
	ASPX_Include_Const.Flash_UnloadIncludeFiles ' 为ASP兼容语句
	' Once cleared, any forwarding property or function below that goes through this helper throws
	' until Flash_InitIncludeFiles runs again.
	ASPX_Include_Const= Nothing
	ASPX_Include_ConnSiteData.Flash_UnloadIncludeFiles ' 为ASP兼容语句
	ASPX_Include_ConnSiteData = Nothing
	ASPX_System_CheckAdmin.Flash_UnloadIncludeFiles ' 为ASP兼容语句
	ASPX_System_CheckAdmin = Nothing
End Sub
''' <summary>
''' One request runs the whole cycle here; Flash_Page_Init ends by unloading the helpers, so page
''' events after Load cannot use the forwarding members.
''' </summary>
Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
	' Must come first because Flash_InitIncludeFiles copies this value into each helper.
	Flash_Host_Class_Object = Me
	Flash_InitIncludeFiles()
	Flash_Page_Init()
End Sub
''' <summary>
''' Shared and read straight from the _Include_Const type, so it works without an instance or
''' initialised helpers, unlike sBASE_64_CHARACTERS, which goes through the helper chain.
''' </summary>
Public Shared ReadOnly Property BASE_64_CHARACTERS()
	Get
		BASE_64_CHARACTERS = _Include_Const.BASE_64_CHARACTERS
	End Get
End Property
''' <summary>
''' Get and Set both go to the site-data helper, so a connection assigned here is the same one that
''' helper uses.
''' </summary>
Public Property Conn()
	Get
		Conn = ASPX_Include_ConnSiteData.Conn
	End Get
	Set(ByVal vNewValue)
		ASPX_Include_ConnSiteData.Conn = vNewValue
	End Set
End Property
Public Property ConnStr()
	Get
		ConnStr = ASPX_Include_ConnSiteData.ConnStr
	End Get
	Set(ByVal vNewValue)
		ASPX_Include_ConnSiteData.ConnStr = vNewValue
	End Set
End Property
Public Property SiteTitle()
	Get
		SiteTitle = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle
	End Get
	Set(ByVal vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle = vNewValue
	End Set
End Property
Public Property SiteUrl()
	Get
		SiteUrl = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl
	End Get
	Set(ByVal vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl = vNewValue
	End Set
End Property
Public Property ComName()
	Get
		ComName = ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName
	End Get
	Set(ByVal vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName = vNewValue
	End Set
End Property
Public Property Address()
	Get
		Address = ASPX_Include_ConnSiteData.ASPX_Include_Function.Address
	End Get
	Set(ByVal vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.Address = vNewValue
	End Set
End Property
Public Property ZipCode()
	Get
		ZipCode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode
	End Get
	Set(ByVal vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode = vNewValue
	End Set
End Property
Public Property Telephone()
	Get
		Telephone = ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone
	End Get
	Set(ByVal vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone = vNewValue
	End Set
End Property
Public Property Fax()
	Get
		Fax = ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax
	End Get
	Set(ByVal vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax = vNewValue
	End Set
End Property
Public Property Email()
	Get
		Email = ASPX_Include_ConnSiteData.ASPX_Include_Function.Email
	End Get
	Set(ByVal vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.Email = vNewValue
	End Set
End Property
Public Property Keywords()
	Get
		Keywords = ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords
	End Get
	Set(ByVal vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords = vNewValue
	End Set
End Property
Public Property Descriptions()
	Get
		Descriptions = ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions
	End Get
	Set(ByVal vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions = vNewValue
	End Set
End Property
Public Property IcpNumber()
	Get
		IcpNumber = ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber
	End Get
	Set(ByVal vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber = vNewValue
	End Set
End Property
Public Property SiteDetail()
	Get
		SiteDetail = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail
	End Get
	Set(ByVal vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail = vNewValue
	End Set
End Property
Public Property SiteJs()
	Get
		SiteJs = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs
	End Get
	Set(ByVal vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs = vNewValue
	End Set
End Property
Public Property FlashMusic()
	Get
		FlashMusic = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic
	End Get
	Set(ByVal vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic = vNewValue
	End Set
End Property
Public Property FlashSlideShow()
	Get
		FlashSlideShow = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow
	End Get
	Set(ByVal vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow = vNewValue
	End Set
End Property
Public Property FlashLogo()
	Get
		FlashLogo = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo
	End Get
	Set(ByVal vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo = vNewValue
	End Set
End Property
Public Property FlashVideoMain()
	Get
		FlashVideoMain = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain
	End Get
	Set(ByVal vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain = vNewValue
	End Set
End Property
''' <summary>
''' The colour properties follow the same pattern, so a value set on the page is what the function
''' object holds afterwards.
''' </summary>
Public Property textBgColor()
	Get
		textBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor
	End Get
	Set(ByVal vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor = vNewValue
	End Set
End Property
Public Property menuOverColor()
	Get
		menuOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor
	End Get
	Set(ByVal vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor = vNewValue
	End Set
End Property
Public Property menuOutColor()
	Get
		menuOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor
	End Get
	Set(ByVal vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor = vNewValue
	End Set
End Property
Public Property btnOverColor()
	Get
		btnOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor
	End Get
	Set(ByVal vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor = vNewValue
	End Set
End Property
Public Property btnOutColor()
	Get
		btnOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor
	End Get
	Set(ByVal vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor = vNewValue
	End Set
End Property
Public Property menuBgColor()
	Get
		menuBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor
	End Get
	Set(ByVal vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor = vNewValue
	End Set
End Property
Public Property menuMainOverColor()
	Get
		menuMainOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor
	End Get
	Set(ByVal vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor = vNewValue
	End Set
End Property
Public Property menuMainOutColor()
	Get
		menuMainOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor
	End Get
	Set(ByVal vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor = vNewValue
	End Set
End Property
Public Property htmlBgColor()
	Get
		htmlBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor
	End Get
	Set(ByVal vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor = vNewValue
	End Set
End Property
Public Property Copyright()
	Get
		Copyright = ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright
	End Get
	Set(ByVal vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright = vNewValue
	End Set
End Property
''' <summary>
''' Reaches two levels below the site-data helper, into its function object's Base64 helper; both
''' levels must exist when this is read or written.
''' </summary>
Public Property sBASE_64_CHARACTERS()
	Get
		sBASE_64_CHARACTERS = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS
	End Get
	Set(ByVal vNewValue)
		ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS = vNewValue
	End Set
End Property
''' <summary>
''' Whatever SiteInfo stores on the function object is then readable through the forwarding
''' properties above, since they read that same object.
''' </summary>
Public Sub SiteInfo()
	ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteInfo()
End Sub
''' <summary>
''' ByRef hands the caller's variable on; a change to the argument reaches the caller only if the
''' helper's own parameter is also ByRef.
''' </summary>
Function CheckBadChar(ByRef strChar)
	CheckBadChar = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckBadChar(strChar)
End Function
Function CheckFlashDomain()
	CheckFlashDomain = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFlashDomain()
End Function
Function CheckFile(ByRef FilePath)
	CheckFile = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFile(FilePath)
End Function
Function ReadText(ByRef Fileurl,ByRef Charset)
	ReadText = ASPX_Include_ConnSiteData.ASPX_Include_Function.ReadText(Fileurl,Charset)
End Function
''' <summary>
''' The Base64 and Unicode helpers all live on the function object's Base64 helper; Encode and
''' Decode take their argument ByVal, so the caller's variable is never changed.
''' </summary>
Function Base64Encode(ByVal asContents)
	Base64Encode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Encode(asContents)
End Function
Function Base64Decode(ByVal asContents)
	Base64Decode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Decode(asContents)
End Function
Function strUnicodeLen(ByVal asContents)
	strUnicodeLen = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicodeLen(asContents)
End Function
Function strUnicode2Ansi(ByVal asContents)
	strUnicode2Ansi = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicode2Ansi(asContents)
End Function
''' <summary>
''' Unlike its neighbours this one takes its argument ByRef, so the same pass-through rule as
''' CheckBadChar applies.
''' </summary>
Function strAnsi2Unicode(ByRef asContents)
	strAnsi2Unicode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strAnsi2Unicode(asContents)
End Function
''' <summary>
''' This one is served by the admin-check helper rather than the function object that handles
''' CheckBadChar.
''' </summary>
Function ReplaceBadChar(ByRef strChar)
	ReplaceBadChar = ASPX_System_CheckAdmin.ReplaceBadChar(strChar)
End Function
	'视频分类: 分类树的列表、添加、改名与删除, 见 _System_CheckAdmin.SortPage
	Public Sub Flash_Page_Init()
		' Both helpers finish their page initialisation before the category routine runs.
		ASPX_Include_Const.Flash_Page_Init()
		ASPX_System_CheckAdmin.Flash_Page_Init()
		' Passes three string literals: an identifier, this page's virtual path and the kind
		' "video".
		ASPX_System_CheckAdmin.SortPage("SytaVex_VideoSort", "/System/VideoSort.aspx", "video")
		' There is no Try/Finally, so if SortPage throws, this is skipped and the helper fields
		' keep their objects until the page itself is released.
		Flash_UnloadIncludeFiles()
	End Sub

End Class
