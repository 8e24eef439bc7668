' Renders the admin sign-in page: each load clears the FlashAdmin cookie and writes a plain HTML
' form that posts the name and password to CheckLogin.aspx. Page_Load stores the page in
' Flash_Host_Class_Object, builds the two helper objects in Flash_InitIncludeFiles, writes the
' page in Flash_Page_Init, and that method ends by releasing the helpers through
' Flash_UnloadIncludeFiles. The many Public properties and functions hold no state of their own;
' each reads, writes or calls through ASPX_Include_ConnSiteData or the objects it exposes. They
' therefore work only between the init and unload calls, which both happen inside a single
' Page_Load.
Imports System.Data.OleDb
Imports System.Web.HttpUtility
Imports System.Web.HttpRequest
Imports System.Web.HttpResponse
Imports System.Web.HttpServerUtility
Imports System.Web

Partial Public Class _System_Admin_Login
Inherits System.Web.UI.Page
''' <summary>
''' Untyped, so it is an Object; Page_Load sets it to this page and Flash_InitIncludeFiles copies it
''' into both helpers before their own init runs.
''' </summary>
Public Flash_Host_Class_Object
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
''' <summary>
''' Both helper references are created in Flash_InitIncludeFiles and set back to Nothing in
''' Flash_UnloadIncludeFiles, so they are live only during Page_Load.
''' </summary>
Public ASPX_Include_Const As _Include_Const
Public ASPX_Include_ConnSiteData As _Include_ConnSiteData

Public Sub Flash_InitIncludeFiles()
	'*******************************************************************************************************
	'To Add Page's Free Main Code Here
	'	
	ASPX_Include_Const = New _Include_Const
	' The host reference is handed over before this helper's Flash_InitIncludeFiles runs, so it is
	' already in place during that call.
	ASPX_Include_Const.Flash_Host_Class_Object = Flash_Host_Class_Object
	ASPX_Include_Const.Flash_InitIncludeFiles()
	' Built after the constants helper has finished its init, and given the same host reference
	' before its own init.
	ASPX_Include_ConnSiteData = New _Include_ConnSiteData
	ASPX_Include_ConnSiteData.Flash_Host_Class_Object = Flash_Host_Class_Object
	ASPX_Include_ConnSiteData.Flash_InitIncludeFiles()
	'
	'*******************************************************************************************************
End Sub

''' <summary>
''' Must follow Flash_InitIncludeFiles: each helper runs its own unload before its reference is
''' dropped, and a second call would find Nothing in both fields.
''' </summary>
Public Sub Flash_UnloadIncludeFiles()
	'*******************************************************************************************************
	'To Add Free Code Here
	'
	ASPX_Include_Const.Flash_UnloadIncludeFiles()
	ASPX_Include_Const = nothing
	ASPX_Include_ConnSiteData.Flash_UnloadIncludeFiles()
	ASPX_Include_ConnSiteData =nothing
	'
	'*******************************************************************************************************
End Sub

Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
	' Set first because Flash_InitIncludeFiles copies this field into the helpers; with the calls
	' swapped they would receive the field's starting value, Nothing.
	Flash_Host_Class_Object = Me
	Flash_InitIncludeFiles()
	Flash_Page_Init()
End Sub

'-----------------------------------------------------------
'					引用基类成员
'-----------------------------------------------------------
Public Shared ReadOnly Property BASE_64_CHARACTERS As Object
    Get
        ' Shared, and reads a Shared member of _Include_Const directly, so it works without an
        ' instance and before any init call.
        BASE_64_CHARACTERS = _Include_Const.BASE_64_CHARACTERS
    End Get
End Property
'-数据库操作-------------------------------------------------
Public Property Conn As Object
    Get
        ' Every instance property from here on forwards to ASPX_Include_ConnSiteData, so it needs
        ' Flash_InitIncludeFiles to have run and Flash_UnloadIncludeFiles not yet.
        Conn = ASPX_Include_ConnSiteData.Conn
    End Get
    Set(byVal vNewValue As Object)
        ASPX_Include_ConnSiteData.Conn= vNewValue
    End Set
End Property

Public Property ConnStr As Object
    Get
        ConnStr = ASPX_Include_ConnSiteData.ConnStr
    End Get
    Set(byVal vNewValue As Object)
        ASPX_Include_ConnSiteData.ConnStr= vNewValue
    End Set
End Property

Public Property SiteTitle As Object
    Get
        SiteTitle = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle
    End Get
    Set(byVal vNewValue As Object)
        ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle= vNewValue
    End Set
End Property

Public Property SiteUrl As Object
    Get
        SiteUrl = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl
    End Get
    Set(byVal vNewValue As Object)
        ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl= vNewValue
    End Set
End Property

Public Property ComName As Object
    Get
        ComName = ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName
    End Get
    Set(byVal vNewValue As Object)
        ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName= vNewValue
    End Set
End Property

Public Property Address As Object
    Get
        Address = ASPX_Include_ConnSiteData.ASPX_Include_Function.Address
    End Get
    Set(byVal vNewValue As Object)
        ASPX_Include_ConnSiteData.ASPX_Include_Function.Address= vNewValue
    End Set
End Property

Public Property ZipCode As Object
    Get
        ZipCode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode
    End Get
    Set(byVal vNewValue As Object)
        ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode= vNewValue
    End Set
End Property

Public Property Telephone As Object
    Get
        Telephone = ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone
    End Get
    Set(byVal vNewValue As Object)
        ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone= vNewValue
    End Set
End Property

Public Property Fax As Object
    Get
        Fax = ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax
    End Get
    Set(byVal vNewValue As Object)
        ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax= vNewValue
    End Set
End Property

Public Property Email As Object
    Get
        Email = ASPX_Include_ConnSiteData.ASPX_Include_Function.Email
    End Get
    Set(byVal vNewValue As Object)
        ASPX_Include_ConnSiteData.ASPX_Include_Function.Email= vNewValue
    End Set
End Property

Public Property Keywords As Object
    Get
        Keywords = ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords
    End Get
    Set(byVal vNewValue As Object)
        ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords= vNewValue
    End Set
End Property

Public Property Descriptions As Object
    Get
        Descriptions = ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions
    End Get
    Set(byVal vNewValue As Object)
        ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions= vNewValue
    End Set
End Property

Public Property IcpNumber As Object
    Get
        IcpNumber = ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber
    End Get
    Set(byVal vNewValue As Object)
        ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber= vNewValue
    End Set
End Property

Public Property SiteDetail As Object
    Get
        SiteDetail = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail
    End Get
    Set(byVal vNewValue As Object)
        ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail= vNewValue
    End Set
End Property

Public Property SiteJs As Object
    Get
        SiteJs = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs
    End Get
    Set(byVal vNewValue As Object)
        ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs= vNewValue
    End Set
End Property

Public Property FlashMusic As Object
    Get
        FlashMusic = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic
    End Get
    Set(byVal vNewValue As Object)
        ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic= vNewValue
    End Set
End Property

Public Property FlashSlideShow As Object
    Get
        FlashSlideShow = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow
    End Get
    Set(byVal vNewValue As Object)
        ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow= vNewValue
    End Set
End Property

Public Property FlashLogo As Object
    Get
        FlashLogo = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo
    End Get
    Set(byVal vNewValue As Object)
        ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo= vNewValue
    End Set
End Property

Public Property FlashVideoMain As Object
    Get
        FlashVideoMain = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain
    End Get
    Set(byVal vNewValue As Object)
        ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain= vNewValue
    End Set
End Property

Public Property textBgColor As Object
    Get
        textBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor
    End Get
    Set(byVal vNewValue As Object)
        ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor= vNewValue
    End Set
End Property

Public Property menuOverColor As Object
    Get
        menuOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor
    End Get
    Set(byVal vNewValue As Object)
        ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor= vNewValue
    End Set
End Property

Public Property menuOutColor As Object
    Get
        menuOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor
    End Get
    Set(byVal vNewValue As Object)
        ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor= vNewValue
    End Set
End Property

Public Property btnOverColor As Object
    Get
        btnOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor
    End Get
    Set(byVal vNewValue As Object)
        ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor= vNewValue
    End Set
End Property

Public Property btnOutColor As Object
    Get
        btnOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor
    End Get
    Set(byVal vNewValue As Object)
        ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor= vNewValue
    End Set
End Property

Public Property menuBgColor As Object
    Get
        menuBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor
    End Get
    Set(byVal vNewValue As Object)
        ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor= vNewValue
    End Set
End Property

Public Property menuMainOverColor As Object
    Get
        menuMainOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor
    End Get
    Set(byVal vNewValue As Object)
        ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor= vNewValue
    End Set
End Property

Public Property menuMainOutColor As Object
    Get
        menuMainOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor
    End Get
    Set(byVal vNewValue As Object)
        ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor= vNewValue
    End Set
End Property

Public Property htmlBgColor As Object
    Get
        htmlBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor
    End Get
    Set(byVal vNewValue As Object)
        ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor= vNewValue
    End Set
End Property

Public Property Copyright As Object
    Get
        Copyright = ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright
    End Get
    Set(byVal vNewValue As Object)
        ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright= vNewValue
    End Set
End Property
'-Base64-----------------------------------------------------
Public Property sBASE_64_CHARACTERS As Object
    Get
        ' Goes one level deeper, to the Base64 helper reached through ASPX_Include_Function, so
        ' writes here change the character set that helper holds.
        sBASE_64_CHARACTERS = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS
    End Get
    Set(byVal vNewValue As Object)
        ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS= vNewValue
    End Set
End Property

''' <summary>
''' Delegates unchanged; this page holds no site data of its own to fill.
''' </summary>
Public Sub SiteInfo()
	ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteInfo()
End Sub

''' <summary>
''' Declared ByRef and passed straight on, so if the inner function writes to its parameter, the
''' caller's variable sees that change.
''' </summary>
Public Function CheckBadChar(byRef strChar)
	CheckBadChar=ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckBadChar(strChar)
End Function

Public Function ReplaceBadChar(byRef strChar)
	ReplaceBadChar=ASPX_Include_ConnSiteData.ASPX_Include_Function.ReplaceBadChar(strChar)
End Function

''' <summary>
''' Takes no arguments here; whatever it checks comes from state the function helper holds or reads
''' itself.
''' </summary>
Public Function CheckFlashDomain()
	CheckFlashDomain=ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFlashDomain()
End Function

Public Function CheckFile(byRef FilePath)
	CheckFile=ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFile(FilePath)
End Function


''' <summary>
''' Both arguments are ByRef and forwarded unchanged, with the result passed back as returned.
''' </summary>
Public Function ReadText(byRef Fileurl,byRef Charset)
	ReadText=ASPX_Include_ConnSiteData.ASPX_Include_Function.ReadText(Fileurl,Charset)
End Function

''' <summary>
''' No ByRef keyword, so in VB.NET the argument is passed ByVal and the caller's variable cannot be
''' replaced by the callee.
''' </summary>
Public Function Base64Encode(asContents)
    Base64Encode=ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Encode(asContents)
End Function

Public Function Base64Decode(asContents)
	Base64Decode=ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Decode(asContents)
End Function

Public Function strUnicodeLen(asContents)
	strUnicodeLen=ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicodeLen(asContents)
End Function

Public Function strUnicode2Ansi(asContents)
	strUnicode2Ansi=ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicode2Ansi(asContents)
End Function

''' <summary>
''' Unlike the three Base64 helpers above it, this one takes its argument ByRef.
''' </summary>
Public Function strAnsi2Unicode(byRef asContents)
	strAnsi2Unicode=ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strAnsi2Unicode(asContents)
End Function

'-----------------------------------------------------------

    '后台登录表单, 提交到 CheckLogin.aspx; 显示本页即清除原有的登录 Cookies (后台菜单的 "Sign out" 指向这里)
    Public Sub Flash_Page_Init()
        ' An expiry one day before now makes the browser drop the cookie; at 12:00 today the value
        ' written is 12:00 yesterday.
        Response.Cookies("FlashAdmin").Expires = DateAdd("d", -1, Now())
        ' The browser matches a cookie by name, domain and path, so the expired copy must carry
        ' the path "/" to replace one issued for the site root.
        Response.Cookies("FlashAdmin").Path = "/"
        ' Charsetutf8 is a Shared member of _Include_Const, read without the helper instance and
        ' written into the head before the title.
        Response.Write("<html><head>" & _Include_Const.Charsetutf8 & "<title>Admin sign-in</title></head><body><h3>Admin sign-in</h3>")
        ' The form posts to an absolute path, so it reaches the same handler wherever this page
        ' sits; LoginName is the key the name is sent under, and maxlength only limits typing in
        ' the browser, not what a posted request may carry.
        Response.Write("<form method=""post"" action=""/System/CheckLogin.aspx""><p>Name: <input type=""text"" name=""LoginName"" maxlength=""20"" /></p>")
        ' LoginPassword is the key the password is posted under; the form carries no other fields.
        Response.Write("<p>Password: <input type=""password"" name=""LoginPassword"" maxlength=""20"" /></p><p><input type=""submit"" value=""Sign in"" /></p></form></body></html>")
        ' Runs as the last step of Page_Load, so once the page has been written both helper
        ' references are Nothing and every forwarding property above would fail if used later in
        ' the request.
        Flash_UnloadIncludeFiles()
    End Sub
End Class
