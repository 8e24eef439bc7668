' Serves the admin page that adds, edits and deletes rows of the SytaVex_About table, whose rows
' form a tree through ParentID and SortPath. Page_Load makes the page its own host object, builds
' the three helper objects in Flash_InitIncludeFiles, and then runs Flash_Page_Init, which reads
' Result and ID from the request. A Save or Del request writes through the connection helper and
' then calls a message box that points at the about list. With no Result, the page loads the
' record (or the parent choices for a new one) and writes a plain HTML form. The pass-through
' properties and functions all reach the helper objects, so they work only between the init and
' unload calls.
Partial Public Class _System_AboutEdit
 Inherits System.Web.UI.Page
''' <summary>
''' Holds the page itself once Page_Load runs; Flash_InitIncludeFiles copies it into each helper
''' before that helper initialises.
''' </summary>
Public Flash_Host_Class_Object
''' <summary>
''' Action selector taken from the request: "Save", "Del", or anything else (including empty) to
''' show the form.
''' </summary>
Public Result
''' <summary>
''' Record key after Val, so a missing or non-numeric ID becomes 0, which the page treats as adding
''' a new row.
''' </summary>
Public ID
''' <summary>
''' These fields carry one record's values from the posted form or the database row into the HTML
''' written by Flash_Page_Init.
''' </summary>
Public AboutName
Public Content
Public AddTime
Public UpdateTime
Public ParentID
Public SortPath
Public SeoKeywords
Public SeoDescription
Public ShortReadme
Public AboutImage
Public AboutType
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
	Public Shared ReadOnly Property BASE_64_CHARACTERS
		Get
				BASE_64_CHARACTERS = ""
		End Get
	End Property
	''' <summary>
	''' Each property below reads and writes straight through to ASPX_Include_ConnSiteData or its
	''' function helper. That object is Nothing before Flash_InitIncludeFiles and after
	''' Flash_UnloadIncludeFiles, so using these outside that window raises a null reference error.
	''' </summary>
	Public Property Conn
		Get
						Conn = ASPX_Include_ConnSiteData.Conn
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.Conn = value
		End Set
	End Property
	Public Property ConnStr
		Get
						ConnStr = ASPX_Include_ConnSiteData.ConnStr
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ConnStr = value
		End Set
	End Property
	Public Property SiteTitle
		Get
						SiteTitle = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle = value
		End Set
	End Property
	Public Property SiteUrl
		Get
						SiteUrl = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl = value
		End Set
	End Property
	Public Property ComName
		Get
						ComName = ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName = value
		End Set
	End Property
	Public Property Address
		Get
						Address = ASPX_Include_ConnSiteData.ASPX_Include_Function.Address
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.Address = value
		End Set
	End Property
	Public Property ZipCode
		Get
						ZipCode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode = value
		End Set
	End Property
	Public Property Telephone
		Get
						Telephone = ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone = value
		End Set
	End Property
	Public Property Fax
		Get
						Fax = ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax = value
		End Set
	End Property
	Public Property Email
		Get
						Email = ASPX_Include_ConnSiteData.ASPX_Include_Function.Email
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.Email = value
		End Set
	End Property
	Public Property Keywords
		Get
						Keywords = ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords = value
		End Set
	End Property
	Public Property Descriptions
		Get
						Descriptions = ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions = value
		End Set
	End Property
	Public Property IcpNumber
		Get
						IcpNumber = ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber = value
		End Set
	End Property
	Public Property SiteDetail
		Get
						SiteDetail = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail = value
		End Set
	End Property
	Public Property SiteJs
		Get
						SiteJs = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs = value
		End Set
	End Property
	Public Property FlashMusic
		Get
						FlashMusic = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic = value
		End Set
	End Property
	Public Property FlashSlideShow
		Get
						FlashSlideShow = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow = value
		End Set
	End Property
	Public Property FlashLogo
		Get
						FlashLogo = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo = value
		End Set
	End Property
	Public Property FlashVideoMain
		Get
						FlashVideoMain = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain = value
		End Set
	End Property
	Public Property textBgColor
		Get
						textBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor = value
		End Set
	End Property
	Public Property menuOverColor
		Get
						menuOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor = value
		End Set
	End Property
	Public Property menuOutColor
		Get
						menuOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor = value
		End Set
	End Property
	Public Property btnOverColor
		Get
						btnOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor = value
		End Set
	End Property
	Public Property btnOutColor
		Get
						btnOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor = value
		End Set
	End Property
	Public Property menuBgColor
		Get
						menuBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor = value
		End Set
	End Property
	Public Property menuMainOverColor
		Get
						menuMainOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor = value
		End Set
	End Property
	Public Property menuMainOutColor
		Get
						menuMainOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor = value
		End Set
	End Property
	Public Property htmlBgColor
		Get
						htmlBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor = value
		End Set
	End Property
	Public Property Copyright
		Get
						Copyright = ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright
		End Get
		Set(ByVal value)
			ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright = value
		End Set
	End Property
	''' <summary>
	''' Passes through two levels, to the Base64 helper held by the function helper of the
	''' connection helper.
	''' </summary>
	Public Property sBASE_64_CHARACTERS
		Get
				sBASE_64_CHARACTERS = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS
		End Get
		Set(ByVal value)
				ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS = value
		End Set
	End Property
	''' <summary>
	''' The wrappers from here on forward their arguments unchanged to the helper chain; ByRef
	''' parameters stay ByRef, so a helper that changes the argument changes the caller's variable.
	''' </summary>
	Public Sub SiteInfo()
			ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteInfo()
	End Sub
	Public Function CheckBadChar(ByRef strChar)
					CheckBadChar = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckBadChar(strChar)
	End Function
	Public Function CheckFlashDomain()
					CheckFlashDomain = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFlashDomain()
	End Function
	Public Function CheckFile(ByRef FilePath)
					CheckFile = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFile(FilePath)
	End Function
	Public Function ReadText(ByRef Fileurl,ByRef Charset)
					ReadText = ASPX_Include_ConnSiteData.ASPX_Include_Function.ReadText(Fileurl,Charset)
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
	Public Function ReplaceBadChar(ByRef strChar)
					' Unlike the wrappers above, this one goes to the admin-check helper rather
					' than the function helper.
					ReplaceBadChar = ASPX_System_CheckAdmin.ReplaceBadChar(strChar)
	End Function
	Public ASPX_Include_Const As _Include_Const
	Public ASPX_Include_ConnSiteData As _Include_ConnSiteData
	Public ASPX_System_CheckAdmin As _System_CheckAdmin
''' <summary>
''' Builds the helpers in the order Const, ConnSiteData, CheckAdmin; each one gets the host object
''' before its own Flash_InitIncludeFiles, so that step can reach back to this page.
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

	End Sub
''' <summary>
''' Unloads each helper and drops the reference, in the same order as they were built; after this
''' the pass-through members above can no longer be used.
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
	''' The host object has to be set first, because Flash_InitIncludeFiles hands that value to
	''' every helper.
	''' </summary>
	Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
Flash_Host_Class_Object = Me

Flash_InitIncludeFiles()

Flash_Page_Init()

	End Sub
	'关于我们页面: 无 Result 时为表单(有 ID 为修改, 否则添加, 添加时可选上级页面); Result=Save 保存(须有标题); Result=Del 删除(连同下级页面)
	Public Sub Flash_Page_Init()
		Dim rs, Options
		' The Const and CheckAdmin helpers run their page setup before any request value is read
		' or any query runs.
		ASPX_Include_Const.Flash_Page_Init()
		ASPX_System_CheckAdmin.Flash_Page_Init()
		' Appending "" turns a missing value into an empty string, so the Select Case never
		' compares against Nothing.
		Result = Request("Result") & ""
		' Val reads leading digits only: "12" and "12abc" both give 12, while "" or "abc" give 0.
		ID = Val(Request("ID") & "")
		Select Case Result
			Case "Save"
				AboutName = Trim(Request.Form("AboutName") & "")
				' The empty-title branch unloads the helpers before calling the message box, the
				' same order used by the save and delete branches below.
				If AboutName = "" Then
					Flash_UnloadIncludeFiles()
					Call New Sytavex.Web._Function().ReturnMsgBox("Enter the page title.", "")
				End If
				' Missing form fields become empty strings; AboutType goes through Val, so a blank
				' or non-numeric entry is stored as 0.
				Content = Request.Form("Content") & "" : SeoKeywords = Request.Form("SeoKeywords") & "" : SeoDescription = Request.Form("SeoDescription") & ""
				ShortReadme = Request.Form("ShortReadme") & "" : AboutImage = Request.Form("AboutImage") & "" : AboutType = Val(Request.Form("AboutType") & "")
				' ID 0 means a new row, which takes its place in the tree from the chosen parent.
				If ID = 0 Then
					ParentID = Val(Request.Form("ParentID") & "")
					' The sort path is worked out from the parent row by the connection helper
					' before the insert, so it can be stored with the new row.
					SortPath = ASPX_Include_ConnSiteData.ParentSortPath("SytaVex_About", ParentID)
					' Values bind to the question marks in order, so the column list and argument
					' list must stay aligned; AddTime and UpdateTime each get their own Now()
					' call.
					Query("insert into SytaVex_About (AboutName,Content,SeoKeywords,SeoDescription,ShortReadme,AboutImage,AboutType,ParentID,SortPath,AddTime,UpdateTime) values (?,?,?,?,?,?,?,?,?,?,?)", AboutName, Content, SeoKeywords, SeoDescription, ShortReadme, AboutImage, AboutType, ParentID, SortPath, Now(), Now())
					' Called after the insert with the SortPath computed above, letting the
					' connection helper finish the path bookkeeping for the new row.
					ASPX_Include_ConnSiteData.SetNewSortPath("SytaVex_About", SortPath)
				Else
					' An edit changes only the content fields and UpdateTime; ParentID, SortPath
					' and AddTime keep their stored values, so a page cannot be moved in the tree
					' here.
					Query("update SytaVex_About set AboutName=?,Content=?,SeoKeywords=?,SeoDescription=?,ShortReadme=?,AboutImage=?,AboutType=?,UpdateTime=? where ID=?", AboutName, Content, SeoKeywords, SeoDescription, ShortReadme, AboutImage, AboutType, Now(), ID)
				End If
				Flash_UnloadIncludeFiles()
				Call New Sytavex.Web._Function().ReturnMsgBox("Saved.", "/System/AboutList.aspx")
			Case "Del"
				' The ID is passed as parsed, so a request with no ID reaches DeleteTree with 0.
				ASPX_Include_ConnSiteData.DeleteTree("SytaVex_About", ID)
				Flash_UnloadIncludeFiles()
				Call New Sytavex.Web._Function().ReturnMsgBox("Deleted.", "/System/AboutList.aspx")
		End Select
		' Options stays empty when editing, since the parent choice is written only for a new
		' page.
		Options = ""
		If ID <> 0 Then
			' The query result is handed to FoundOrBack together with a not-found message and the
			' list address, and the row it returns is what the fields below are read from.
			rs = ASPX_System_CheckAdmin.FoundOrBack(Query("select * from SytaVex_About where ID=?", ID), "There is no such page.", "/System/AboutList.aspx")
			AboutName = rs("AboutName") : Content = rs("Content") : SeoKeywords = rs("SeoKeywords") : SeoDescription = rs("SeoDescription") : ShortReadme = rs("ShortReadme")
			AboutImage = rs("AboutImage") : AboutType = rs("AboutType") : AddTime = rs("AddTime") : UpdateTime = rs("UpdateTime")
			rs.Close()
		Else
			' Builds the option list from the existing rows' AboutName values for the parent
			' dropdown.
			Options = ASPX_Include_ConnSiteData.SortOptions("SytaVex_About", "AboutName")
		End If
		' Charsetutf8 is read as a shared member of _Include_Const, and the heading switches on
		' whether ID is 0.
		Response.Write("<html><head>" & _Include_Const.Charsetutf8 & "<title>About page</title></head><body><h3>" & IIf(ID = 0, "Add an about page", "Edit an about page") & "</h3>")
		' The form posts back to this page with Result=Save and the current ID, so an edit saves
		' to the same row and a new page posts ID=0; the ampersand is written as an HTML entity
		' inside the attribute.
		Response.Write("<form method=""post"" action=""/System/AboutEdit.aspx?Result=Save&amp;ID=" & ID & """>")
		' Appending "" before HtmlEncode turns a null field into an empty string, so the encoded
		' value is always text.
		Response.Write("<p>Title: <input type=""text"" name=""AboutName"" size=""60"" value=""" & Server.HtmlEncode(AboutName & "") & """ /></p>")
		' Only a new page offers a parent; value 0 is the top level, and since an edit posts no
		' ParentID the update leaves the parent unchanged.
		If ID = 0 Then Response.Write("<p>Under: <select name=""ParentID""><option value=""0"">(top level)</option>" & Options & "</select></p>")
		' Val shows the type as a number, giving 0 when the stored or posted value is empty.
		Response.Write("<p>Type: <input type=""text"" name=""AboutType"" size=""3"" value=""" & Val(AboutType & "") & """ /> Picture: <input type=""text"" name=""AboutImage"" value=""" & Server.HtmlEncode(AboutImage & "") & """ /></p>")
		Response.Write("<p>Keywords: <input type=""text"" name=""SeoKeywords"" size=""60"" value=""" & Server.HtmlEncode(SeoKeywords & "") & """ /></p>")
		Response.Write("<p>Description: <input type=""text"" name=""SeoDescription"" size=""60"" value=""" & Server.HtmlEncode(SeoDescription & "") & """ /></p>")
		Response.Write("<p>Summary: <textarea name=""ShortReadme"" rows=""3"" cols=""60"">" & Server.HtmlEncode(ShortReadme & "") & "</textarea></p>")
		Response.Write("<p>Content: <textarea name=""Content"" rows=""12"" cols=""60"">" & Server.HtmlEncode(Content & "") & "</textarea></p>")
		' AddTime and UpdateTime are filled only when a record was loaded, so the timestamp line
		' is shown only for edits.
		Response.Write("<p><input type=""submit"" value=""Save"" /></p></form>" & IIf(ID = 0, "", "<p>Added " & AddTime & ", updated " & UpdateTime & "</p>") & "</body></html>")
		' Pairs with the init in Page_Load, releasing the helpers once the form is written.
		Flash_UnloadIncludeFiles()
	End Sub
	'执行带参数的 SQL(? 依次取 Values), 返回记录集
	Private Function Query(ByVal Text, ByVal ParamArray Values())
		' ParamArray gathers the trailing arguments into an array in call order, and that order is
		' what fills the question marks in Text.
		Query = ASPX_Include_ConnSiteData.Query(Text, Values)
	End Function

End Class
