' Serves the image-category admin page by wiring up three helper objects, letting one of them do
' the work, and then releasing them. Page_Load stores the page as the host reference, builds the
' constant, site-data and admin-check helpers, and then runs Flash_Page_Init. Flash_Page_Init
' initialises the constant and admin-check helpers, hands the category page to the admin-check
' helper's SortPage with this page's path and the kind "image", and then unloads everything.
' Nearly every other member simply forwards to the site-data helper, to the function helper that
' the site-data helper owns, or one level deeper to that helper's Base64 object. Those forwarders
' therefore only work between Flash_InitIncludeFiles and Flash_UnloadIncludeFiles; outside that
' window the helper fields are Nothing and any access throws NullReferenceException.
Partial Public Class _System_ImageSort 
    Inherits System.Web.UI.Page 
    ''' <summary>
    ''' Declared without a type, so both fields are Object. Flash_Host_Class_Object is set to Me in
    ''' Page_Load and is then copied into each helper's own Flash_Host_Class_Object field.
    ''' </summary>
    Public Flash_Host_Class_Object,Flash_Action
	'==============================================================================================================================
	'文件名：_System_ImageSort.aspx
	'==============================================================================================================================
	Public rs,sql,SortPath,SysRootDir,Str_Soft_Version
	Public SytavexConfig,IsDatabaseType,SiteDataAccess,DEF_SQLserver,DEF_SQLdatabase,DEF_SQLusername,DEF_SQLpassword,SystemVersionType
	Public CompanyAdminName,CompanyAdminPurview,CompanyLoginSystem,CompanyAdminLoginCode,CompanyAdminLoginIP
	Public EnableSiteManageCode,SiteManageCode

	''' <summary>
	''' These three helper references stay Nothing until Flash_InitIncludeFiles runs, and
	''' Flash_UnloadIncludeFiles sets them back to Nothing. Every forwarding member below
	''' dereferences one of them.
	''' </summary>
	Public ASPX_Include_Const as _Include_Const
	Public ASPX_Include_ConnSiteData as _Include_ConnSiteData
	Public ASPX_System_CheckAdmin as _System_CheckAdmin


	'取得包含文件
	Public Sub Flash_InitIncludeFiles()
		' Each helper is given the host reference before its own Flash_InitIncludeFiles is called,
		' so its initialisation already sees this page as host. Calling this method a second time
		' would replace the helpers without unloading the earlier ones.
		ASPX_Include_Const=New _Include_Const
		ASPX_Include_Const.Flash_Host_Class_Object=Flash_Host_Class_Object
		ASPX_Include_Const.Flash_InitIncludeFiles
		ASPX_Include_ConnSiteData=New _Include_ConnSiteData
		ASPX_Include_ConnSiteData.Flash_Host_Class_Object=Flash_Host_Class_Object
		ASPX_Include_ConnSiteData.Flash_InitIncludeFiles
		ASPX_System_CheckAdmin=New _System_CheckAdmin
		ASPX_System_CheckAdmin.Flash_Host_Class_Object=Flash_Host_Class_Object
		ASPX_System_CheckAdmin.Flash_InitIncludeFiles
	End Sub

	'结束包含文件
	Public Sub Flash_UnloadIncludeFiles()
		' The helpers are unloaded in the same order they were created. If Flash_InitIncludeFiles
		' never ran, the first call here dereferences Nothing and throws.
		ASPX_Include_Const.Flash_UnloadIncludeFiles
		ASPX_Include_Const=Nothing
		ASPX_Include_ConnSiteData.Flash_UnloadIncludeFiles
		ASPX_Include_ConnSiteData=Nothing
		ASPX_System_CheckAdmin.Flash_UnloadIncludeFiles
		ASPX_System_CheckAdmin=Nothing
	End Sub

	'页面初始化
	Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' This assignment must come before Flash_InitIncludeFiles, because that method copies the
		' current value into each helper; if the order were swapped, every helper would receive
		' Nothing as its host.
		Flash_Host_Class_Object=Me
		Flash_InitIncludeFiles
		Flash_Page_Init
	End Sub
	

	''' <summary>
	''' Because this property is Shared it needs no page instance, and unlike sBASE_64_CHARACTERS
	''' below it never touches the helper chain, so it still works after the helpers are unloaded.
	''' </summary>
	Public Shared ReadOnly Property BASE_64_CHARACTERS() 
		Get 
			BASE_64_CHARACTERS = "" 
		End Get 
	End Property
	
	
	''' <summary>
	''' The property has no backing field here, so both the getter and the setter go straight to the
	''' site-data helper's Conn. Assigning Conn changes the connection for every other user of that
	''' helper.
	''' </summary>
	Public Property Conn() 
		Get 
			Conn = ASPX_Include_ConnSiteData.Conn 
		End Get 
		Set
			ASPX_Include_ConnSiteData.Conn = value
		End Set 
	End Property
	
	''' <summary>
	''' Behaves like Conn: the value is stored on the site-data helper, and the page keeps nothing
	''' of its own.
	''' </summary>
	Public Property ConnStr() 
		Get 
			ConnStr = ASPX_Include_ConnSiteData.ConnStr 
		End Get 
		Set
			ASPX_Include_ConnSiteData.ConnStr = value
		End Set 
	End Property
	
	Public Property SiteTitle() 
		Get 
			SiteTitle = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle 
		End Get 
		Set
			ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle = value
		End Set 
	End Property
	
	Public Property SiteUrl() 
		Get 
			SiteUrl = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl 
		End Get 
		Set
			ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl = value
		End Set 
	End Property
	
	Public Property ComName() 
		Get 
			ComName = ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName 
		End Get 
		Set
			ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName = value
		End Set 
	End Property
	
	Public Property Address() 
		Get 
			Address = ASPX_Include_ConnSiteData.ASPX_Include_Function.Address 
		End Get 
		Set
			ASPX_Include_ConnSiteData.ASPX_Include_Function.Address = value
		End Set 
	End Property
	
	Public Property ZipCode() 
		Get 
			ZipCode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode 
		End Get 
		Set
			ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode = value
		End Set 
	End Property
	
	Public Property Telephone() 
		Get 
			Telephone = ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone 
		End Get 
		Set
			ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone = value
		End Set 
	End Property
	
	Public Property Fax() 
		Get 
			Fax = ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax 
		End Get 
		Set
			ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax = value
		End Set 
	End Property
	
	Public Property Email() 
		Get 
			Email = ASPX_Include_ConnSiteData.ASPX_Include_Function.Email 
		End Get 
		Set
			ASPX_Include_ConnSiteData.ASPX_Include_Function.Email = value
		End Set 
	End Property
	
	Public Property Keywords() 
		Get 
			Keywords = ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords 
		End Get 
		Set
			ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords = value
		End Set 
	End Property
	
	Public Property Descriptions() 
		Get 
			Descriptions = ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions 
		End Get 
		Set
			ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions = value
		End Set 
	End Property
	
	Public Property IcpNumber() 
		Get 
			IcpNumber = ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber 
		End Get 
		Set
			ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber = value
		End Set 
	End Property
	
	Public Property SiteDetail() 
		Get 
			SiteDetail = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail 
		End Get 
		Set
			ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail = value
		End Set 
	End Property
	
	Public Property SiteJs() 
		Get 
			SiteJs = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs 
		End Get 
		Set
			ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs = value
		End Set 
	End Property
	
	Public Property FlashMusic() 
		Get 
			FlashMusic = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic 
		End Get 
		Set
			ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic = value
		End Set 
	End Property
	
	Public Property FlashSlideShow() 
		Get 
			FlashSlideShow = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow 
		End Get 
		Set
			ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow = value
		End Set 
	End Property
	
	Public Property FlashLogo() 
		Get 
			FlashLogo = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo 
		End Get 
		Set
			ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo = value
		End Set 
	End Property
	
	Public Property FlashVideoMain() 
		Get 
			FlashVideoMain = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain 
		End Get 
		Set
			ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain = value
		End Set 
	End Property
	
	''' <summary>
	''' The colour properties follow the same two-level pattern; none of them validates or converts
	''' the value passed in.
	''' </summary>
	Public Property textBgColor() 
		Get 
			textBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor 
		End Get 
		Set
			ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor = value
		End Set 
	End Property
	
	Public Property menuOverColor() 
		Get 
			menuOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor 
		End Get 
		Set
			ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor = value
		End Set 
	End Property
	
	Public Property menuOutColor() 
		Get 
			menuOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor 
		End Get 
		Set
			ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor = value
		End Set 
	End Property
	
	Public Property btnOverColor() 
		Get 
			btnOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor 
		End Get 
		Set
			ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor = value
		End Set 
	End Property
	
	Public Property btnOutColor() 
		Get 
			btnOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor 
		End Get 
		Set
			ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor = value
		End Set 
	End Property
	
	Public Property menuBgColor() 
		Get 
			menuBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor 
		End Get 
		Set
			ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor = value
		End Set 
	End Property
	
	Public Property menuMainOverColor() 
		Get 
			menuMainOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor 
		End Get 
		Set
			ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor = value
		End Set 
	End Property
	
	Public Property menuMainOutColor() 
		Get 
			menuMainOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor 
		End Get 
		Set
			ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor = value
		End Set 
	End Property
	
	Public Property htmlBgColor() 
		Get 
			htmlBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor 
		End Get 
		Set
			ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor = value
		End Set 
	End Property
	
	Public Property Copyright() 
		Get 
			Copyright = ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright 
		End Get 
		Set
			ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright = value
		End Set 
	End Property
	
	''' <summary>
	''' This property goes three levels deep, down to the Base64 object, so it fails if the
	''' site-data helper, its function helper or that helper's Base64 object is Nothing.
	''' </summary>
	Public Property sBASE_64_CHARACTERS() 
		Get 
			sBASE_64_CHARACTERS = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS 
		End Get 
		Set
			ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS = value
		End Set 
	End Property
	
	'读取站点信息
	Public Sub SiteInfo()
		' Whatever site information this loads ends up on the function helper, where the
		' forwarding properties above can read it.
		ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteInfo
	End Sub
	
	'检查违规字符
	Public Function CheckBadChar(ByRef strChar)
		' strChar is ByRef here, so if the helper's parameter is also ByRef, any change made there
		' reaches the caller's variable.
		CheckBadChar=ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckBadChar(strChar)
	End Function
	
	'验证域名
	Public Function CheckFlashDomain()
		CheckFlashDomain=ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFlashDomain
	End Function
	
	'检查文件
	Public Function CheckFile(ByRef FilePath)
		' The path is passed on exactly as given; the result is whatever the function helper
		' returns.
		CheckFile=ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFile(FilePath)
	End Function
	
	'读取txt文本
	Public Function ReadText(ByRef Fileurl, ByRef Charset)
		' Both arguments are handed to the function helper unchanged, in the same order.
		ReadText=ASPX_Include_ConnSiteData.ASPX_Include_Function.ReadText(Fileurl, Charset)
	End Function

	'Base64编码
	Public Function Base64Encode(asContents)
		' The four text-conversion wrappers from here onwards all call the Base64 object three
		' levels down, so they share its lifetime.
		Base64Encode=ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Encode(asContents)
	End Function

	'Base64解码
	Public Function Base64Decode(asContents)
		Base64Decode=ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Decode(asContents)
	End Function

	'计算ANSI及UNICODE转换后长度
	Public Function strUnicodeLen(asContents)
		strUnicodeLen=ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicodeLen(asContents)
	End Function

	'UNICODE转ANSI
	Public Function strUnicode2Ansi(asContents)
		strUnicode2Ansi=ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicode2Ansi(asContents)
	End Function

	'ANSI转UNICODE
	Public Function strAnsi2Unicode(ByRef asContents)
		' Unlike the three wrappers above it, this one takes its argument ByRef and passes it on
		' as it is.
		strAnsi2Unicode=ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strAnsi2Unicode(asContents)
	End Function 
	
	'替换掉不安全的HTML标记把它转化为文字
	Public Function ReplaceBadChar(ByRef strChar)
		' Unlike CheckBadChar, this call goes to the admin-check helper rather than the function
		' helper.
		ReplaceBadChar=ASPX_System_CheckAdmin.ReplaceBadChar(strChar)
	End Function
	'图片分类: 分类树的列表、添加、改名与删除, 见 _System_CheckAdmin.SortPage
	Public Sub Flash_Page_Init()
		' Only the constant and admin-check helpers get Flash_Page_Init here; the site-data helper
		' is initialised through Flash_InitIncludeFiles alone.
		ASPX_Include_Const.Flash_Page_Init()
		ASPX_System_CheckAdmin.Flash_Page_Init()
		' SortPage receives three strings: a name, this page's own path and the kind "image". The
		' list, add, rename and delete handling all happens inside that call.
		ASPX_System_CheckAdmin.SortPage("SytaVex_ImageSort", "/System/ImageSort.aspx", "image")
		' The helpers are released here, at the end of Page_Load, so any later page event that
		' reads a forwarding property would find them set to Nothing.
		Flash_UnloadIncludeFiles()
	End Sub

End Class
