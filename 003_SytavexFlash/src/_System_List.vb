' Renders an admin page for deleting content in bulk: a row of links for each content kind and,
' when the request names a valid kind, a table of that kind's rows with a checkbox each, posted to
' DelContent. Page_Load sets the page as the shared host object, builds three helper objects, then
' runs Flash_Page_Init, which releases those helpers when it finishes. Most properties and
' functions only forward to the helpers, so they work only between Flash_InitIncludeFiles and
' Flash_UnloadIncludeFiles. The data path is one read of the table chosen by Datafrom, written
' straight into the response.
Imports System.Web.HttpContext
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.Page

Partial Public Class _System_List

    Inherits System.Web.UI.Page
	
	''' <summary>
	''' Set to this page in Page_Load and handed to each helper before it initialises, so the
	''' helpers can reach back into the page.
	''' </summary>
	Public Flash_Host_Class_Object As Object
	''' <summary>
	''' Row counter for the listing; reset to 0 before each read and printed under the table, so an
	''' empty table shows "0 items".
	''' </summary>
	Public Result
	''' <summary>
	''' Holds one of the six accepted kind names or the empty string once Flash_Page_Init has
	''' checked it.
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

	Public ASPX_Include_Const As _Include_Const
	Public ASPX_Include_ConnSiteData As _Include_ConnSiteData
	Public ASPX_System_CheckAdmin As _System_CheckAdmin

	Public Shared ReadOnly Property BASE_64_CHARACTERS
		Get
			Return ""
		End Get
	End Property

	''' <summary>
	''' Forwarded to the connection helper; any access before Flash_InitIncludeFiles or after
	''' Flash_UnloadIncludeFiles fails because ASPX_Include_ConnSiteData is then Nothing.
	''' </summary>
	Public Property Conn
		Get
			Return ASPX_Include_ConnSiteData.Conn
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.Conn = value
		End Set
	End Property

	Public Property ConnStr
		Get
			Return ASPX_Include_ConnSiteData.ConnStr
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ConnStr = value
		End Set
	End Property

	''' <summary>
	''' From here on, the site settings live one level deeper, on the helper's ASPX_Include_Function
	''' object; reading or writing them here changes that object directly.
	''' </summary>
	Public Property SiteTitle
		Get
			Return ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle = value
		End Set
	End Property

	Public Property SiteUrl
		Get
			Return ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl = value
		End Set
	End Property

	Public Property ComName
		Get
			Return ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName = value
		End Set
	End Property

	Public Property Address
		Get
			Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Address
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.Address = value
		End Set
	End Property

	Public Property ZipCode
		Get
			Return ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode = value
		End Set
	End Property

	Public Property Telephone
		Get
			Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone = value
		End Set
	End Property

	Public Property Fax
		Get
			Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax = value
		End Set
	End Property

	Public Property Email
		Get
			Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Email
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.Email = value
		End Set
	End Property

	Public Property Keywords
		Get
			Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords = value
		End Set
	End Property

	Public Property Descriptions
		Get
			Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions = value
		End Set
	End Property

	Public Property IcpNumber
		Get
			Return ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber = value
		End Set
	End Property

	Public Property SiteDetail
		Get
			Return ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail = value
		End Set
	End Property

	Public Property SiteJs
		Get
			Return ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs = value
		End Set
	End Property

	Public Property FlashMusic
		Get
			Return ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic = value
		End Set
	End Property

	Public Property FlashSlideShow
		Get
			Return ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow = value
		End Set
	End Property

	Public Property FlashLogo
		Get
			Return ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo = value
		End Set
	End Property

	Public Property FlashVideoMain
		Get
			Return ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain = value
		End Set
	End Property

	Public Property textBgColor
		Get
			Return ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor = value
		End Set
	End Property

	Public Property menuOverColor
		Get
			Return ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor = value
		End Set
	End Property

	Public Property menuOutColor
		Get
			Return ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor = value
		End Set
	End Property

	Public Property btnOverColor
		Get
			Return ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor = value
		End Set
	End Property

	Public Property btnOutColor
		Get
			Return ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor = value
		End Set
	End Property

	Public Property menuBgColor
		Get
			Return ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor = value
		End Set
	End Property

	Public Property menuMainOverColor
		Get
			Return ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor = value
		End Set
	End Property

	Public Property menuMainOutColor
		Get
			Return ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor = value
		End Set
	End Property

	Public Property htmlBgColor
		Get
			Return ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor = value
		End Set
	End Property

	Public Property Copyright
		Get
			Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright = value
		End Set
	End Property

	''' <summary>
	''' Reaches through two helper levels to the Base64 object, so it needs the same initialised
	''' helpers as the other forwarding properties.
	''' </summary>
	Public Property sBASE_64_CHARACTERS
		Get
			Return ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS = value
		End Set
	End Property

	''' <summary>
	''' Order matters: each helper gets the host object before its own Flash_InitIncludeFiles runs,
	''' so that method can already use the page.
	''' </summary>
	Public Sub Flash_InitIncludeFiles()
		ASPX_Include_Const = New _Include_Const
		ASPX_Include_Const.Flash_Host_Class_Object = Flash_Host_Class_Object
		ASPX_Include_Const.Flash_InitIncludeFiles()
		ASPX_Include_ConnSiteData = New _Include_ConnSiteData
		ASPX_Include_ConnSiteData.Flash_Host_Class_Object = Flash_Host_Class_Object
		ASPX_Include_ConnSiteData.Flash_InitIncludeFiles()
		ASPX_System_CheckAdmin = New _System_CheckAdmin
		ASPX_System_CheckAdmin.Flash_Host_Class_Object = Flash_Host_Class_Object
		ASPX_System_CheckAdmin.Flash_InitIncludeFiles()
	End Sub '**** Sub Flash_InitIncludeFiles ****

	''' <summary>
	''' Each helper unloads itself before its reference is cleared; after this, every forwarding
	''' member on this page fails until Flash_InitIncludeFiles runs again.
	''' </summary>
	Public Sub Flash_UnloadIncludeFiles()
		ASPX_Include_Const.Flash_UnloadIncludeFiles()
		ASPX_Include_Const = Nothing
		ASPX_Include_ConnSiteData.Flash_UnloadIncludeFiles()
		ASPX_Include_ConnSiteData = Nothing
		ASPX_System_CheckAdmin.Flash_UnloadIncludeFiles()
		ASPX_System_CheckAdmin = Nothing
	End Sub '**** Sub Flash_UnloadIncludeFiles ****

	Public Sub SiteInfo()
		ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteInfo()
	End Sub '**** Public Sub ****
	
	''' <summary>
	''' Arguments are passed ByRef straight through, so any change the helper makes to strChar
	''' reaches the caller's variable.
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

	Public Function ReadText(ByRef Fileurl, ByRef Charset)
		ReadText = ASPX_Include_ConnSiteData.ASPX_Include_Function.ReadText(Fileurl, Charset)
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
	''' Unlike the other forwarders, this goes to the admin-check helper rather than the connection
	''' helper.
	''' </summary>
	Public Function ReplaceBadChar(ByRef strChar)
		ReplaceBadChar = ASPX_System_CheckAdmin.ReplaceBadChar(strChar)
	End Function

	''' <summary>
	''' The host must be set before the helpers are built, and the helpers must exist before
	''' Flash_Page_Init calls into them.
	''' </summary>
	Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
		Flash_Host_Class_Object = Me
		Flash_InitIncludeFiles()
			Flash_Page_Init()
	End Sub
	'成批删除的列表: Datafrom 为 News、Image、Video、Block、Message 或 Rotation, 列出其各条(带勾选框), 提交到 DelContent; 无 Datafrom 时列出可选的种类
	Public Sub Flash_Page_Init()
		Dim rs, NameField, Kind
		' Both helpers run their page setup before any output is written.
		ASPX_Include_Const.Flash_Page_Init()
		ASPX_System_CheckAdmin.Flash_Page_Init()
		' Appending "" turns a missing query or form value into an empty string, so the Select
		' Case below always gets a string.
		Datafrom = Request("Datafrom") & ""
		' Only these six exact names survive; for example "News" gives the column NewsName,
		' "Message" gives mMesName, and any other value such as "Foo" is cleared, so only the kind
		' links are shown.
		Select Case Datafrom
			Case "News", "Image", "Video", "Block" : NameField = Datafrom & "Name"
			Case "Message" : NameField = "mMesName"
			Case "Rotation" : NameField = "FlashText"
			Case Else : Datafrom = ""
		End Select
		Response.Write("<html><head>" & _Include_Const.Charsetutf8 & "<title>Delete in bulk</title></head><body><h3>Delete in bulk</h3><p>")
		' The kind links are always written, whether or not a valid kind was chosen.
		For Each Kind In New String() {"News", "Image", "Video", "Block", "Message", "Rotation"}
			Response.Write("<a href=""/System/List.aspx?Datafrom=" & Kind & """>" & Kind & "</a> ")
		Next
		Response.Write("</p>")
		If Datafrom <> "" Then
			Result = 0
			' The chosen kind travels to DelContent in the Result query value, and a browser
			' confirm dialog must be accepted before the form posts.
			Response.Write("<form method=""post"" action=""/System/DelContent.aspx?Result=" & Datafrom & """ onsubmit=""return confirm('Delete the ticked items?');""><table border=""1""><tr><th></th><th>ID</th><th>" & Datafrom & "</th></tr>")
			' The object type comes from the constants class; it is used as a recordset with Open,
			' EOF, MoveNext and Close.
			rs = CreateObject(_Include_Const.CE_RS)
			' Table and column names come only from the whitelist above. With "Image" the query is
			' select ID,ImageName as ItemName from SytaVex_Image order by ID desc, so the newest
			' IDs come first.
			rs.Open("select ID," & NameField & " as ItemName from SytaVex_" & Datafrom & " order by ID desc", Conn, 1, 1)
			Do While Not rs.EOF
				Result = Result + 1
				' Every checkbox shares the name Selectid, so the posted form carries all ticked
				' IDs under that one name. Appending "" turns a null name into an empty string
				' before HTML encoding.
				Response.Write("<tr><td><input type=""checkbox"" name=""Selectid"" value=""" & rs("ID") & """ /></td><td>" & rs("ID") & "</td><td>" & Server.HtmlEncode(rs("ItemName") & "") & "</td></tr>")
				rs.MoveNext()
			Loop
			' The recordset is closed before the page output is finished.
			rs.Close()
			Response.Write("</table><p>" & Result & " items. <input type=""submit"" value=""Delete the ticked items"" /></p></form>")
		End If
		Response.Write("</body></html>")
		' The helpers are released here, at the end of the page work, so no forwarding member can
		' be used after this call.
		Flash_UnloadIncludeFiles()
	End Sub
End Class
