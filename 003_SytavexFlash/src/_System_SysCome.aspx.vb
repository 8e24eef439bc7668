Imports System.Web.HttpContext

Partial Public Class _System_SysCome
	Inherits System.Web.UI.Page
	''' <summary>
	''' Holds the page itself once Page_Load runs. Flash_InitIncludeFiles copies this reference into
	''' each component it creates, so all three components share this page as their host. Like the
	''' other fields here declared without As, it is typed Object and bound late.
	''' </summary>
	Public Flash_Host_Class_Object
	''' <summary>
	''' Filled by Flash_Page_Init from the SERVER_SOFTWARE server variable, and HTML-encoded when it
	''' is written into the server table.
	''' </summary>
	Public thesoft
	''' <summary>
	''' Filled by Flash_Page_Init from Environment.OSVersion as text, and HTML-encoded on output
	''' like thesoft.
	''' </summary>
	Public vOS
	Public m_SQL
	''' <summary>
	''' Every CountOf call shares this field. Each call assigns a new recordset here, opens it and
	''' closes it, so after Flash_Page_Init ends it refers to the closed recordset of the last
	''' count.
	''' </summary>
	Public rs As ADODB.Recordset
	''' <summary>
	''' The six count fields from here to m_Videos are each filled by one CountOf call in
	''' Flash_Page_Init, then written into the welcome table in that same order.
	''' </summary>
	Public m_ManageNumber
	Public m_Message
	Public m_About
	Public m_News
	Public m_Case
	Public m_Videos
	Public SysRootDir
	Public Str_Soft_Version
	''' <summary>
	''' This class never assigns the fields from here to SiteManageCode. Only CompanyAdminName,
	''' CompanyLoginSystem and CompanyAdminLoginIP are read, by Flash_Page_Init, where an unset one
	''' is concatenated as an empty string.
	''' </summary>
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
	''' Flash_InitIncludeFiles sets this and Flash_UnloadIncludeFiles resets it to Nothing.
	''' Flash_Page_Init calls its page-init step first, so that step runs before the admin
	''' component's step and before the counts.
	''' </summary>
	Public ASPX_Include_Const As _Include_Const

	''' <summary>
	''' Creates the components in a fixed order. Each one gets the host before its own init runs, so
	''' that init can already use the host.
	''' </summary>
	Public Sub Flash_InitIncludeFiles()
		ASPX_Include_Const = New _Include_Const
		ASPX_Include_Const.Flash_Host_Class_Object = Flash_Host_Class_Object
		ASPX_Include_Const.Flash_InitIncludeFiles()

		' Created after the constants component, so that component already exists and is
		' initialized when this one's init runs. Most forwarding members below reach through this
		' component's ASPX_Include_Function.
		ASPX_Include_ConnSiteData = New _Include_ConnSiteData
		ASPX_Include_ConnSiteData.Flash_Host_Class_Object = Flash_Host_Class_Object
		ASPX_Include_ConnSiteData.Flash_InitIncludeFiles()

		ASPX_System_CheckAdmin = New _System_CheckAdmin
		ASPX_System_CheckAdmin.Flash_Host_Class_Object = Flash_Host_Class_Object
		ASPX_System_CheckAdmin.Flash_InitIncludeFiles()
	End Sub

	''' <summary>
	''' Only valid after Flash_InitIncludeFiles. A component that was never created, or was already
	''' released by an earlier call, makes this throw a NullReferenceException. Each component is
	''' set to Nothing right after it is unloaded.
	''' </summary>
	Public Sub Flash_UnloadIncludeFiles()
		ASPX_Include_Const.Flash_UnloadIncludeFiles()
		ASPX_Include_Const = Nothing

		ASPX_Include_ConnSiteData.Flash_UnloadIncludeFiles()
		ASPX_Include_ConnSiteData = Nothing

		ASPX_System_CheckAdmin.Flash_UnloadIncludeFiles()
		ASPX_System_CheckAdmin = Nothing
	End Sub

	''' <summary>
	''' Shared, so it reads from the _Include_Const type and works without an instance or init.
	''' sBASE_64_CHARACTERS differs: it goes through the loaded components.
	''' </summary>
	Public Shared ReadOnly Property BASE_64_CHARACTERS()
		Get
			BASE_64_CHARACTERS = _Include_Const.BASE_64_CHARACTERS
		End Get
	End Property
	''' <summary>
	''' The properties below keep no state of their own. Each get and set goes straight to the
	''' components, so they only work between init and unload. A value set here is stored in the
	''' component, not on the page.
	''' </summary>
	Public Property [Conn]
		Get
			' CountOf passes this value to Recordset.Open as the active connection, so every count
			' in Flash_Page_Init runs through whatever the connection component holds here.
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
	Public Property [SiteTitle]
		Get
			[SiteTitle] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[SiteTitle]
		End Get
		Set(Value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.[SiteTitle] = Value
		End Set
	End Property
	Public Property [SiteUrl]
		Get
			[SiteUrl] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[SiteUrl]
		End Get
		Set(Value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.[SiteUrl] = Value
		End Set
	End Property
	Public Property [ComName]
		Get
			[ComName] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[ComName]
		End Get
		Set(Value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.[ComName] = Value
		End Set
	End Property
	Public Property [Address]
		Get
			[Address] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[Address]
		End Get
		Set(Value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.[Address] = Value
		End Set
	End Property
	Public Property [ZipCode]
		Get
			[ZipCode] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[ZipCode]
		End Get
		Set(Value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.[ZipCode] = Value
		End Set
	End Property
	Public Property [Telephone]
		Get
			[Telephone] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[Telephone]
		End Get
		Set(Value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.[Telephone] = Value
		End Set
	End Property
	Public Property [Fax]
		Get
			[Fax] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[Fax]
		End Get
		Set(Value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.[Fax] = Value
		End Set
	End Property
	Public Property [Email]
		Get
			[Email] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[Email]
		End Get
		Set(Value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.[Email] = Value
		End Set
	End Property
	Public Property [Keywords]
		Get
			[Keywords] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[Keywords]
		End Get
		Set(Value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.[Keywords] = Value
		End Set
	End Property
	Public Property [Descriptions]
		Get
			[Descriptions] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[Descriptions]
		End Get
		Set(Value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.[Descriptions] = Value
		End Set
	End Property
	Public Property [IcpNumber]
		Get
			[IcpNumber] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[IcpNumber]
		End Get
		Set(Value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.[IcpNumber] = Value
		End Set
	End Property
	Public Property [SiteDetail]
		Get
			[SiteDetail] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[SiteDetail]
		End Get
		Set(Value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.[SiteDetail] = Value
		End Set
	End Property
	Public Property [SiteJs]
		Get
			[SiteJs] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[SiteJs]
		End Get
		Set(Value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.[SiteJs] = Value
		End Set
	End Property
	Public Property [FlashMusic]
		Get
			[FlashMusic] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[FlashMusic]
		End Get
		Set(Value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.[FlashMusic] = Value
		End Set
	End Property
	Public Property [FlashSlideShow]
		Get
			[FlashSlideShow] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[FlashSlideShow]
		End Get
		Set(Value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.[FlashSlideShow] = Value
		End Set
	End Property
	Public Property [FlashLogo]
		Get
			[FlashLogo] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[FlashLogo]
		End Get
		Set(Value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.[FlashLogo] = Value
		End Set
	End Property
	Public Property [FlashVideoMain]
		Get
			[FlashVideoMain] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[FlashVideoMain]
		End Get
		Set(Value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.[FlashVideoMain] = Value
		End Set
	End Property
	Public Property [textBgColor]
		Get
			[textBgColor] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[textBgColor]
		End Get
		Set(Value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.[textBgColor] = Value
		End Set
	End Property
	Public Property [menuOverColor]
		Get
			[menuOverColor] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[menuOverColor]
		End Get
		Set(Value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.[menuOverColor] = Value
		End Set
	End Property
	Public Property [menuOutColor]
		Get
			[menuOutColor] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[menuOutColor]
		End Get
		Set(Value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.[menuOutColor] = Value
		End Set
	End Property
	Public Property [btnOverColor]
		Get
			[btnOverColor] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[btnOverColor]
		End Get
		Set(Value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.[btnOverColor] = Value
		End Set
	End Property
	Public Property [btnOutColor]
		Get
			[btnOutColor] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[btnOutColor]
		End Get
		Set(Value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.[btnOutColor] = Value
		End Set
	End Property
	Public Property [menuBgColor]
		Get
			[menuBgColor] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[menuBgColor]
		End Get
		Set(Value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.[menuBgColor] = Value
		End Set
	End Property
	Public Property [menuMainOverColor]
		Get
			[menuMainOverColor] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[menuMainOverColor]
		End Get
		Set(Value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.[menuMainOverColor] = Value
		End Set
	End Property
	Public Property [menuMainOutColor]
		Get
			[menuMainOutColor] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[menuMainOutColor]
		End Get
		Set(Value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.[menuMainOutColor] = Value
		End Set
	End Property
	Public Property [htmlBgColor]
		Get
			[htmlBgColor] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[htmlBgColor]
		End Get
		Set(Value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.[htmlBgColor] = Value
		End Set
	End Property
	Public Property [Copyright]
		Get
			[Copyright] = ASPX_Include_ConnSiteData.ASPX_Include_Function.[Copyright]
		End Get
		Set(Value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.[Copyright] = Value
		End Set
	End Property
	''' <summary>
	''' Reaches through three component levels; if any of them is Nothing, the call throws.
	''' </summary>
	Public Property [sBASE_64_CHARACTERS]
		Get
			[sBASE_64_CHARACTERS] = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.[sBASE_64_CHARACTERS]
		End Get
		Set(Value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.[sBASE_64_CHARACTERS] = Value
		End Set
	End Property
	Public Sub SiteInfo()
		' Forwards to the function component with no arguments and no result. Nothing in this
		' class calls it.
		ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteInfo()
	End Sub
	''' <summary>
	''' The ByRef argument is passed on unchanged. Making it ByVal here would stop any write-back by
	''' the callee from reaching the caller.
	''' </summary>
	Public Function CheckBadChar(ByRef strChar)
		CheckBadChar = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckBadChar(strChar)
	End Function
	Public Function CheckFlashDomain()
		CheckFlashDomain = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFlashDomain()
	End Function
	''' <summary>
	''' Like CheckBadChar, this passes FilePath ByRef straight through, and ReadText does the same
	''' with both of its arguments, so a write-back by the callee reaches the caller.
	''' </summary>
	Public Function CheckFile(ByRef FilePath)
		CheckFile = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFile(FilePath)
	End Function
	Public Function ReadText(ByRef Fileurl, ByRef Charset)
		ReadText = ASPX_Include_ConnSiteData.ASPX_Include_Function.ReadText(Fileurl, Charset)
	End Function
	''' <summary>
	''' The Base64 helpers sit one level deeper, in ASPX_Include_Base64 under ASPX_Include_Function.
	''' </summary>
	Public Function Base64Encode(ByVal asContents)
		Base64Encode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Encode(asContents)
	End Function
	''' <summary>
	''' Base64Decode and Base64Encode both take ByVal arguments, so the helper they call cannot
	''' change the caller's variable.
	''' </summary>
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
	''' Unlike the four Base64 helpers above it, this one takes its argument ByRef, so any
	''' write-back by the callee reaches the caller.
	''' </summary>
	Public Function strAnsi2Unicode(ByRef asContents)
		strAnsi2Unicode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strAnsi2Unicode(asContents)
	End Function
	''' <summary>
	''' Delegates to the admin-check component, not to ASPX_Include_Function as CheckBadChar does.
	''' </summary>
	Public Function ReplaceBadChar(ByRef strChar)
		ReplaceBadChar = ASPX_System_CheckAdmin.ReplaceBadChar(strChar)
	End Function

	''' <summary>
	''' Field order has no effect in VB, so these can be declared after the members that use them.
	''' Flash_InitIncludeFiles assigns both of them.
	''' </summary>
	Public ASPX_Include_ConnSiteData As _Include_ConnSiteData
	Public ASPX_System_CheckAdmin As _System_CheckAdmin

	''' <summary>
	''' All output for the request is produced inside this handler. The components are created, used
	''' and released within the one Load event.
	''' </summary>
	Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
		' The host must be set before Flash_InitIncludeFiles, which copies this field into each
		' component. If it were set later, every component would hold Nothing as its host.
		Flash_Host_Class_Object = Me

		Flash_InitIncludeFiles()

		' This runs only after the components exist, because the forwarding properties and helpers
		' on this page reach through them.
		Flash_Page_Init()
	End Sub
	'后台欢迎页: 管理员、留言、公司介绍、新闻、案例(图片)、视频的数目, 及服务器信息
	Public Sub Flash_Page_Init()
		' The two component page-init steps run before any count query and before anything is
		' written to the response.
		ASPX_Include_Const.Flash_Page_Init()
		ASPX_System_CheckAdmin.Flash_Page_Init()
		' Each count is a separate query on one table. The table names are literals in this method
		' and are never taken from the request.
		m_ManageNumber = CountOf("FlashCompanyAdmin")
		m_Message = CountOf("SytaVex_Message")
		m_About = CountOf("SytaVex_About")
		m_News = CountOf("SytaVex_News")
		m_Case = CountOf("SytaVex_Image")
		m_Videos = CountOf("SytaVex_Video")
		thesoft = Request.ServerVariables("SERVER_SOFTWARE")
		vOS = Environment.OSVersion.ToString()
		' Charsetutf8 is read from the _Include_Const type rather than the instance, and it goes
		' into the head exactly as it is.
		Response.Write("<html><head>" & _Include_Const.Charsetutf8 & "<title>Welcome</title></head><body>")
		' Appending an empty string turns an unset field into an empty string before HtmlEncode.
		' CompanyLoginSystem is concatenated without encoding.
		Response.Write("<h3>Welcome, " & Server.HtmlEncode(CompanyAdminName & "") & "</h3><p>Signed in " & CompanyLoginSystem & " times, from " & Server.HtmlEncode(CompanyAdminLoginIP & "") & ".</p>")
		' The counts from CountOf are concatenated into the cells without HtmlEncode, here and in
		' the next two writes.
		Response.Write("<table border=""1""><tr><th>Administrators</th><td id=""admins"">" & m_ManageNumber & "</td></tr><tr><th>Messages</th><td id=""messages"">" & m_Message & "</td></tr>")
		Response.Write("<tr><th>About pages</th><td id=""about"">" & m_About & "</td></tr><tr><th>News</th><td id=""news"">" & m_News & "</td></tr>")
		Response.Write("<tr><th>Cases</th><td id=""cases"">" & m_Case & "</td></tr><tr><th>Videos</th><td id=""videos"">" & m_Videos & "</td></tr></table>")
		Response.Write("<h3>Server</h3><table border=""1""><tr><th>Server software</th><td>" & Server.HtmlEncode(thesoft & "") & "</td></tr><tr><th>Operating system</th><td>" & Server.HtmlEncode(vOS & "") & "</td></tr>")
		' The concatenation turns Now() into text, so its format follows the current culture of
		' the request thread. SERVER_NAME is encoded like the other server values.
		Response.Write("<tr><th>Server name</th><td>" & Server.HtmlEncode(Request.ServerVariables("SERVER_NAME") & "") & "</td></tr><tr><th>Server time</th><td>" & Now() & "</td></tr>")
		' DB is read as a shared member of the _Include_ConnSiteData type and written without
		' encoding.
		Response.Write("<tr><th>Database</th><td>" & _Include_ConnSiteData.DB & "</td></tr></table></body></html>")
		' Releasing the components at the end of page init makes the forwarding properties, and
		' the Conn access in CountOf, throw after this line. A second Flash_Page_Init call without
		' a new Flash_InitIncludeFiles would throw at its first line, because ASPX_Include_Const
		' is already Nothing.
		Flash_UnloadIncludeFiles()
	End Sub

	'表 sTable 的记录数
	Private Function CountOf(sTable)
		' The table name is joined into the SQL text, so sTable must be a bare table name. For
		' example, CountOf("SytaVex_News") runs select count(*) from SytaVex_News. m_SQL keeps the
		' last statement after the call.
		m_SQL = "select count(*) from " & sTable
		' CreateObject makes a late-bound COM object from the ProgID held in _Include_Const.CE_RS.
		' It is stored in rs, which is typed ADODB.Recordset, so the object must be compatible
		' with that type.
		rs = CreateObject(_Include_Const.CE_RS)
		' In ADO, cursor type 1 is adOpenKeyset and lock type 1 is adLockReadOnly, since the count
		' is only read. Conn goes through the connection component, so this call fails once the
		' components are unloaded.
		rs.Open(m_SQL, Conn, 1, 1)
		' count(*) yields exactly one row with one column, so index 0 addresses the count. This
		' step must stay before rs.Close.
		CountOf = rs(0)
		' Closing releases the recordset but leaves the connection as it is, so all six counts in
		' Flash_Page_Init share the same connection.
		rs.Close()
	End Function

End Class
