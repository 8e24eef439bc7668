''' <summary>
''' Loads the site-wide settings and the active skin's page fragments into public fields for page
''' code to read. Sytavex_Net_Page_Init uses the open connection on the untyped host object (its
''' Conn member), so the host must be assigned and connected before that call. It first copies the
''' columns of the first Sytavex_Setting row into the setting fields. It then reads the skin row
''' chosen by SysSkinID into the show_ fields. If either table returns no rows, the matching fields
''' keep their prior contents, which is Nothing on a new instance; the init and unload hooks do
''' nothing.
''' </summary>
Public Class _Inc_ConfigSetting
    ''' <summary>
    ''' Untyped field, so it can hold any host object, and its members are resolved only at run
    ''' time.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    ''' <summary>
    ''' rssetting and rsskin are each replaced by a new recordset on every Page_Init call and closed
    ''' before it returns.
    ''' </summary>
    Public sqlsetting, rssetting,cachesysdata,TemplateHtml
	Public FName
	Public MainMenuID
	Public SiteName
	Public SiteIsClose
    Public CloseIntro, CompanyName, CreatTime, SiteICP, AdminMail, HtmlPath, FNExtName, FNType, ProFNType, PerPageInfo, PerPagePic, PerPagePro, PerPageShop, PerPageDown, PerPageJob, NewIsClose, NewDays, SysSkinID, CateJobID
    Public IndexTitle, IndexFileName, IndexKeywords, IndexDescription,SplitText
    Public rsskin, sqlskin, show_indextemplate, show_cssjs, show_header, show_bottom, show_searchtemplate, show_sitemaptemplate, dataskin
	Dim settingValue01, settingValue02, settingValue03, settingValue04, settingValue05, settingValue06, settingValue07, settingValue08, settingValue09, settingValue10, settingValue11, settingValue12, settingValue13, settingValue14, settingValue15, settingValue16, settingValue17, settingValue18, settingValue19, settingValue20, settingValue21, settingValue22, settingValue23, settingValue24, settingValue25, settingValue26, settingValue27
	Dim skinValue01, skinValue02, skinValue03, skinValue04, skinValue05, skinValue06, skinValue07, skinValue08, skinValue09, skinValue10
	Dim Response As System.Web.HttpResponse
	Dim Request As System.Web.HttpRequest
	Dim Application As System.Web.HttpApplicationState
	Dim Server As System.Web.HttpServerUtility
	Dim Session As System.Web.SessionState.HttpSessionState
''' <summary>
''' Empty hook, so calling it in any order has no effect.
''' </summary>
Public Sub Sytavex_Net_InitIncludeFiles()
End Sub
Public Sub Sytavex_Net_UnloadIncludeFiles()
End Sub
'读取网站设置及当前模板(设置中的 SysSkinID),经主页面已打开的连接
Public Sub Sytavex_Net_Page_Init()
	' Selects the whole table, but only the row under the cursor at open (the first returned) is
	' copied below.
	sqlsetting = "select * from Sytavex_Setting"
	rssetting = CreateObject(_Inc_Const.CE_RS)
	' In ADO, cursor type 1 is a keyset cursor and lock type 1 is read-only, so nothing is written
	' back through this recordset.
	rssetting.Open(sqlsetting, Sytavex_Net_Host_Class_Object.Conn, 1, 1)
	' With an empty table EOF is true at once, and every setting field is left unassigned.
	If Not rssetting.EOF Then
		SiteName = rssetting("SiteName") : SiteIsClose = rssetting("SiteIsClose") : CloseIntro = rssetting("CloseIntro")
		CompanyName = rssetting("CompanyName") : CreatTime = rssetting("CreatTime") : SiteICP = rssetting("SiteICP")
		AdminMail = rssetting("AdminMail") : HtmlPath = rssetting("HtmlPath") : FNExtName = rssetting("FNExtName")
		FNType = rssetting("FNType") : ProFNType = rssetting("ProFNType") : PerPageInfo = rssetting("PerPageInfo")
		PerPagePic = rssetting("PerPagePic") : PerPagePro = rssetting("PerPagePro") : PerPageShop = rssetting("PerPageShop")
		PerPageDown = rssetting("PerPageDown") : PerPageJob = rssetting("PerPageJob") : NewIsClose = rssetting("NewIsClose")
		NewDays = rssetting("NewDays") : SysSkinID = rssetting("SysSkinID") : CateJobID = rssetting("CateJobID")
		IndexTitle = rssetting("IndexTitle") : IndexFileName = rssetting("IndexFileName") : IndexKeywords = rssetting("IndexKeywords")
		IndexDescription = rssetting("IndexDescription") : SplitText = rssetting("SplitText")
	End If
	rssetting.Close()
	' The subquery takes SysSkinID straight from the table, not from the field read above. With
	' several setting rows, any of their skin IDs matches, and only the first returned skin row is
	' used.
	sqlskin = "select * from Sytavex_Skin where ID in (select SysSkinID from Sytavex_Setting)"
	rsskin = CreateObject(_Inc_Const.CE_RS)
	rsskin.Open(sqlskin, Sytavex_Net_Host_Class_Object.Conn, 1, 1)
	' No matching skin, such as a SysSkinID pointing at a deleted row, leaves all show_ fields
	' unassigned.
	If Not rsskin.EOF Then
		show_cssjs = rsskin("cssjs") : show_header = rsskin("header") : show_bottom = rsskin("bottom")
		show_indextemplate = rsskin("indextemplate") : show_searchtemplate = rsskin("searchtemplate") : show_sitemaptemplate = rsskin("sitemaptemplate")
	End If
	rsskin.Close()
End Sub
''' <summary>
''' The request objects are captured once, so an instance must be created during a request. Without
''' HttpContext.Current, the first line throws. Session is Nothing where session state is off.
''' </summary>
Public Sub New()
	Response = System.Web.HttpContext.Current().Response()
	Request = System.Web.HttpContext.Current().Request()
	Application = System.Web.HttpContext.Current().Application()
	Server = System.Web.HttpContext.Current().Server()
	Session = System.Web.HttpContext.Current().Session()
End Sub
End Class
