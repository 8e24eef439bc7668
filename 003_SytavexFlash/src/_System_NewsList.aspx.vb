' Renders the news list page by building three helper objects in a fixed order, letting the
' admin-check helper produce the list, and then releasing the helpers. Page_Load first stores the
' page itself as the host object, then Flash_InitIncludeFiles creates the constants, site-data
' connection and admin-check helpers, passing each the host reference before calling its own init.
' Almost every other member just forwards to the site-data helper, its nested function object or
' that object's Base64 object, so callers of the page see one flat set of members. None of those
' forwarding members works before Flash_InitIncludeFiles has run or after Flash_UnloadIncludeFiles
' has cleared the helpers. Option Strict Off permits the untyped fields, Object-typed properties
' and late-bound calls used throughout.
Option Strict Off
Option Explicit On
Imports System.Web.UI
Partial Public Class _System_NewsList
    Inherits Page
    ''' <summary>
    ''' Set to Me at the start of Page_Load and copied into each helper before that helper
    ''' initialises; it stays Nothing until the page loads.
    ''' </summary>
    Public Flash_Host_Class_Object
    ''' <summary>
    ''' These untyped public fields are Object under Option Strict Off, and none is assigned
    ''' anywhere in this class, so any value they hold is written from outside through their public
    ''' access.
    ''' </summary>
    Public Result
    Public Keyword
    Public SortID
    Public SortPath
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
    ''' Creates the helpers in the order constants, site-data connection, admin check, and calls
    ''' each one's init as soon as it is created. Flash_Host_Class_Object must already be set, since
    ''' it is copied into every helper.
    ''' </summary>
    Public Sub Flash_InitIncludeFiles()
        ASPX_Include_Const = New _Include_Const
        ' The host reference is assigned before the helper's init call, so that init already has
        ' it; swapping these two lines would hand the init a Nothing host.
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
    ''' Unloads the helpers in the same order they were created and sets each reference to Nothing.
    ''' Calling it before Flash_InitIncludeFiles, or a second time, dereferences Nothing and throws
    ''' a NullReferenceException.
    ''' </summary>
    Public Sub Flash_UnloadIncludeFiles()
        Call ASPX_Include_Const.Flash_UnloadIncludeFiles()
        ASPX_Include_Const = Nothing
        Call ASPX_Include_ConnSiteData.Flash_UnloadIncludeFiles()
        ASPX_Include_ConnSiteData = Nothing
        Call ASPX_System_CheckAdmin.Flash_UnloadIncludeFiles()
        ASPX_System_CheckAdmin = Nothing
    End Sub
    ''' <summary>
    ''' Order matters: the host is set first because Flash_InitIncludeFiles copies it, and
    ''' Flash_Page_Init needs the helpers that the init creates.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Flash_Host_Class_Object = Me
        Call Flash_InitIncludeFiles()
        Call Flash_Page_Init()
    End Sub
    Public ASPX_Include_Const As _Include_Const
    ''' <summary>
    ''' Shared, so it reads the shared member straight from the _Include_Const type and works
    ''' without any page instance or loaded helper, unlike the instance properties below.
    ''' </summary>
    Public Shared ReadOnly Property BASE_64_CHARACTERS
        Get
            BASE_64_CHARACTERS = _Include_Const.BASE_64_CHARACTERS
        End Get
    End Property
    Public ASPX_Include_ConnSiteData As _Include_ConnSiteData
    ''' <summary>
    ''' Get and set both go to the site-data helper, and the page keeps no copy of its own, so a
    ''' value written here is what that helper then holds.
    ''' </summary>
    Public Property Conn
        Get
            Conn = ASPX_Include_ConnSiteData.Conn
        End Get
        Set(ByVal strConn)
            ASPX_Include_ConnSiteData.Conn = strConn
        End Set
    End Property
    Public Property ConnStr
        Get
            ConnStr = ASPX_Include_ConnSiteData.ConnStr
        End Get
        Set(ByVal strConnStr)
            ASPX_Include_ConnSiteData.ConnStr = strConnStr
        End Set
    End Property
    Public Property SiteTitle
        Get
            SiteTitle = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle
        End Get
        Set(ByVal strSiteTitle)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle = strSiteTitle
        End Set
    End Property
    Public Property SiteUrl
        Get
            SiteUrl = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl
        End Get
        Set(ByVal strSiteUrl)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl = strSiteUrl
        End Set
    End Property
    Public Property ComName
        Get
            ComName = ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName
        End Get
        Set(ByVal strComName)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName = strComName
        End Set
    End Property
    Public Property Address
        Get
            Address = ASPX_Include_ConnSiteData.ASPX_Include_Function.Address
        End Get
        Set(ByVal strAddress)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Address = strAddress
        End Set
    End Property
    Public Property ZipCode
        Get
            ZipCode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode
        End Get
        Set(ByVal strZipCode)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode = strZipCode
        End Set
    End Property
    Public Property Telephone
        Get
            Telephone = ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone
        End Get
        Set(ByVal strTelephone)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone = strTelephone
        End Set
    End Property
    Public Property Fax
        Get
            Fax = ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax
        End Get
        Set(ByVal strFax)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax = strFax
        End Set
    End Property
    Public Property Email
        Get
            Email = ASPX_Include_ConnSiteData.ASPX_Include_Function.Email
        End Get
        Set(ByVal strEmail)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Email = strEmail
        End Set
    End Property
    Public Property Keywords
        Get
            Keywords = ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords
        End Get
        Set(ByVal strKeywords)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords = strKeywords
        End Set
    End Property
    Public Property Descriptions
        Get
            Descriptions = ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions
        End Get
        Set(ByVal strDescriptions)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions = strDescriptions
        End Set
    End Property
    Public Property IcpNumber
        Get
            IcpNumber = ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber
        End Get
        Set(ByVal strIcpNumber)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber = strIcpNumber
        End Set
    End Property
    Public Property SiteDetail
        Get
            SiteDetail = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail
        End Get
        Set(ByVal strSiteDetail)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail = strSiteDetail
        End Set
    End Property
    Public Property SiteJs
        Get
            SiteJs = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs
        End Get
        Set(ByVal strSiteJs)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs = strSiteJs
        End Set
    End Property
    Public Property FlashMusic
        Get
            FlashMusic = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic
        End Get
        Set(ByVal strFlashMusic)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic = strFlashMusic
        End Set
    End Property
    Public Property FlashSlideShow
        Get
            FlashSlideShow = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow
        End Get
        Set(ByVal strFlashSlideShow)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow = strFlashSlideShow
        End Set
    End Property
    Public Property FlashLogo
        Get
            FlashLogo = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo
        End Get
        Set(ByVal strFlashLogo)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo = strFlashLogo
        End Set
    End Property
    Public Property FlashVideoMain
        Get
            FlashVideoMain = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain
        End Get
        Set(ByVal strFlashVideoMain)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain = strFlashVideoMain
        End Set
    End Property
    Public Property textBgColor
        Get
            textBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor
        End Get
        Set(ByVal strtextBgColor)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor = strtextBgColor
        End Set
    End Property
    Public Property menuOverColor
        Get
            menuOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor
        End Get
        Set(ByVal strmenuOverColor)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor = strmenuOverColor
        End Set
    End Property
    Public Property menuOutColor
        Get
            menuOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor
        End Get
        Set(ByVal strmenuOutColor)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor = strmenuOutColor
        End Set
    End Property
    Public Property btnOverColor
        Get
            btnOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor
        End Get
        Set(ByVal strbtnOverColor)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor = strbtnOverColor
        End Set
    End Property
    Public Property btnOutColor
        Get
            btnOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor
        End Get
        Set(ByVal strbtnOutColor)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor = strbtnOutColor
        End Set
    End Property
    Public Property menuBgColor
        Get
            menuBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor
        End Get
        Set(ByVal strmenuBgColor)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor = strmenuBgColor
        End Set
    End Property
    Public Property menuMainOverColor
        Get
            menuMainOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor
        End Get
        Set(ByVal strmenuMainOverColor)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor = strmenuMainOverColor
        End Set
    End Property
    Public Property menuMainOutColor
        Get
            menuMainOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor
        End Get
        Set(ByVal strmenuMainOutColor)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor = strmenuMainOutColor
        End Set
    End Property
    Public Property htmlBgColor
        Get
            htmlBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor
        End Get
        Set(ByVal strhtmlBgColor)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor = strhtmlBgColor
        End Set
    End Property
    Public Property Copyright
        Get
            Copyright = ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright
        End Get
        Set(ByVal strCopyright)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright = strCopyright
        End Set
    End Property
    ''' <summary>
    ''' Goes one level deeper, to the Base64 object, so it is an instance value of that helper and
    ''' separate from the shared BASE_64_CHARACTERS property above.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS
        Get
            sBASE_64_CHARACTERS = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal strBASE_64_CHARACTERS)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS = strBASE_64_CHARACTERS
        End Set
    End Property
    ''' <summary>
    ''' Runs on the site-data helper's function object; whatever SiteInfo fills in is then visible
    ''' through the forwarding properties above.
    ''' </summary>
    Public Sub SiteInfo()
        Call ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteInfo()
    End Sub
    ''' <summary>
    ''' The argument is passed on ByRef, so any reassignment the inner CheckBadChar makes to it can
    ''' reach the caller's own variable.
    ''' </summary>
    Public Function CheckBadChar(ByRef strChar)
        CheckBadChar = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckBadChar(strChar)
    End Function
    Public Function CheckFlashDomain()
        CheckFlashDomain = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFlashDomain()
    End Function
    ''' <summary>
    ''' FilePath and, in ReadText, Fileurl and Charset are forwarded ByRef just like CheckBadChar's
    ''' argument, and the result comes back unchanged from the function object.
    ''' </summary>
    Public Function CheckFile(ByRef FilePath)
        CheckFile = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFile(FilePath)
    End Function
    Public Function ReadText(ByRef Fileurl, ByRef Charset)
        ReadText = ASPX_Include_ConnSiteData.ASPX_Include_Function.ReadText(Fileurl, Charset)
    End Function
    ''' <summary>
    ''' Base64Encode, Base64Decode, strUnicodeLen and strUnicode2Ansi take their input ByVal, so the
    ''' inner call cannot change the caller's variable.
    ''' </summary>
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
    ''' <summary>
    ''' Unlike the Base64 wrappers just above, this one takes its argument ByRef, so the caller's
    ''' variable can be changed by the inner call.
    ''' </summary>
    Public Function strAnsi2Unicode(ByRef asContents)
        strAnsi2Unicode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strAnsi2Unicode(asContents)
    End Function
    Public ASPX_System_CheckAdmin As _System_CheckAdmin
    ''' <summary>
    ''' Unlike CheckBadChar, this goes to the admin-check helper rather than the function object,
    ''' and its argument is likewise passed ByRef.
    ''' </summary>
    Public Function ReplaceBadChar(ByRef strChar)
        ReplaceBadChar = ASPX_System_CheckAdmin.ReplaceBadChar(strChar)
    End Function
    '新闻列表: 按关键字(名称)及分类(含下级分类)筛选, 每条可修改、删除, 见 _System_CheckAdmin.ContentList
    Public Sub Flash_Page_Init()
        ' Only the constants and admin-check helpers get a page init call; the site-data helper
        ' was set up only by Flash_InitIncludeFiles.
        ASPX_Include_Const.Flash_Page_Init()
        ASPX_System_CheckAdmin.Flash_Page_Init()
        ' All list output comes from the admin-check helper, called with these three string
        ' arguments. The Keyword, SortID and SortPath fields of this page are never passed to it
        ' here.
        ASPX_System_CheckAdmin.ContentList("News", "News", "Add news")
        ' Unloading comes last, after ContentList has returned, so no forwarding member of this
        ' page may be used after this point in the request.
        Flash_UnloadIncludeFiles()
    End Sub

End Class
