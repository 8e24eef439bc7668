' Handles the admin form that adds, edits or deletes one product row, then rebuilds the static
' HTML pages that depend on it. Page_Load points the host field at the page, builds five helper
' modules through Sytavex_Net_InitIncludeFiles, and then runs Sytavex_Net_Page_Init.
' Sytavex_Net_Page_Init does the database work with positional ADODB commands and calls the page
' generators. Nearly every other member is a one-line pass-through to a field or routine on one of
' those modules, or on a module nested inside them. So nothing but the Shared constants and the
' plain fields works before the modules exist.
Option Explicit On

Partial Public Class _Admin_ProShowUpdate
	Inherits System.Web.UI.Page

	''' <summary>
	''' Holds the page itself once Page_Load runs. Sytavex_Net_InitIncludeFiles copies this
	''' reference into every module, so module code reaches the page's members through it. It is
	''' declared without As, so it is Object and stays Nothing until then.
	''' </summary>
	Public Sytavex_Net_Host_Class_Object
	''' <summary>
	''' Working fields for Sytavex_Net_Page_Init, all Object and Nothing at first. i is the product
	''' ID, cid the target category, rs the lookup recordset and sql the save statement. sql1 is the
	''' loop variable that names each text field. They are public page fields, not locals, so code
	''' that reaches the page through the host can also see them.
	''' </summary>
	Public sql,rs,i,cid,showclass,sql1,rs1,sql2,rs2
	''' <summary>
	''' Plain public Object fields that start as Nothing. This class never assigns them itself, so
	''' any value they hold comes from code that reaches the page through the host reference.
	''' </summary>
	Public IsSqlDataBase,HttpUrl,SytavexCopyRight,SytavexXMLConfig,DataBaseName,ExtName,SqlLocalName,SqlDatabaseName,SqlUsername,SqlPassword
	Public AdminCheckID,AdminCheckUserName,AdminCheckPassWord,AdminCheckIsAdmin,AdminCheckLoginState
	''' <summary>
	''' One untyped slot per interface label. Like the fields above, each is Nothing until some
	''' other code fills it.
	''' </summary>
	Public SytavexLanguage,LangSkinResult,LangSkinMessage,LangRunSubErr,LangBarMessage,LangSource,LangAuthor
	Public LangPreNextNo,LangInfoPre,LangInfoNext,LangProPre,LangProNext,LangNothing,LangUserName,LangPassword,LangMemberReg
	Public LangSearchHigh,LangSearchLow,LangSearchNumber,LangSelectDefault,LangSelectClass,LangSearchInfo,LangSearchPro
	Public LangSInfoDefault,LangSProDefault,LangSearchErr,LangSearchAdv,LangSAdvIntro,LangSystemErr,LangSystemMsg
	Public LangTrueName,LangGender,LangBirthday,LangIDNum,LangMarry,LangMarryNo,LangMarryYes,LangHeight,LangHeightUnit
	Public LangLocation,LangWorkYear,LangEnLevel,LangNormal,LangGood,LangVeryGood,LangEnClass,LangEnClassRem,LangLanguage,LangPCLevel
	Public LangEduLevel,LangEdu1,LangEdu2,LangEdu3,LangEdu4,LangEdu5,LangEdu6,LangEduIntro,LangWorkIntro,LangSpecial
	Public LangJobFunction,LangSalary,LangSalaryRem,LangAvaliDay,LangAvaliDay1,LangAvaliDay2,LangAvaliDay3,LangAvaliDay4,LangAvaliDay5,LangAvaliDay6
	Public LangSelfIntro,LangMale,LangFemale,LangAge,LangMobile,LangTel,LangEmail,LangQQ,LangMSN,LangIndustry,LangPosition
	Public LangCompany,LangAddress,LangPostCode,LangHttp,LangTitle,LangContent,LangIsMasterShow,LangYes,LangNo,LangReset,LangSubmit
	Public LangVoteSubmit,LangVoteView,LangVoteViewBtn,LangCodeID,LangPrice,LangMPrice,LangDetail,LangOrder,LangSPrice,LangRMB
	Public LangPageFirst,LangPagePrev,LangPageNext,LangPageLast,LangPageTotal,LangPageUnit,LangPageCount
	Public LangJobSalary,LangJobDetail,LangJobName,LangJobNum,LangJobZone,LangJobEnd,LangJobStart,LangJobManage,LangApplyName,LangApply
	Public LangdownNum,LangdownFile,LangProCode,LangClickSelect,LangNavHome,LangMailSubmit,LangMailCancel,LangMailValue
	Public LangVCodeName,LangVCode,LangVCodeTitle,LangFeedProName,LangFeedProNum,LangFeedBoxMsg
	''' <summary>
	''' Module references. Each stays Nothing until Sytavex_Net_InitIncludeFiles runs, and every
	''' delegating member below throws a NullReferenceException if it is used before then.
	''' </summary>
	Public ASPX_Conn As _Conn
	Public ASPX_Admin_Admin As _Admin_Admin
	Public ASPX_Inc_ConfigSetting As _Inc_ConfigSetting
	''' <summary>
	''' ASPX_Admin_SysCode carries its own nested modules, ASPX_Inc_Language and
	''' ASPX_Admin_SysCodeEncode, which members below reach in two hops. Those members depend on
	''' this module's own initialization having set the nested fields.
	''' </summary>
	Public ASPX_Admin_SysCode As _Admin_SysCode
	''' <summary>
	''' ASPX_Admin_Function likewise carries ASPX_Inc_MD5, ASPX_Inc_NoHack, ASPX_Inc_Function and
	''' ASPX_Inc_Base64. The MD5, CSB_, form-helper and Base64 members near the end reach these
	''' through it.
	''' </summary>
	Public ASPX_Admin_Function As _Admin_Function



	''' <summary>
	''' Builds each module, hands it the host, then runs its own initialization. The host must be
	''' assigned before that module's Sytavex_Net_InitIncludeFiles, or the module sees whatever the
	''' host field held at that moment. The modules are built in a fixed order. If one module's
	''' initialization reaches a member of a later module through the host, that member is still
	''' Nothing and the call throws.
	''' </summary>
	Public Sub Sytavex_Net_InitIncludeFiles()
		' ASPX_Conn comes first, and Conn, ConnStr and DB resolve through it. While any later
		' module initializes, those three properties already work through the host.
		ASPX_Conn=New _Conn()
		ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
		ASPX_Conn.Sytavex_Net_InitIncludeFiles()
		ASPX_Admin_Admin=New _Admin_Admin()
		ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
		ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
		' ASPX_Inc_ConfigSetting is built after ASPX_Admin_Admin. While ASPX_Admin_Admin
		' initializes, every settings property on the host, such as HtmlPath or SiteName, still
		' throws.
		ASPX_Inc_ConfigSetting=New _Inc_ConfigSetting()
		ASPX_Inc_ConfigSetting.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
		ASPX_Inc_ConfigSetting.Sytavex_Net_InitIncludeFiles()
		ASPX_Admin_SysCode=New _Admin_SysCode()
		ASPX_Admin_SysCode.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
		ASPX_Admin_SysCode.Sytavex_Net_InitIncludeFiles()
		ASPX_Admin_Function=New _Admin_Function()
		ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
		' ASPX_Admin_Function is built last. During every earlier module's initialization, the
		' message-box, file, MD5 and Base64 members on the host still reach a Nothing field.
		ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
	End Sub
	
	''' <summary>
	''' Tears down in the order the modules were built. Each module's own unload runs while its
	''' field still points at it, and only then is the field cleared. Afterwards every pass-through
	''' member throws. A second call, or a call before Sytavex_Net_InitIncludeFiles, throws at
	''' ASPX_Conn on the first statement.
	''' </summary>
	Public Sub Sytavex_Net_UnloadIncludeFiles()
		ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Conn=Nothing
		ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Admin_Admin=Nothing
		ASPX_Inc_ConfigSetting.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Inc_ConfigSetting=Nothing
		ASPX_Admin_SysCode.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Admin_SysCode=Nothing
		ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Admin_Function=Nothing
	End Sub

	'保存产品: Action=Add 添加, Action=Edit&ID= 修改, Action=Del&ID= 删除(连同其图片和生成的产品页); 名称不能为空;
	'保存后经生成器重新生成该产品页和所在栏目的列表页(移到别的栏目时原栏目的列表页也重新生成)及首页
	Public Sub Sytavex_Net_Page_Init()
		' Runs each module's per-request setup before any database work below. ASPX_Conn goes
		' first, ahead of Conn being handed to the commands. ASPX_Inc_ConfigSetting runs before
		' HtmlPath, ProFNType and FNExtName are read for the page path. The language module is
		' reached through ASPX_Admin_SysCode and is set up last.
		ASPX_Conn.Sytavex_Net_Page_Init()
		ASPX_Admin_Admin.Sytavex_Net_Page_Init()
		ASPX_Admin_Function.Sytavex_Net_Page_Init()
		ASPX_Inc_ConfigSetting.Sytavex_Net_Page_Init()
		ASPX_Admin_SysCode.ASPX_Inc_Language.Sytavex_Net_Page_Init()
		' Action comes from the query string and is compared exactly. Only "Add", "Edit" and "Del"
		' have their own branches; any other value, or none, follows the update path with the
		' posted ID. oldcid stays 0 for Add, and the moved-category check near the end relies on
		' that to skip the old category.
		Dim Action = Request.QueryString("Action"), oldcid = 0
		' Val reads only the leading number, so "12abc" gives 12 and an absent or non-numeric ID
		' gives 0. An Add request normally carries no ID, so the lookup below finds nothing, and
		' the code ignores that for Add.
		i = Val(Request.QueryString("ID"))
		' ADODB binds parameters to the ? markers by position, in the order they are appended.
		' Type 3, direction 1 and size 4 are ADO's codes for a four-byte integer input parameter.
		Dim cmd = CreateObject("ADODB.Command")
		cmd.ActiveConnection = Conn
		cmd.CommandText = "select ID,ParentID,AddTime from Sytavex_Product where ID=?"
		cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, i))
		' The title check runs for every action except Del, before any row is read. A delete needs
		' no form data.
		If Action <> "Del" And Trim(Request.Form("Title") & "") = "" Then ReturnMsgBox("The name must not be empty.", "")
		' ID is matched exactly, so at most one row comes back. ParentID and AddTime are read
		' before anything changes because both go into the name of the existing page file.
		rs = cmd.Execute()
		If Action <> "Add" Then
			' For any action but Add, a missing row is reported, with the product list as the
			' place to go next.
			If rs.EOF Then ReturnMsgBox("No such product.", "ProShowList.aspx")
			' The category as stored before this request. When an edit moves the product, it
			' differs from the ParentID posted in the form.
			oldcid = rs("ParentID")
			' Only Edit and Del remove the existing page, under the name built from the stored
			' AddTime and the old category. An edit that moves the product therefore leaves no
			' page at the old name, and CreatHtmlProC writes the new one later. The extra
			' parentheses make the argument an expression, so makefntype's ByRef parameter cannot
			' write back into the recordset.
			If Action = "Del" Or Action = "Edit" Then DelFile("/" & HtmlPath & makefntype((rs("AddTime")), ProFNType, oldcid, i) & "." & FNExtName)
		End If
		' The lookup is finished here, and the recordset is closed before any write command runs.
		rs.Close()
		If Action = "Del" Then
			' Each statement gets a fresh Command. Appending to the earlier one would add a second
			' ID parameter to its list.
			cmd = CreateObject("ADODB.Command")
			cmd.ActiveConnection = Conn
			cmd.CommandText = "delete from Sytavex_Product where ID=?"
			cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, i))
			cmd.Execute()
			cmd = CreateObject("ADODB.Command")
			cmd.ActiveConnection = Conn
			' Image rows are keyed by ProID, the product's own ID, so both deletes bind the same
			' value i.
			cmd.CommandText = "delete from Sytavex_ProImage where ProID=?"
			cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, i))
			cmd.Execute()
			' Runs after the rows are gone: the category list, then the pages next to the deleted
			' product, then the home page. All use oldcid, because a delete posts no ParentID.
			CreatHtmlProL(oldcid)
			ASPX_Admin_SysCode.CreatHtmlNear("Sytavex_Product", oldcid, i)
			CreatHtmlIndex()
			' No Exit Sub follows. The save steps below run unless ReturnMsgBox ends the request.
			ReturnMsgBox("Product deleted.", "ProShowList.aspx?cid=" & oldcid)
		End If
		' The target category from the form. Val turns a missing or malformed value into 0.
		cid = Val(Request.Form("ParentID"))
		If Action = "Add" Then
			' Sixteen ? markers, matched one-to-one with the parameters appended below. Hits
			' starts at 0, and AddTime is stamped by Now() inside the SQL.
			sql = "insert into Sytavex_Product (ParentID,Title,TitStyle,CodeID,FileUrl1,FileUrl2,FileUrl3,Keywords,Description,Price,MPrice,ShowClass,IsTop,ProPara,Intro,Content,Hits,AddTime) values (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,0,Now())"
		Else
			' Same sixteen columns in the same order, plus ID as a seventeenth marker in the WHERE
			' clause. That is why the ID parameter is appended last, and only when Action is not
			' Add. An update never touches Hits or AddTime.
			sql = "update Sytavex_Product set ParentID=?,Title=?,TitStyle=?,CodeID=?,FileUrl1=?,FileUrl2=?,FileUrl3=?,Keywords=?,Description=?,Price=?,MPrice=?,ShowClass=?,IsTop=?,ProPara=?,Intro=?,Content=? where ID=?"
		End If
		cmd = CreateObject("ADODB.Command")
		cmd.ActiveConnection = Conn
		cmd.CommandText = sql
		' Append order must follow the column order in both statements: ParentID, the eight text
		' fields, the two prices, ShowClass, IsTop, then the three long texts.
		cmd.Parameters.Append(cmd.CreateParameter("ParentID", 3, 1, 4, cid))
		' Each name serves as both the form key and the parameter name. Type 202 is ADO's
		' variable-length Unicode string, declared here with size 255. The & "" turns a missing
		' field into an empty string before Trim.
		For Each sql1 In New String() {"Title", "TitStyle", "CodeID", "FileUrl1", "FileUrl2", "FileUrl3", "Keywords", "Description"}
			cmd.Parameters.Append(cmd.CreateParameter(sql1, 202, 1, 255, Trim(Request.Form(sql1) & "")))
		Next
		' Type 5 is ADO's double. Val gives 0 for an empty or non-numeric price and 12.5 for
		' "12.50", and it reads only a period as the decimal point, whatever the culture.
		cmd.Parameters.Append(cmd.CreateParameter("Price", 5, 1, 8, Val(Request.Form("Price"))))
		cmd.Parameters.Append(cmd.CreateParameter("MPrice", 5, 1, 8, Val(Request.Form("MPrice"))))
		' ShowClass and IsTop are stored as integers. A missing field, such as an unchecked box,
		' becomes 0.
		cmd.Parameters.Append(cmd.CreateParameter("ShowClass", 3, 1, 4, Val(Request.Form("ShowClass"))))
		cmd.Parameters.Append(cmd.CreateParameter("IsTop", 3, 1, 4, Val(Request.Form("IsTop"))))
		' Type 203 is ADO's long Unicode text, sized at 2^30−1 characters. These three fields are
		' passed as posted, without Trim.
		cmd.Parameters.Append(cmd.CreateParameter("ProPara", 203, 1, 1073741823, Request.Form("ProPara") & ""))
		cmd.Parameters.Append(cmd.CreateParameter("Intro", 203, 1, 1073741823, Request.Form("Intro") & ""))
		cmd.Parameters.Append(cmd.CreateParameter("Content", 203, 1, 1073741823, Request.Form("Content") & ""))
		' Must come after Content to match the WHERE marker. For Add it is left out, so the insert
		' gets exactly sixteen values.
		If Action <> "Add" Then cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, i))
		cmd.Execute()
		' The insert hands back no key, so the largest ID in the table is read as the new
		' product's ID. The (0) takes the first column of the first row. From here i holds that
		' ID, not the 0 it had for Add.
		If Action = "Add" Then i = Conn.Execute("select max(ID) from Sytavex_Product")(0)
		' Rebuild order: the product page, its neighbours in the new category, that category's
		' list, the old category if it changed, and finally the home page. i is passed ByRef
		' through the wrapper.
		CreatHtmlProC(i)
		ASPX_Admin_SysCode.CreatHtmlNear("Sytavex_Product", cid, i)
		CreatHtmlProL(cid)
		' In a single-line If, every statement after Then, across the colon, belongs to the
		' condition. Example: moving product 8 from category 3 to 5 gives oldcid 3 and cid 5.
		' Lists 5 and 3 are both rebuilt, with neighbours on each side. A plain edit within
		' category 3, or an Add with oldcid 0, skips this.
		If oldcid <> 0 And oldcid <> cid Then CreatHtmlProL(oldcid) : ASPX_Admin_SysCode.CreatHtmlNear("Sytavex_Product", oldcid, i)
		CreatHtmlIndex()
		' Sends the user to the list of the category the product now belongs to.
		ReturnMsgBox("Product saved.", "ProShowList.aspx?cid=" & cid)
	End Sub

	''' <summary>
	''' A new page instance, with new modules, is built on every request, so no module state carries
	''' over between requests. The order matters. The host is set first so the modules receive this
	''' page and not Nothing. Modules come next so that Sytavex_Net_Page_Init can use any delegated
	''' member.
	''' </summary>
	Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
	' This must come before Sytavex_Net_InitIncludeFiles, which copies this field into each module.
	Sytavex_Net_Host_Class_Object = me
	' Builds the modules before Sytavex_Net_Page_Init, whose first steps call into each of them.
	Sytavex_Net_InitIncludeFiles()
	Sytavex_Net_Page_Init()
	
End Sub
	''' <summary>
	''' Conn, ConnStr and DB are live views of ASPX_Conn's fields, and the page keeps no copy. A
	''' value set here is what the module and every command in Sytavex_Net_Page_Init then use.
	''' </summary>
	Public Property Conn()
		Get
			Return ASPX_Conn.Conn
		End Get
	Set (value)
		ASPX_Conn.Conn = value
	End Set
	End Property
	Public Property ConnStr()
		Get
			Return ASPX_Conn.ConnStr
		End Get
	Set (value)
		ASPX_Conn.ConnStr = value
	End Set
	End Property
	Public Property DB()
		Get
			Return ASPX_Conn.DB
		End Get
	Set (value)
		ASPX_Conn.DB = value
	End Set
	End Property
	''' <summary>
	''' Forwards the call and its return value to ASPX_Conn, which decides what gets closed.
	''' </summary>
	Public Function CloseConn(
)
		Return ASPX_Conn.CloseConn()
	End function
	Public Function CloseRs(
)
		Return ASPX_Conn.CloseRs()
	End function
	''' <summary>
	''' Every settings property from here to dataskin forwards to ASPX_Inc_ConfigSetting. Each get
	''' reads the module field at that moment, so values the module loads in its own Page_Init
	''' appear here only after Sytavex_Net_Page_Init has run it.
	''' </summary>
	Public Property sqlsetting()
		Get
			Return ASPX_Inc_ConfigSetting.sqlsetting
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.sqlsetting = value
	End Set
	End Property
	Public Property rssetting()
		Get
			Return ASPX_Inc_ConfigSetting.rssetting
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.rssetting = value
	End Set
	End Property
	Public Property cachesysdata()
		Get
			Return ASPX_Inc_ConfigSetting.cachesysdata
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.cachesysdata = value
	End Set
	End Property
	Public Property TemplateHtml()
		Get
			Return ASPX_Inc_ConfigSetting.TemplateHtml
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.TemplateHtml = value
	End Set
	End Property
	Public Property FName()
		Get
			Return ASPX_Inc_ConfigSetting.FName
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.FName = value
	End Set
	End Property
	Public Property MainMenuID()
		Get
			Return ASPX_Inc_ConfigSetting.MainMenuID
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.MainMenuID = value
	End Set
	End Property
	Public Property SiteName()
		Get
			Return ASPX_Inc_ConfigSetting.SiteName
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.SiteName = value
	End Set
	End Property
	Public Property SiteIsClose()
		Get
			Return ASPX_Inc_ConfigSetting.SiteIsClose
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.SiteIsClose = value
	End Set
	End Property
	Public Property CloseIntro()
		Get
			Return ASPX_Inc_ConfigSetting.CloseIntro
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.CloseIntro = value
	End Set
	End Property
	Public Property CompanyName()
		Get
			Return ASPX_Inc_ConfigSetting.CompanyName
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.CompanyName = value
	End Set
	End Property
	Public Property CreatTime()
		Get
			Return ASPX_Inc_ConfigSetting.CreatTime
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.CreatTime = value
	End Set
	End Property
	Public Property SiteICP()
		Get
			Return ASPX_Inc_ConfigSetting.SiteICP
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.SiteICP = value
	End Set
	End Property
	Public Property AdminMail()
		Get
			Return ASPX_Inc_ConfigSetting.AdminMail
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.AdminMail = value
	End Set
	End Property
	''' <summary>
	''' HtmlPath, ProFNType and FNExtName together make a product page's path: "/" &amp; HtmlPath
	''' &amp; the makefntype result &amp; "." &amp; FNExtName. For example, HtmlPath "html/", a name
	''' "p8" and extension "htm" give "/html/p8.htm".
	''' </summary>
	Public Property HtmlPath()
		Get
			Return ASPX_Inc_ConfigSetting.HtmlPath
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.HtmlPath = value
	End Set
	End Property
	Public Property FNExtName()
		Get
			Return ASPX_Inc_ConfigSetting.FNExtName
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.FNExtName = value
	End Set
	End Property
	Public Property FNType()
		Get
			Return ASPX_Inc_ConfigSetting.FNType
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.FNType = value
	End Set
	End Property
	Public Property ProFNType()
		Get
			Return ASPX_Inc_ConfigSetting.ProFNType
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.ProFNType = value
	End Set
	End Property
	Public Property PerPageInfo()
		Get
			Return ASPX_Inc_ConfigSetting.PerPageInfo
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.PerPageInfo = value
	End Set
	End Property
	Public Property PerPagePic()
		Get
			Return ASPX_Inc_ConfigSetting.PerPagePic
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.PerPagePic = value
	End Set
	End Property
	Public Property PerPagePro()
		Get
			Return ASPX_Inc_ConfigSetting.PerPagePro
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.PerPagePro = value
	End Set
	End Property
	Public Property PerPageShop()
		Get
			Return ASPX_Inc_ConfigSetting.PerPageShop
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.PerPageShop = value
	End Set
	End Property
	Public Property PerPageDown()
		Get
			Return ASPX_Inc_ConfigSetting.PerPageDown
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.PerPageDown = value
	End Set
	End Property
	Public Property PerPageJob()
		Get
			Return ASPX_Inc_ConfigSetting.PerPageJob
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.PerPageJob = value
	End Set
	End Property
	Public Property NewIsClose()
		Get
			Return ASPX_Inc_ConfigSetting.NewIsClose
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.NewIsClose = value
	End Set
	End Property
	Public Property NewDays()
		Get
			Return ASPX_Inc_ConfigSetting.NewDays
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.NewDays = value
	End Set
	End Property
	Public Property SysSkinID()
		Get
			Return ASPX_Inc_ConfigSetting.SysSkinID
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.SysSkinID = value
	End Set
	End Property
	Public Property CateJobID()
		Get
			Return ASPX_Inc_ConfigSetting.CateJobID
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.CateJobID = value
	End Set
	End Property
	Public Property IndexTitle()
		Get
			Return ASPX_Inc_ConfigSetting.IndexTitle
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.IndexTitle = value
	End Set
	End Property
	Public Property IndexFileName()
		Get
			Return ASPX_Inc_ConfigSetting.IndexFileName
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.IndexFileName = value
	End Set
	End Property
	Public Property IndexKeywords()
		Get
			Return ASPX_Inc_ConfigSetting.IndexKeywords
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.IndexKeywords = value
	End Set
	End Property
	Public Property IndexDescription()
		Get
			Return ASPX_Inc_ConfigSetting.IndexDescription
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.IndexDescription = value
	End Set
	End Property
	Public Property SplitText()
		Get
			Return ASPX_Inc_ConfigSetting.SplitText
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.SplitText = value
	End Set
	End Property
	Public Property rsskin()
		Get
			Return ASPX_Inc_ConfigSetting.rsskin
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.rsskin = value
	End Set
	End Property
	Public Property sqlskin()
		Get
			Return ASPX_Inc_ConfigSetting.sqlskin
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.sqlskin = value
	End Set
	End Property
	Public Property show_indextemplate()
		Get
			Return ASPX_Inc_ConfigSetting.show_indextemplate
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.show_indextemplate = value
	End Set
	End Property
	Public Property show_cssjs()
		Get
			Return ASPX_Inc_ConfigSetting.show_cssjs
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.show_cssjs = value
	End Set
	End Property
	Public Property show_header()
		Get
			Return ASPX_Inc_ConfigSetting.show_header
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.show_header = value
	End Set
	End Property
	Public Property show_bottom()
		Get
			Return ASPX_Inc_ConfigSetting.show_bottom
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.show_bottom = value
	End Set
	End Property
	Public Property show_searchtemplate()
		Get
			Return ASPX_Inc_ConfigSetting.show_searchtemplate
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.show_searchtemplate = value
	End Set
	End Property
	Public Property show_sitemaptemplate()
		Get
			Return ASPX_Inc_ConfigSetting.show_sitemaptemplate
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.show_sitemaptemplate = value
	End Set
	End Property
	Public Property dataskin()
		Get
			Return ASPX_Inc_ConfigSetting.dataskin
		End Get
	Set (value)
		ASPX_Inc_ConfigSetting.dataskin = value
	End Set
	End Property
	''' <summary>
	''' Reaches the language module in two hops. It needs the nested field inside ASPX_Admin_SysCode
	''' to be set, not only ASPX_Admin_SysCode itself.
	''' </summary>
	Public Property SytavexLangText()
		Get
			Return ASPX_Admin_SysCode.ASPX_Inc_Language.SytavexLangText
		End Get
	Set (value)
		ASPX_Admin_SysCode.ASPX_Inc_Language.SytavexLangText = value
	End Set
	End Property
	''' <summary>
	''' From here the methods forward to ASPX_Admin_SysCode with every argument ByRef. If the module
	''' assigns to a parameter, the caller's variable changes too.
	''' </summary>
	Public Sub runsub(Byref label,Byref pagelabel)
		ASPX_Admin_SysCode.runsub(label,pagelabel)
	End Sub
	Public Function LoadIndexTemplate(
)
		Return ASPX_Admin_SysCode.LoadIndexTemplate()
	End function
	Public Function LoadSearchTemplate(
)
		Return ASPX_Admin_SysCode.LoadSearchTemplate()
	End function
	Public Function LoadSitemapTemplate(
)
		Return ASPX_Admin_SysCode.LoadSitemapTemplate()
	End function
	Public Function CreatHtmlCS(Byref CID)
		Return ASPX_Admin_SysCode.CreatHtmlCS(CID)
	End Function
	Public Function CreatHtmlS(Byref ID)
		Return ASPX_Admin_SysCode.CreatHtmlS(ID)
	End Function
	Public Function CreatHtmlC(Byref ID)
		Return ASPX_Admin_SysCode.CreatHtmlC(ID)
	End Function
	Public Function CreatHtmlDownC(Byref ID)
		Return ASPX_Admin_SysCode.CreatHtmlDownC(ID)
	End Function
	''' <summary>
	''' Sytavex_Net_Page_Init calls this after every save, with the saved product's ID in the page
	''' field i.
	''' </summary>
	Public Function CreatHtmlProC(Byref ID)
		Return ASPX_Admin_SysCode.CreatHtmlProC(ID)
	End Function
	Public Function CreatHtmlShopC(Byref ID)
		Return ASPX_Admin_SysCode.CreatHtmlShopC(ID)
	End Function
	Public Function CreatHtmlJobC(Byref ID)
		Return ASPX_Admin_SysCode.CreatHtmlJobC(ID)
	End Function
	Public Function CreatHtmlL(Byref ParentID,Byref DataTable,Byref PerPage)
		Return ASPX_Admin_SysCode.CreatHtmlL(ParentID,DataTable,PerPage)
	End Function
	Public Function CreatHtmlPC(Byref ID)
		Return ASPX_Admin_SysCode.CreatHtmlPC(ID)
	End Function
	Public Function CreatHtmlJobL(
)
		Return ASPX_Admin_SysCode.CreatHtmlJobL()
	End function
	Public Function CreatHtmlDownL(Byref ParentID)
		Return ASPX_Admin_SysCode.CreatHtmlDownL(ParentID)
	End Function
	Public Function CreatHtmlPicL(Byref ParentID)
		Return ASPX_Admin_SysCode.CreatHtmlPicL(ParentID)
	End Function
	''' <summary>
	''' Called with the new category after a save, and with oldcid after a delete or a move between
	''' categories.
	''' </summary>
	Public Function CreatHtmlProL(Byref ParentID)
		Return ASPX_Admin_SysCode.CreatHtmlProL(ParentID)
	End Function
	Public Function CreatHtmlShopL(Byref ParentID)
		Return ASPX_Admin_SysCode.CreatHtmlShopL(ParentID)
	End Function
	Public Function show_nav(Byref menuid)
		Return ASPX_Admin_SysCode.show_nav(menuid)
	End Function
	Public Function show_sitemap(
)
		Return ASPX_Admin_SysCode.show_sitemap()
	End function
	Public Function show_extclass(Byref classid)
		Return ASPX_Admin_SysCode.show_extclass(classid)
	End Function
	Public Function show_loginbox(Byref styleid)
		Return ASPX_Admin_SysCode.show_loginbox(styleid)
	End Function
	Public Function show_search(Byref styleid,Byref pid)
		Return ASPX_Admin_SysCode.show_search(styleid,pid)
	End Function
	Public Function show_subnav(Byref topid,Byref curid,Byref rnum)
		Return ASPX_Admin_SysCode.show_subnav(topid,curid,rnum)
	End Function
	Public Function show_productclass(Byref topid,Byref styleid,Byref rnum)
		Return ASPX_Admin_SysCode.show_productclass(topid,styleid,rnum)
	End Function
	Public Function show_text(Byref contentid)
		Return ASPX_Admin_SysCode.show_text(contentid)
	End Function
	Public Function show_feedback(Byref id,Byref linkurl)
		Return ASPX_Admin_SysCode.show_feedback(id,linkurl)
	End Function
	Public Function showstarsign(Byref fillstr,Byref curfillstr)
		Return ASPX_Admin_SysCode.showstarsign(fillstr,curfillstr)
	End Function
	Public Function show_topinfo(Byref topid,Byref parentid,Byref sid,Byref n,Byref strlen,Byref timeshow,Byref ispic,Byref showid)
		Return ASPX_Admin_SysCode.show_topinfo(topid,parentid,sid,n,strlen,timeshow,ispic,showid)
	End Function
	Public Function show_topjob(Byref n,Byref timeshow)
		Return ASPX_Admin_SysCode.show_topjob(n,timeshow)
	End Function
	Public Function show_vote(Byref vid,Byref vstyle)
		Return ASPX_Admin_SysCode.show_vote(vid,vstyle)
	End Function
	Public Function show_maillist(
)
		Return ASPX_Admin_SysCode.show_maillist()
	End function
	Public Function show_ad(Byref aid)
		Return ASPX_Admin_SysCode.show_ad(aid)
	End Function
	Public Function show_topdown(Byref topid,Byref parentid,Byref sid,Byref n)
		Return ASPX_Admin_SysCode.show_topdown(topid,parentid,sid,n)
	End Function
	Public Function show_topshop(Byref topid,Byref parentid,Byref sid,Byref n,Byref showwhat,Byref showid)
		Return ASPX_Admin_SysCode.show_topshop(topid,parentid,sid,n,showwhat,showid)
	End Function
	Public Function show_toppic(Byref topid,Byref parentid,Byref sid,Byref n,Byref showid)
		Return ASPX_Admin_SysCode.show_toppic(topid,parentid,sid,n,showid)
	End Function
	Public Function show_toppro(Byref topid,Byref parentid,Byref sid,Byref n,Byref showwhat,Byref showid)
		Return ASPX_Admin_SysCode.show_toppro(topid,parentid,sid,n,showwhat,showid)
	End Function
	Public Function show_proslider(Byref topid,Byref parentid,Byref sid,Byref n)
		Return ASPX_Admin_SysCode.show_proslider(topid,parentid,sid,n)
	End Function
	Public Function show_proimage(Byref pid,Byref sid)
		Return ASPX_Admin_SysCode.show_proimage(pid,sid)
	End Function
	Public Function show_listinfo(Byref parentid,Byref strlen,Byref timeshow,Byref ispic,Byref listpage)
		Return ASPX_Admin_SysCode.show_listinfo(parentid,strlen,timeshow,ispic,listpage)
	End Function
	Public Function show_listjob(Byref listpage)
		Return ASPX_Admin_SysCode.show_listjob(listpage)
	End Function
	Public Function show_applyjob(
)
		Return ASPX_Admin_SysCode.show_applyjob()
	End function
	Public Function show_listdown(Byref parentid,Byref listpage)
		Return ASPX_Admin_SysCode.show_listdown(parentid,listpage)
	End Function
	Public Function GetExtName(Byref SetName)
		Return ASPX_Admin_SysCode.GetExtName(SetName)
	End Function
	Public Function show_listpic(Byref parentid,Byref listpage)
		Return ASPX_Admin_SysCode.show_listpic(parentid,listpage)
	End Function
	Public Function show_listpro(Byref parentid,Byref showwhat,Byref listpage)
		Return ASPX_Admin_SysCode.show_listpro(parentid,showwhat,listpage)
	End Function
	Public Function show_listshop(Byref parentid,Byref showwhat,Byref listpage)
		Return ASPX_Admin_SysCode.show_listshop(parentid,showwhat,listpage)
	End Function
	Public Function show_link(Byref cid,Byref n,Byref showid)
		Return ASPX_Admin_SysCode.show_link(cid,n,showid)
	End Function
	Public Function show_skinlist(
)
		Return ASPX_Admin_SysCode.show_skinlist()
	End function
	''' <summary>
	''' Sytavex_Net_Page_Init passes the stored AddTime, ProFNType, the old category and the ID
	''' here. The result names the page file it deletes.
	''' </summary>
	Public Function makefntype(Byref datestr,Byref types,Byref catalogid,Byref ID)
		Return ASPX_Admin_SysCode.makefntype(datestr,types,catalogid,ID)
	End Function
	Public Function makefndiy(Byref fstr,Byref catalogid)
		Return ASPX_Admin_SysCode.makefndiy(fstr,catalogid)
	End Function
	Public Function AddToDic(Byref reg,Byref Key,Byref Index,Byref Sytavex_Net_Str,Byref dic)
		Return ASPX_Admin_SysCode.AddToDic(reg,Key,Index,Sytavex_Net_Str,dic)
	End Function
	Public Function Keyword(Byref Sytavex_Net_Str)
		Return ASPX_Admin_SysCode.Keyword(Sytavex_Net_Str)
	End Function
	''' <summary>
	''' These members go one level deeper, to ASPX_Admin_SysCodeEncode inside ASPX_Admin_SysCode,
	''' and throw if that nested field is Nothing.
	''' </summary>
	Public Function LoadTemplate(Byref ParentID,Byref Types)
		Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.LoadTemplate(ParentID,Types)
	End Function
	Public Function CreatHtmlSearch(
)
		Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.CreatHtmlSearch()
	End function
	Public Function CreatHtmlSitemap(
)
		Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.CreatHtmlSitemap()
	End function
	Public Function LoadFName(Byref ParentID,Byref Types)
		Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.LoadFName(ParentID,Types)
	End Function
	Public Function LoadTemplateID(Byref ID,Byref CatalogID)
		Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.LoadTemplateID(ID,CatalogID)
	End Function
	Public Function LoadAdTemplate(Byref SID)
		Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.LoadAdTemplate(SID)
	End Function
	Public Function LoadShowTemplate(Byref SID)
		Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.LoadShowTemplate(SID)
	End Function
	Public Function ShowHtml(Byref cpage)
		Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.ShowHtml(cpage)
	End Function
	''' <summary>
	''' The last rebuild step of both the delete path and the save path in Sytavex_Net_Page_Init.
	''' </summary>
	Public Function CreatHtmlIndex(
)
		Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.CreatHtmlIndex()
	End function
	Public Function CreatHtmlIndex2(Byref CID)
		Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.CreatHtmlIndex2(CID)
	End Function
	Public Function show_prenextinfo(Byref parentid,Byref id)
		Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.show_prenextinfo(parentid,id)
	End Function
	Public Function show_prenextpro(Byref parentid,Byref id)
		Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.show_prenextpro(parentid,id)
	End Function
	Public Function makesfntype(Byref catalogid)
		Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.makesfntype(catalogid)
	End Function
	Public Function GetSFName(Byref CatalogID)
		Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetSFName(CatalogID)
	End Function
	Public Function GetLFName(Byref CatalogID)
		Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetLFName(CatalogID)
	End Function
	Public Function GetLinkUrl(Byref CID)
		Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetLinkUrl(CID)
	End Function
	Public Function GetDFName(Byref CatalogID)
		Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetDFName(CatalogID)
	End Function
	Public Function GetFolderName(Byref ID)
		Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetFolderName(ID)
	End Function
	Public Function GetCatalogName(Byref ID)
		Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetCatalogName(ID)
	End Function
	Public Function GetCatalogName2(Byref ID)
		Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetCatalogName2(ID)
	End Function
	Public Function GetSkinLID(Byref ID,Byref SysSkinID)
		Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetSkinLID(ID,SysSkinID)
	End Function
	Public Function GetSkinCID(Byref ID,Byref SysSkinID)
		Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetSkinCID(ID,SysSkinID)
	End Function
	Public Function GetSkinSID(Byref ID,Byref SysSkinID)
		Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetSkinSID(ID,SysSkinID)
	End Function
	Public Function w(Byref a,Byref b)
		Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.w(a,b)
	End Function
	''' <summary>
	''' The Shared read-only values come from _Inc_Const or are fixed literals. They touch
	''' no module, so they can be read without a page instance and before
	''' Sytavex_Net_InitIncludeFiles.
	''' </summary>
	Public Shared ReadOnly Property CE_Conn()
		Get
			Return _Inc_Const.CE_Conn
		End Get
	End Property
	Public Shared ReadOnly Property CE_RS()
		Get
			Return _Inc_Const.CE_RS
		End Get
	End Property
	Public Shared ReadOnly Property CE_FSO()
		Get
			Return _Inc_Const.CE_FSO
		End Get
	End Property
	Public Shared ReadOnly Property CE_HTTP()
		Get
			Return _Inc_Const.CE_HTTP
		End Get
	End Property
	Public Shared ReadOnly Property Charsetutf8()
		Get
			Return _Inc_Const.Charsetutf8
		End Get
	End Property
	Public Shared ReadOnly Property BITS_TO_A_BYTE()
		Get
			Return 8
		End Get
	End Property
	Public Shared ReadOnly Property BYTES_TO_A_WORD()
		Get
			Return 4
		End Get
	End Property
	''' <summary>
	''' Equals BITS_TO_A_BYTE times BYTES_TO_A_WORD: 8 × 4 = 32. All three are separate literals, so
	''' changing one does not change the others.
	''' </summary>
	Public Shared ReadOnly Property BITS_TO_A_WORD()
		Get
			Return 32
		End Get
	End Property
	''' <summary>
	''' Shared and read from _Inc_Const. The instance property sBASE_64_CHARACTERS further down goes
	''' to ASPX_Inc_Base64's own field instead, so the two are separate storage.
	''' </summary>
	Public Shared ReadOnly Property BASE_64_CHARACTERS()
		Get
			Return _Inc_Const.BASE_64_CHARACTERS
		End Get
	End Property
	''' <summary>
	''' From here the members forward to ASPX_Admin_Function or to modules nested in it. Those
	''' nested ones work only after that module's initialization has set them.
	''' </summary>
	Public Property InstalledObjects()
		Get
			Return ASPX_Admin_Function.InstalledObjects
		End Get
	Set (value)
		ASPX_Admin_Function.InstalledObjects = value
	End Set
	End Property
	Public Property o()
		Get
			Return ASPX_Admin_Function.o
		End Get
	Set (value)
		ASPX_Admin_Function.o = value
	End Set
	End Property
	Public Property m_lOnBits()
		Get
			Return ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
		End Get
	Set (value)
		ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
	End Set
	End Property
	Public Property m_l2Power()
		Get
			Return ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
		End Get
	Set (value)
		ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
	End Set
	End Property
	''' <summary>
	''' The server_ and CSB_ properties all go to ASPX_Inc_NoHack, two hops away. Each get and set
	''' reaches the module field directly.
	''' </summary>
	Public Property server_v1()
		Get
			Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
		End Get
	Set (value)
		ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
	End Set
	End Property
	Public Property server_v2()
		Get
			Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
		End Get
	Set (value)
		ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
	End Set
	End Property
	Public Property CSB_NoSqlHack_AllStr()
		Get
			Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
		End Get
	Set (value)
		ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
	End Set
	End Property
	Public Property CSB_NoSqlHack_Str()
		Get
			Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
		End Get
	Set (value)
		ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
	End Set
	End Property
	Public Property CSB_NoSqlHack_ComeUrlGet()
		Get
			Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
		End Get
	Set (value)
		ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
	End Set
	End Property
	Public Property CSB_NoSqlHack_ComeUrlPost()
		Get
			Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
		End Get
	Set (value)
		ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
	End Set
	End Property
	Public Property CSB_NoSqlHack_Get()
		Get
			Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
		End Get
	Set (value)
		ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
	End Set
	End Property
	Public Property CSB_NoSqlHack_Post()
		Get
			Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
		End Get
	Set (value)
		ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
	End Set
	End Property
	Public Property CSB_NoSqlHack_i()
		Get
			Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
		End Get
	Set (value)
		ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
	End Set
	End Property
	Public Property sBASE_64_CHARACTERS()
		Get
			Return ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
		End Get
	Set (value)
		ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
	End Set
	End Property
	''' <summary>
	''' Sytavex_Net_Page_Init calls this for each outcome: empty title, unknown ID, delete done and
	''' save done. Each call passes a target URL, which is empty for the title check.
	''' </summary>
	Public Sub ReturnMsgBox(Byref message,Byref gourl)
		ASPX_Admin_Function.ReturnMsgBox(message,gourl)
	End Sub
	Public Sub ReturnNoBox(Byref gourl)
		ASPX_Admin_Function.ReturnNoBox(gourl)
	End Sub
	Public Sub ReturnHtmlInfo(Byref title,Byref info,Byref gourl)
		ASPX_Admin_Function.ReturnHtmlInfo(title,info,gourl)
	End Sub
	Public Sub ReturnHtmlInfo2(Byref title,Byref info)
		ASPX_Admin_Function.ReturnHtmlInfo2(title,info)
	End Sub
	Public Sub ReturnErrMessage(Byref title,Byref info)
		ASPX_Admin_Function.ReturnErrMessage(title,info)
	End Sub
	''' <summary>
	''' The md5_ subs forward to ASPX_Inc_MD5 with all seven arguments ByRef, so an assignment to a
	''' parameter there changes the caller's variable.
	''' </summary>
	Public Sub md5_FF(Byref a,Byref b,Byref c,Byref d,Byref x,Byref s,Byref ac)
		ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a,b,c,d,x,s,ac)
	End Sub
	Public Sub md5_GG(Byref a,Byref b,Byref c,Byref d,Byref x,Byref s,Byref ac)
		ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a,b,c,d,x,s,ac)
	End Sub
	Public Sub md5_HH(Byref a,Byref b,Byref c,Byref d,Byref x,Byref s,Byref ac)
		ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a,b,c,d,x,s,ac)
	End Sub
	Public Sub md5_II(Byref a,Byref b,Byref c,Byref d,Byref x,Byref s,Byref ac)
		ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a,b,c,d,x,s,ac)
	End Sub
	Public Function CheckSytavexDomain(
)
		Return ASPX_Admin_Function.CheckSytavexDomain()
	End function
	Public Function SytavexDomainFree(
)
		Return ASPX_Admin_Function.SytavexDomainFree()
	End function
	Public Function CheckFile(Byref FilePath)
		Return ASPX_Admin_Function.CheckFile(FilePath)
	End Function
	Public Function ReadText(Byref Fileurl,Byref Charset)
		Return ASPX_Admin_Function.ReadText(Fileurl,Charset)
	End Function
	Public Function IsObjInstalled(Byref strClassString)
		Return ASPX_Admin_Function.IsObjInstalled(strClassString)
	End Function
	Public Function CreateDir(Byref sPATH)
		Return ASPX_Admin_Function.CreateDir(sPATH)
	End Function
	Public Function CreateFolder(Byref sPATH)
		Return ASPX_Admin_Function.CreateFolder(sPATH)
	End Function
	''' <summary>
	''' Sytavex_Net_Page_Init uses this to remove the existing product page on edit and delete. The
	''' path it passes starts with a slash and ends with the configured extension.
	''' </summary>
	Public Function DelFile(Byref fPath)
		Return ASPX_Admin_Function.DelFile(fPath)
	End Function
	Public Function rannumkey(Byref digits)
		Return ASPX_Admin_Function.rannumkey(digits)
	End Function
	Public Function FormatDate(Byref sTime,Byref Types)
		Return ASPX_Admin_Function.FormatDate(sTime,Types)
	End Function
	Public Function gotTopic(Byref Sytavex_Net_Str,Byref strlen)
		Return ASPX_Admin_Function.gotTopic(Sytavex_Net_Str,strlen)
	End Function
	Public Function getFileInfo(Byref FileName)
		Return ASPX_Admin_Function.getFileInfo(FileName)
	End Function
	Public Function getPathList(Byref pathName)
		Return ASPX_Admin_Function.getPathList(pathName)
	End Function
	Public Function getFileIcons(Byref Sytavex_Net_Str)
		Return ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
	End Function
	Public Function GetTotalSize(Byref GetLocal,Byref Sytavex_Net_GetType)
		Return ASPX_Admin_Function.GetTotalSize(GetLocal,Sytavex_Net_GetType)
	End Function
	Public Function DateToStr(Byref Sytavex_Net_DateTime,Byref ShowType)
		Return ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime,ShowType)
	End Function
	Public Function randomStr(Byref intLength)
		Return ASPX_Admin_Function.randomStr(intLength)
	End Function
	Public Function CopyFiles(Byref TempSource,Byref TempEnd)
		Return ASPX_Admin_Function.CopyFiles(TempSource,TempEnd)
	End Function
	Public Function DeleteFiles(Byref FilePath)
		Return ASPX_Admin_Function.DeleteFiles(FilePath)
	End Function
	Public Function FileExist(Byref FilePath)
		Return ASPX_Admin_Function.FileExist(FilePath)
	End Function
	Public Function DisI(Byref b)
		Return ASPX_Admin_Function.DisI(b)
	End Function
	Public Function RD(sPath)
		Return ASPX_Admin_Function.RD(sPath)
	End Function
	''' <summary>
	''' Path takes its argument ByVal, unlike most wrappers here, so the callee cannot change the
	''' caller's variable through it.
	''' </summary>
	Public Function Path(sPath)
		Return ASPX_Admin_Function.Path(sPath)
	End Function
	Public Function bc(Byref t,Byref s)
		Return ASPX_Admin_Function.bc(t,s)
	End Function
	Public Function getcode(
)
		Return ASPX_Admin_Function.getcode()
	End function
	Public Function SendMyMail(Byref mailsend,Byref tomail,Byref title,Byref content)
		Return ASPX_Admin_Function.SendMyMail(mailsend,tomail,title,content)
	End Function
	Public Function PermitLevelIF(Byref levelstr)
		Return ASPX_Admin_Function.PermitLevelIF(levelstr)
	End Function
	Public Function LoadHtmlStr(Byref sPath)
		Return ASPX_Admin_Function.LoadHtmlStr(sPath)
	End Function
	Public Function ReadFile(Byref filePath,Byref CharSet)
		Return ASPX_Admin_Function.ReadFile(filePath,CharSet)
	End Function
	Public Function showcount(Byref datatable,Byref wherestr)
		Return ASPX_Admin_Function.showcount(datatable,wherestr)
	End Function
	Public Function GetContent(Byref Sytavex_Net_Str,Byref start,Byref last,Byref n)
		Return ASPX_Admin_Function.GetContent(Sytavex_Net_Str,start,last,n)
	End Function
	Public Function addzero(Byref ID)
		Return ASPX_Admin_Function.addzero(ID)
	End Function
	Public Function CheckShowTimes(Byref TheChar,Byref TheString)
		Return ASPX_Admin_Function.CheckShowTimes(TheChar,TheString)
	End Function
	Public Function CopyFolders(Byref fromfile,Byref tofile)
		Return ASPX_Admin_Function.CopyFolders(fromfile,tofile)
	End Function
	Public Function SetArchiveBit(Byref filepath)
		Return ASPX_Admin_Function.SetArchiveBit(filepath)
	End Function
	Public Function ReplaceBadChar(Byref strChar)
		Return ASPX_Admin_Function.ReplaceBadChar(strChar)
	End Function
	''' <summary>
	''' The shift, rotate and word helpers also live on ASPX_Inc_MD5 and take ByRef arguments like
	''' the subs above.
	''' </summary>
	Public Function LShift(Byref lValue,Byref iShiftBits)
		Return ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue,iShiftBits)
	End Function
	Public Function RShift(Byref lValue,Byref iShiftBits)
		Return ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue,iShiftBits)
	End Function
	Public Function RotateLeft(Byref lValue,Byref iShiftBits)
		Return ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue,iShiftBits)
	End Function
	Public Function AddUnsigned(Byref lX,Byref lY)
		Return ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX,lY)
	End Function
	Public Function md5_F(Byref x,Byref y,Byref z)
		Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x,y,z)
	End Function
	Public Function md5_G(Byref x,Byref y,Byref z)
		Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x,y,z)
	End Function
	Public Function md5_H(Byref x,Byref y,Byref z)
		Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x,y,z)
	End Function
	Public Function md5_I(Byref x,Byref y,Byref z)
		Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x,y,z)
	End Function
	Public Function ConvertToWordArray(Byref sMessage)
		Return ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
	End Function
	Public Function WordToHex(Byref lValue)
		Return ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
	End Function
	''' <summary>
	''' The message and stype are passed through unchanged. What stype selects is decided in
	''' ASPX_Inc_MD5.
	''' </summary>
	Public Function MD5(Byref sMessage,Byref stype)
		Return ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage,stype)
	End Function
	''' <summary>
	''' The ASPX_Inc_Function helpers up to TitleSignIcon take their arguments ByVal, the default,
	''' so they cannot change a caller's variable. DiffDay and those after it are ByRef again.
	''' </summary>
	Public Function InStrCheck(cValue,iValue)
		Return ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue,iValue)
	End Function
	Public Function CheckRadio(sValue,cValue)
		Return ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue,cValue)
	End Function
	Public Function MCheckRadio(sValue,cValue)
		Return ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue,cValue)
	End Function
	Public Function CheckSelect(sValue,cValue)
		Return ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue,cValue)
	End Function
	Public Function CheckNull(sValue,cValue)
		Return ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue,cValue)
	End Function
	Public Function CheckIsNo(sValue,isValue,noValue)
		Return ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue,isValue,noValue)
	End Function
	Public Function CheckIsValue(cValue,tValue,isValue)
		Return ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue,tValue,isValue)
	End Function
	Public Function TitleSignIcon(tValue)
		Return ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
	End Function
	Public Function DiffDay(Byref sTime)
		Return ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
	End Function
	Public Function IsNewIcon(Byref sTime,Byref sShow,Byref sDay)
		Return ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime,sShow,sDay)
	End Function
	Public Function MyState(Byref s)
		Return ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
	End Function
	Public Function FilterBadWord(Byref c,Byref b)
		Return ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c,b)
	End Function
	Public Function StopBadWord(Byref c,Byref b)
		Return ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c,b)
	End Function
	Public Function StopReg(Byref c,Byref b)
		Return ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c,b)
	End Function
	Public Function htmlencode2(Byref Sytavex_Net_Str)
		Return ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
	End Function
	Public Function cutStr(Byref Sytavex_Net_Str,Byref strlen)
		Return ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str,strlen)
	End Function
	''' <summary>
	''' The first four Base64 wrappers take asContents ByVal. strAnsi2Unicode alone passes it ByRef.
	''' </summary>
	Public Function Base64Encode(asContents)
		Return ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
	End Function
	Public Function Base64Decode(asContents)
		Return ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
	End Function
	Public Function strUnicodeLen(asContents)
		Return ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
	End Function
	Public Function strUnicode2Ansi(asContents)
		Return ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
	End Function
	Public Function strAnsi2Unicode(Byref asContents)
		Return ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
	End Function
End Class
