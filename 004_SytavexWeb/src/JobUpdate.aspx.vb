Imports System.Web
Imports System.Web.UI.Page
Partial Public Class _Admin_JobUpdate
Inherits System.Web.UI.Page

''' <summary>
''' Untyped, so calls through it are late-bound. Page_Load sets it to this page, and it is handed to
''' every include before that include initialises.
''' </summary>
Public Sytavex_Net_Host_Class_Object as Object

''' <summary>
''' Builds a fresh instance of each include on every call. A second call replaces all four and loses
''' any state written through the pass-through properties. Until this runs, every delegating member
''' on this page throws a NullReferenceException, because the ASPX_* fields start as Nothing.
''' </summary>
Sub Sytavex_Net_InitIncludeFiles()

' Each include is created, given the host, then initialised before the next include is created. On
' the first call, any include that reaches back through the host to a member forwarding to a later
' include finds that field still Nothing during its own setup.
ASPX_Conn = new _Conn()
' The host reference is assigned before this include's own InitIncludeFiles runs, so the include
' already has its host during its own setup. The same order is repeated for each include below.
ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
ASPX_Conn.Sytavex_Net_InitIncludeFiles

' Page_Init and SytavexLangText reach through this include to its ASPX_Inc_Language, and a block
' of members below reaches its ASPX_Admin_SysCodeEncode. Both nested members must be set by the
' time Page_Init runs.
ASPX_Admin_SysCode = new _Admin_SysCode()
ASPX_Admin_SysCode.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
ASPX_Admin_SysCode.Sytavex_Net_InitIncludeFiles


' Supplies ReturnMsgBox and DelFile, which Page_Init calls. It also holds the nested MD5, NoHack,
' Base64 and Function objects that later members forward to.
ASPX_Admin_Function = new _Admin_Function()
ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles


' Built last. Its HtmlPath, FNType, FNExtName and CateJobID settings are read by Page_Init to find
' a job's generated page, so it must exist before Page_Init runs.
ASPX_Inc_ConfigSetting = new _Inc_ConfigSetting()
ASPX_Inc_ConfigSetting.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
ASPX_Inc_ConfigSetting.Sytavex_Net_InitIncludeFiles

End Sub
''' <summary>
''' Unloads each include and then drops the page's reference to it. This must only run after
''' Sytavex_Net_InitIncludeFiles; otherwise the first call below is made on Nothing and throws. After
''' it runs, every pass-through member on this page throws until init runs again.
''' </summary>
Sub Sytavex_Net_UnloadIncludeFiles()

' Unloads in the same order the includes were built, not in reverse, so each later include still
' exists while an earlier one is unloading.
ASPX_Conn.Sytavex_Net_UnloadIncludeFiles
' Only this page's reference is dropped; any other object still holding the include keeps it
' alive.
ASPX_Conn = nothing

ASPX_Admin_SysCode.Sytavex_Net_UnloadIncludeFiles
ASPX_Admin_SysCode = nothing

ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles
ASPX_Admin_Function = nothing

ASPX_Inc_ConfigSetting.Sytavex_Net_UnloadIncludeFiles
ASPX_Inc_ConfigSetting = nothing

End Sub
'保存招聘职位: Action=Add 添加, Action=Edit&ID= 修改, Action=Del&ID= 删除(连同生成的职位页); 职位名称不能为空;
'保存后经生成器重新生成该职位页和招聘栏目(设置中的 CateJobID)的列表页
Public Sub Sytavex_Net_Page_Init()
	' Each include's page-level setup runs before any request data is read. For SysCode it is the
	' language object nested inside it that is set up, not SysCode itself.
	ASPX_Conn.Sytavex_Net_Page_Init()
	ASPX_Admin_Function.Sytavex_Net_Page_Init()
	ASPX_Inc_ConfigSetting.Sytavex_Net_Page_Init()
	ASPX_Admin_SysCode.ASPX_Inc_Language.Sytavex_Net_Page_Init()
	' Only "Add" and "Del" are tested. Any other value, including none, takes the edit path: the
	' row must exist and is updated.
	Dim Action = Request.QueryString("Action")
	' Val reads the leading number of the ID text and gives 0 when there is none. For example,
	' "12x" gives 12 and a missing ID gives 0. This i feeds every ID parameter below and, after an
	' add, is replaced by the new row's ID.
	i = Val(Request.QueryString("ID"))
	' A late-bound ADO Command made through COM. Each statement in this method gets a fresh
	' Command, so parameter lists never carry over from one statement to the next.
	Dim cmd = CreateObject("ADODB.Command")
	' Conn reads through to the Conn include on every access, so each Command here uses the
	' connection that include holds.
	cmd.ActiveConnection = Conn
	cmd.CommandText = "select ID,AddTime from Sytavex_Job where ID=?"
	' CreateParameter takes name, type, direction, size and value. Type 3 is adInteger and
	' direction 1 is adParamInput, giving a 4-byte integer bound to the single placeholder.
	cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, i))
	' Checked before any database read or write. Del is exempt because a delete needs no form
	' data. An add or edit with a blank or whitespace-only title reaches the message with an empty
	' target URL, and the & "" turns a missing field into an empty string before Trim.
	If Action <> "Del" And Trim(Request.Form("Title") & "") = "" Then ReturnMsgBox("The job title must not be empty.", "")
	' This runs for Add as well, but the recordset is read only on the edit and delete paths.
	rs = cmd.Execute()
	If Action <> "Add" Then
		' For edit and delete the ID must match an existing row; otherwise the message sends the
		' user to the job list.
		If rs.EOF Then ReturnMsgBox("No such job opening.", "JobList.aspx")
		' Removes the static page generated earlier for this job, named by makefntype from the
		' stored AddTime, FNType, CateJobID and ID. For example, if HtmlPath were "html/",
		' makefntype returned "job/7" and FNExtName were "htm", the file would be
		' "/html/job/7.htm". The parenthesised AddTime reaches the ByRef parameter as a temporary,
		' so the recordset field cannot be written.
		DelFile("/" & HtmlPath & makefntype((rs("AddTime")), FNType, CateJobID, i) & "." & FNExtName)
	End If
	' Closed before the command variable is reused; the recordset is not read again after this.
	rs.Close()
	If Action = "Del" Then
		cmd = CreateObject("ADODB.Command")
		cmd.ActiveConnection = Conn
		' Only the database row is deleted here; the generated page for this job was already
		' removed above.
		cmd.CommandText = "delete from Sytavex_Job where ID=?"
		cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, i))
		cmd.Execute()
		' Regenerated only after the delete has executed, so the list is produced from the table
		' as it now stands.
		CreatHtmlJobL()
		ReturnMsgBox("Job opening deleted.", "JobList.aspx")
	End If
	If Action = "Add" Then
		' A new row starts with Hits at 0 and AddTime from the database's Now(). That stored
		' AddTime is what makefntype later receives when this job's page is deleted.
		sql = "insert into Sytavex_Job (Title,JobNum,JobZone,JobSalary,JobStart,JobEnd,Content,Hits,AddTime) values (?,?,?,?,?,?,?,0,Now())"
	Else
		' AddTime and Hits are not in the SET list, so an edit keeps both.
		sql = "update Sytavex_Job set Title=?,JobNum=?,JobZone=?,JobSalary=?,JobStart=?,JobEnd=?,Content=? where ID=?"
	End If
	' The ? placeholders are positional. Parameters must be appended in exactly the column order
	' of the SQL above, with ID last for the update.
	cmd = CreateObject("ADODB.Command")
	cmd.ActiveConnection = Conn
	cmd.CommandText = sql
	' Four text columns, each trimmed and bound as type 202 (adVarWChar) input with size 255; & ""
	' turns a missing field into an empty string. The variable sql1 is reused here as the loop
	' name.
	For Each sql1 In New String() {"Title", "JobNum", "JobZone", "JobSalary"}
		cmd.Parameters.Append(cmd.CreateParameter(sql1, 202, 1, 255, Trim(Request.Form(sql1) & "")))
	Next
	For Each sql1 In New String() {"JobStart", "JobEnd"}
		' Type 7 is adDate. A value that IsDate accepts is converted with CDate; anything else,
		' such as an empty field or text like "soon", is stored as NULL rather than failing the
		' statement.
		cmd.Parameters.Append(cmd.CreateParameter(sql1, 7, 1, 8, If(IsDate(Request.Form(sql1)), CDate(Request.Form(sql1)), DBNull.Value)))
	Next
	' Content is not trimmed, unlike the fields above. Type 203 is adLongVarWChar, and the size
	' 1073741823 is 2^30 − 1.
	cmd.Parameters.Append(cmd.CreateParameter("Content", 203, 1, 1073741823, Request.Form("Content") & ""))
	' Only the update has "where ID=?", so the ID is appended last and only for that path.
	' Appending it for the insert would give seven placeholders eight parameters.
	If Action <> "Add" Then cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, i))
	cmd.Execute()
	' An insert leaves i at the query-string value, usually 0. It is replaced with the highest ID
	' in the table, taken as the row just inserted. The trailing (0) reads the first column of the
	' first row of the result.
	If Action = "Add" Then i = Conn.Execute("select max(ID) from Sytavex_Job")(0)
	' Builds this job's own page. For an edit, this replaces the file deleted above. Since ID is
	' ByRef, the include could also change i before the list is built.
	CreatHtmlJobC(i)
	CreatHtmlJobL()
	' Reached for both add and edit, after both pages have been generated.
	ReturnMsgBox("Job opening saved.", "JobList.aspx")
End Sub

''' <summary>
''' Order matters here: the host is set to this page before the includes are built, so each include
''' receives a non-null host, and the page init runs only after all four include objects exist,
''' because every delegating member below dereferences them.
''' </summary>
Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

' The condition is the constant True, so the body runs on every load, including postbacks.
if True then
Sytavex_Net_Host_Class_Object = me
Call Sytavex_Net_InitIncludeFiles()
' Page_Init performs the whole save or delete, so every load of this page runs it, even one with
' no posted data. Such a request with any action other than Del reaches the empty-title message.
Call Sytavex_Net_Page_Init()
End If
End Sub

''' <summary>
''' None of the pass-through properties on this page has a backing field. Every get and set goes
''' straight to the include object, so a value set here is exactly what the include and anything
''' else using it will read.
''' </summary>
Property [Conn]()
	Get
		' Assigning to the property's own name inside Get sets the value the getter returns. The
		' same pattern is used by every property in this class.
		[Conn] = ASPX_Conn.[Conn]
	End Get
	Set
		ASPX_Conn.[Conn] = value
	End Set
End Property 
''' <summary>
''' Forwarded the same way as Conn; a set changes only the value held in the Conn include.
''' </summary>
Property [ConnStr]()
	Get
		[ConnStr] = ASPX_Conn.[ConnStr]
	End Get
	Set
		ASPX_Conn.[ConnStr] = value
	End Set
End Property 
Property [DB]()
	Get
		[DB] = ASPX_Conn.[DB]
	End Get
	Set
		ASPX_Conn.[DB] = value
	End Set
End Property 
''' <summary>
''' Takes no arguments and hands back the Conn include's return value untyped; CloseRs below works
''' the same way.
''' </summary>
Function [CloseConn]()
	[CloseConn] = ASPX_Conn.[CloseConn]()
End Function 
Function [CloseRs]()
	[CloseRs] = ASPX_Conn.[CloseRs]()
End Function 
''' <summary>
''' Reaches one level deeper, into the language object held by the SysCode include. It works only
''' once that include has its own ASPX_Inc_Language member set.
''' </summary>
Property [SytavexLangText]()
	Get
		[SytavexLangText] = ASPX_Admin_SysCode.ASPX_Inc_Language.[SytavexLangText]
	End Get
	Set
		ASPX_Admin_SysCode.ASPX_Inc_Language.[SytavexLangText] = value
	End Set
End Property 
''' <summary>
''' A Sub, so nothing is returned. Both arguments are ByRef, so any change the include makes to them
''' reaches the caller's variables.
''' </summary>
Sub [runsub](ByRef [label],ByRef [pagelabel])
	ASPX_Admin_SysCode.[runsub]( [label], [pagelabel] )
End Sub 
Public Function [LoadIndexTemplate]()
	' The three template loaders take no arguments; each returns the SysCode include's value
	' unchanged.
	[LoadIndexTemplate] = ASPX_Admin_SysCode.[LoadIndexTemplate]()
End Function 
Public Function [LoadSearchTemplate]()
	[LoadSearchTemplate] = ASPX_Admin_SysCode.[LoadSearchTemplate]()
End Function 
Public Function [LoadSitemapTemplate]()
	[LoadSitemapTemplate] = ASPX_Admin_SysCode.[LoadSitemapTemplate]()
End Function 
''' <summary>
''' Like most wrappers here, arguments are passed ByRef straight through, so if the include
''' reassigns a parameter, the caller's variable changes too. The return value is whatever the
''' include returns, untyped.
''' </summary>
Public Function [CreatHtmlCS](ByRef [CID])
	[CreatHtmlCS] = ASPX_Admin_SysCode.[CreatHtmlCS]( [CID] )
End Function 
Public Function [CreatHtmlS](ByRef [ID])
	[CreatHtmlS] = ASPX_Admin_SysCode.[CreatHtmlS]( [ID] )
End Function 
Public Function [CreatHtmlC](ByRef [ID])
	[CreatHtmlC] = ASPX_Admin_SysCode.[CreatHtmlC]( [ID] )
End Function 
Public Function [CreatHtmlDownC](ByRef [ID])
	[CreatHtmlDownC] = ASPX_Admin_SysCode.[CreatHtmlDownC]( [ID] )
End Function 
Public Function [CreatHtmlProC](ByRef [ID])
	[CreatHtmlProC] = ASPX_Admin_SysCode.[CreatHtmlProC]( [ID] )
End Function 
Public Function [CreatHtmlShopC](ByRef [ID])
	[CreatHtmlShopC] = ASPX_Admin_SysCode.[CreatHtmlShopC]( [ID] )
End Function 
''' <summary>
''' Page_Init passes its i here after an add or edit. Because ID is ByRef, any change the include
''' makes to it is written back into i.
''' </summary>
Public Function [CreatHtmlJobC](ByRef [ID])
	[CreatHtmlJobC] = ASPX_Admin_SysCode.[CreatHtmlJobC]( [ID] )
End Function 
''' <summary>
''' When a caller passes a property such as PerPageJob to one of these ByRef parameters, VB copies
''' it in and afterwards calls the property's setter with the parameter's final value. That setter
''' forwards the value into the ConfigSetting include.
''' </summary>
Public Function [CreatHtmlL](ByRef [ParentID],ByRef [DataTable],ByRef [PerPage])
	[CreatHtmlL] = ASPX_Admin_SysCode.[CreatHtmlL]( [ParentID], [DataTable], [PerPage] )
End Function 
Public Function [CreatHtmlPC](ByRef [ID])
	[CreatHtmlPC] = ASPX_Admin_SysCode.[CreatHtmlPC]( [ID] )
End Function 
''' <summary>
''' Unlike the other list generators, this one takes no parent ID. Page_Init calls it after every
''' delete and every save.
''' </summary>
Public Function [CreatHtmlJobL]()
	[CreatHtmlJobL] = ASPX_Admin_SysCode.[CreatHtmlJobL]()
End Function 
Public Function [CreatHtmlDownL](ByRef [ParentID])
	[CreatHtmlDownL] = ASPX_Admin_SysCode.[CreatHtmlDownL]( [ParentID] )
End Function 
Public Function [CreatHtmlPicL](ByRef [ParentID])
	[CreatHtmlPicL] = ASPX_Admin_SysCode.[CreatHtmlPicL]( [ParentID] )
End Function 
Public Function [CreatHtmlProL](ByRef [ParentID])
	[CreatHtmlProL] = ASPX_Admin_SysCode.[CreatHtmlProL]( [ParentID] )
End Function 
Public Function [CreatHtmlShopL](ByRef [ParentID])
	[CreatHtmlShopL] = ASPX_Admin_SysCode.[CreatHtmlShopL]( [ParentID] )
End Function 
Public Function [show_nav](ByRef [menuid])
	' The show_ functions from here on forward display helpers to SysCode. Each passes its ByRef
	' arguments in declared order and returns the include's result untyped.
	[show_nav] = ASPX_Admin_SysCode.[show_nav]( [menuid] )
End Function 
Public Function [show_sitemap]()
	[show_sitemap] = ASPX_Admin_SysCode.[show_sitemap]()
End Function 
Public Function [show_extclass](ByRef [classid])
	[show_extclass] = ASPX_Admin_SysCode.[show_extclass]( [classid] )
End Function 
Public Function [show_loginbox](ByRef [styleid])
	[show_loginbox] = ASPX_Admin_SysCode.[show_loginbox]( [styleid] )
End Function 
Public Function [show_search](ByRef [styleid],ByRef [pid])
	[show_search] = ASPX_Admin_SysCode.[show_search]( [styleid], [pid] )
End Function 
Public Function [show_subnav](ByRef [topid],ByRef [curid],ByRef [rnum])
	[show_subnav] = ASPX_Admin_SysCode.[show_subnav]( [topid], [curid], [rnum] )
End Function 
Public Function [show_productclass](ByRef [topid],ByRef [styleid],ByRef [rnum])
	[show_productclass] = ASPX_Admin_SysCode.[show_productclass]( [topid], [styleid], [rnum] )
End Function 
Public Function [show_text](ByRef [contentid])
	[show_text] = ASPX_Admin_SysCode.[show_text]( [contentid] )
End Function 
Public Function [show_feedback](ByRef [id],ByRef [linkurl])
	[show_feedback] = ASPX_Admin_SysCode.[show_feedback]( [id], [linkurl] )
End Function 
Public Function [showstarsign](ByRef [fillstr],ByRef [curfillstr])
	[showstarsign] = ASPX_Admin_SysCode.[showstarsign]( [fillstr], [curfillstr] )
End Function 
Public Function [show_topinfo](ByRef [topid],ByRef [parentid],ByRef [sid],ByRef [n],ByRef [strlen],ByRef [timeshow],ByRef [ispic],ByRef [showid])
	' Eight ByRef arguments go on in the same order they arrive; reordering them here would shift
	' every value the include receives.
	[show_topinfo] = ASPX_Admin_SysCode.[show_topinfo]( [topid], [parentid], [sid], [n], [strlen], [timeshow], [ispic], [showid] )
End Function 
Public Function [show_topjob](ByRef [n],ByRef [timeshow])
	[show_topjob] = ASPX_Admin_SysCode.[show_topjob]( [n], [timeshow] )
End Function 
Public Function [show_vote](ByRef [vid],ByRef [vstyle])
	[show_vote] = ASPX_Admin_SysCode.[show_vote]( [vid], [vstyle] )
End Function 
Public Function [show_maillist]()
	[show_maillist] = ASPX_Admin_SysCode.[show_maillist]()
End Function 
Public Function [show_ad](ByRef [aid])
	[show_ad] = ASPX_Admin_SysCode.[show_ad]( [aid] )
End Function 
Public Function [show_topdown](ByRef [topid],ByRef [parentid],ByRef [sid],ByRef [n])
	[show_topdown] = ASPX_Admin_SysCode.[show_topdown]( [topid], [parentid], [sid], [n] )
End Function 
Public Function [show_topshop](ByRef [topid],ByRef [parentid],ByRef [sid],ByRef [n],ByRef [showwhat],ByRef [showid])
	[show_topshop] = ASPX_Admin_SysCode.[show_topshop]( [topid], [parentid], [sid], [n], [showwhat], [showid] )
End Function 
Public Function [show_toppic](ByRef [topid],ByRef [parentid],ByRef [sid],ByRef [n],ByRef [showid])
	[show_toppic] = ASPX_Admin_SysCode.[show_toppic]( [topid], [parentid], [sid], [n], [showid] )
End Function 
Public Function [show_toppro](ByRef [topid],ByRef [parentid],ByRef [sid],ByRef [n],ByRef [showwhat],ByRef [showid])
	[show_toppro] = ASPX_Admin_SysCode.[show_toppro]( [topid], [parentid], [sid], [n], [showwhat], [showid] )
End Function 
Public Function [show_proslider](ByRef [topid],ByRef [parentid],ByRef [sid],ByRef [n])
	[show_proslider] = ASPX_Admin_SysCode.[show_proslider]( [topid], [parentid], [sid], [n] )
End Function 
Public Function [show_proimage](ByRef [pid],ByRef [sid])
	[show_proimage] = ASPX_Admin_SysCode.[show_proimage]( [pid], [sid] )
End Function 
Public Function [show_listinfo](ByRef [parentid],ByRef [strlen],ByRef [timeshow],ByRef [ispic],ByRef [listpage])
	[show_listinfo] = ASPX_Admin_SysCode.[show_listinfo]( [parentid], [strlen], [timeshow], [ispic], [listpage] )
End Function 
Public Function [show_listjob](ByRef [listpage])
	[show_listjob] = ASPX_Admin_SysCode.[show_listjob]( [listpage] )
End Function 
Public Function [show_applyjob]()
	[show_applyjob] = ASPX_Admin_SysCode.[show_applyjob]()
End Function 
Public Function [show_listdown](ByRef [parentid],ByRef [listpage])
	[show_listdown] = ASPX_Admin_SysCode.[show_listdown]( [parentid], [listpage] )
End Function 
Public Function [GetExtName](ByRef [SetName])
	[GetExtName] = ASPX_Admin_SysCode.[GetExtName]( [SetName] )
End Function 
Public Function [show_listpic](ByRef [parentid],ByRef [listpage])
	[show_listpic] = ASPX_Admin_SysCode.[show_listpic]( [parentid], [listpage] )
End Function 
Public Function [show_listpro](ByRef [parentid],ByRef [showwhat],ByRef [listpage])
	[show_listpro] = ASPX_Admin_SysCode.[show_listpro]( [parentid], [showwhat], [listpage] )
End Function 
Public Function [show_listshop](ByRef [parentid],ByRef [showwhat],ByRef [listpage])
	[show_listshop] = ASPX_Admin_SysCode.[show_listshop]( [parentid], [showwhat], [listpage] )
End Function 
Public Function [show_link](ByRef [cid],ByRef [n],ByRef [showid])
	[show_link] = ASPX_Admin_SysCode.[show_link]( [cid], [n], [showid] )
End Function 
Public Function [show_skinlist]()
	[show_skinlist] = ASPX_Admin_SysCode.[show_skinlist]()
End Function 
Public Function [makefntype](ByRef [datestr],ByRef [types],ByRef [catalogid],ByRef [ID])
	' Page_Init calls this with FNType and CateJobID, which are properties. Under VB's ByRef rules
	' their setters run after the call with whatever the parameters then hold, so those settings
	' are written back to ConfigSetting.
	[makefntype] = ASPX_Admin_SysCode.[makefntype]( [datestr], [types], [catalogid], [ID] )
End Function 
Public Function [makefndiy](ByRef [fstr],ByRef [catalogid])
	[makefndiy] = ASPX_Admin_SysCode.[makefndiy]( [fstr], [catalogid] )
End Function 
Public Function [AddToDic](ByRef [reg],ByRef [Key],ByRef [Index],ByRef [Sytavex_Net_Str],ByRef [dic])
	' dic is ByRef, so if the include assigns a new object to it, the caller's variable ends up
	' referring to that new object.
	[AddToDic] = ASPX_Admin_SysCode.[AddToDic]( [reg], [Key], [Index], [Sytavex_Net_Str], [dic] )
End Function 
Public Function [Keyword](ByRef [Sytavex_Net_Str])
	[Keyword] = ASPX_Admin_SysCode.[Keyword]( [Sytavex_Net_Str] )
End Function 
''' <summary>
''' From here to w, calls go through the ASPX_Admin_SysCodeEncode object nested inside the SysCode
''' include, not the include itself.
''' </summary>
Public Function [LoadTemplate](ByRef [ParentID],ByRef [Types])
	[LoadTemplate] = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.[LoadTemplate]( [ParentID], [Types] )
End Function 
Public Function [CreatHtmlSearch]()
	[CreatHtmlSearch] = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.[CreatHtmlSearch]()
End Function 
Public Function [CreatHtmlSitemap]()
	[CreatHtmlSitemap] = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.[CreatHtmlSitemap]()
End Function 
Public Function [LoadFName](ByRef [ParentID],ByRef [Types])
	[LoadFName] = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.[LoadFName]( [ParentID], [Types] )
End Function 
Public Function [LoadTemplateID](ByRef [ID],ByRef [CatalogID])
	' Both ID and CatalogID go to the nested encode object ByRef; a property passed here is
	' written back through its setter after the call.
	[LoadTemplateID] = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.[LoadTemplateID]( [ID], [CatalogID] )
End Function 
Public Function [LoadAdTemplate](ByRef [SID])
	[LoadAdTemplate] = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.[LoadAdTemplate]( [SID] )
End Function 
Public Function [LoadShowTemplate](ByRef [SID])
	[LoadShowTemplate] = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.[LoadShowTemplate]( [SID] )
End Function 
Public Function [ShowHtml](ByRef [cpage])
	' Takes one ByRef page argument and returns the encode object's result untyped.
	[ShowHtml] = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.[ShowHtml]( [cpage] )
End Function 
Public Function [CreatHtmlIndex]()
	[CreatHtmlIndex] = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.[CreatHtmlIndex]()
End Function 
Public Function [CreatHtmlIndex2](ByRef [CID])
	[CreatHtmlIndex2] = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.[CreatHtmlIndex2]( [CID] )
End Function 
Public Function [show_prenextinfo](ByRef [parentid],ByRef [id])
	[show_prenextinfo] = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.[show_prenextinfo]( [parentid], [id] )
End Function 
Public Function [show_prenextpro](ByRef [parentid],ByRef [id])
	[show_prenextpro] = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.[show_prenextpro]( [parentid], [id] )
End Function 
Public Function [makesfntype](ByRef [catalogid])
	[makesfntype] = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.[makesfntype]( [catalogid] )
End Function 
Public Function [GetSFName](ByRef [CatalogID])
	[GetSFName] = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.[GetSFName]( [CatalogID] )
End Function 
Public Function [GetLFName](ByRef [CatalogID])
	[GetLFName] = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.[GetLFName]( [CatalogID] )
End Function 
Public Function [GetLinkUrl](ByRef [CID])
	[GetLinkUrl] = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.[GetLinkUrl]( [CID] )
End Function 
Public Function [GetDFName](ByRef [CatalogID])
	[GetDFName] = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.[GetDFName]( [CatalogID] )
End Function 
Public Function [GetFolderName](ByRef [ID])
	[GetFolderName] = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.[GetFolderName]( [ID] )
End Function 
Public Function [GetCatalogName](ByRef [ID])
	[GetCatalogName] = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.[GetCatalogName]( [ID] )
End Function 
Public Function [GetCatalogName2](ByRef [ID])
	[GetCatalogName2] = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.[GetCatalogName2]( [ID] )
End Function 
Public Function [GetSkinLID](ByRef [ID],ByRef [SysSkinID])
	' The parameter named SysSkinID hides the page's SysSkinID property inside this function, so
	' the argument is forwarded, not the setting. GetSkinCID and GetSkinSID below do the same.
	[GetSkinLID] = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.[GetSkinLID]( [ID], [SysSkinID] )
End Function 
Public Function [GetSkinCID](ByRef [ID],ByRef [SysSkinID])
	[GetSkinCID] = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.[GetSkinCID]( [ID], [SysSkinID] )
End Function 
Public Function [GetSkinSID](ByRef [ID],ByRef [SysSkinID])
	[GetSkinSID] = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.[GetSkinSID]( [ID], [SysSkinID] )
End Function 
Public Function [w](ByRef [a],ByRef [b])
	[w] = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.[w]( [a], [b] )
End Function 
''' <summary>
''' Shared and untyped. These constants touch none of the include objects, so they can be read
''' before Page_Load or with no page instance at all.
''' </summary>
Public Shared ReadOnly Property CE_Conn()
	get
	return ""
	End get

End Property 
Public Shared ReadOnly Property CE_RS()
	get
	return ""
	End get

End Property 
Public Shared ReadOnly Property CE_FSO()
	get
	return ""
	End get

End Property 
Public Shared ReadOnly Property CE_HTTP()
	get
	return ""
	End get

End Property 
Public Shared ReadOnly Property Charsetutf8()
	get
	return ""
	End get

End Property 
''' <summary>
''' Bits in one byte, used with the two word-size constants below.
''' </summary>
Public Shared ReadOnly Property BITS_TO_A_BYTE()
	get
	return 8
	End get

End Property 
Public Shared ReadOnly Property BYTES_TO_A_WORD()
	get
	return 4
	End get

End Property 
''' <summary>
''' Matches the two constants above: 8 bits per byte times 4 bytes per word gives 32.
''' </summary>
Public Shared ReadOnly Property BITS_TO_A_WORD()
	get
	return 32
	End get

End Property 
''' <summary>
''' This shared constant and the instance property sBASE_64_CHARACTERS below are separate values.
''' Changing the Base64 include's value does not change what this returns.
''' </summary>
Public Shared ReadOnly Property BASE_64_CHARACTERS()
	get
	return ""
	End get

End Property 
''' <summary>
''' From here the pass-through members target the Function include and the MD5, NoHack, Base64 and
''' helper objects nested inside it.
''' </summary>
Property [InstalledObjects]()
	Get
		' Forwarded to the Function include itself; the members after it reach objects nested
		' inside that include.
		[InstalledObjects] = ASPX_Admin_Function.[InstalledObjects]
	End Get
	Set
		ASPX_Admin_Function.[InstalledObjects] = value
	End Set
End Property 
Property [o]()
	Get
		[o] = ASPX_Admin_Function.[o]
	End Get
	Set
		ASPX_Admin_Function.[o] = value
	End Set
End Property 
''' <summary>
''' Reads and writes the value held by the MD5 object nested in the Function include. This page
''' keeps no copy of its own.
''' </summary>
Property [m_lOnBits]()
	Get
		[m_lOnBits] = ASPX_Admin_Function.ASPX_Inc_MD5.[m_lOnBits]
	End Get
	Set
		ASPX_Admin_Function.ASPX_Inc_MD5.[m_lOnBits] = value
	End Set
End Property 
Property [m_l2Power]()
	Get
		' Like m_lOnBits, this value lives only in the MD5 object, so a set here changes what that
		' object's routines read.
		[m_l2Power] = ASPX_Admin_Function.ASPX_Inc_MD5.[m_l2Power]
	End Get
	Set
		ASPX_Admin_Function.ASPX_Inc_MD5.[m_l2Power] = value
	End Set
End Property 
''' <summary>
''' Forwards to the NoHack object inside the Function include. As with the other properties, a set
''' here changes that object's value for every later reader.
''' </summary>
Property [server_v1]()
	Get
		[server_v1] = ASPX_Admin_Function.ASPX_Inc_NoHack.[server_v1]
	End Get
	Set
		ASPX_Admin_Function.ASPX_Inc_NoHack.[server_v1] = value
	End Set
End Property 
Property [server_v2]()
	Get
		[server_v2] = ASPX_Admin_Function.ASPX_Inc_NoHack.[server_v2]
	End Get
	Set
		ASPX_Admin_Function.ASPX_Inc_NoHack.[server_v2] = value
	End Set
End Property 
''' <summary>
''' Every CSB_NoSqlHack_ property from here reads and writes a value held by the NoHack object. This
''' page adds no checks on get or set.
''' </summary>
Property [CSB_NoSqlHack_AllStr]()
	Get
		[CSB_NoSqlHack_AllStr] = ASPX_Admin_Function.ASPX_Inc_NoHack.[CSB_NoSqlHack_AllStr]
	End Get
	Set
		ASPX_Admin_Function.ASPX_Inc_NoHack.[CSB_NoSqlHack_AllStr] = value
	End Set
End Property 
Property [CSB_NoSqlHack_Str]()
	Get
		[CSB_NoSqlHack_Str] = ASPX_Admin_Function.ASPX_Inc_NoHack.[CSB_NoSqlHack_Str]
	End Get
	Set
		ASPX_Admin_Function.ASPX_Inc_NoHack.[CSB_NoSqlHack_Str] = value
	End Set
End Property 
Property [CSB_NoSqlHack_ComeUrlGet]()
	Get
		[CSB_NoSqlHack_ComeUrlGet] = ASPX_Admin_Function.ASPX_Inc_NoHack.[CSB_NoSqlHack_ComeUrlGet]
	End Get
	Set
		ASPX_Admin_Function.ASPX_Inc_NoHack.[CSB_NoSqlHack_ComeUrlGet] = value
	End Set
End Property 
Property [CSB_NoSqlHack_ComeUrlPost]()
	Get
		[CSB_NoSqlHack_ComeUrlPost] = ASPX_Admin_Function.ASPX_Inc_NoHack.[CSB_NoSqlHack_ComeUrlPost]
	End Get
	Set
		ASPX_Admin_Function.ASPX_Inc_NoHack.[CSB_NoSqlHack_ComeUrlPost] = value
	End Set
End Property 
Property [CSB_NoSqlHack_Get]()
	Get
		[CSB_NoSqlHack_Get] = ASPX_Admin_Function.ASPX_Inc_NoHack.[CSB_NoSqlHack_Get]
	End Get
	Set
		ASPX_Admin_Function.ASPX_Inc_NoHack.[CSB_NoSqlHack_Get] = value
	End Set
End Property 
Property [CSB_NoSqlHack_Post]()
	Get
		[CSB_NoSqlHack_Post] = ASPX_Admin_Function.ASPX_Inc_NoHack.[CSB_NoSqlHack_Post]
	End Get
	Set
		ASPX_Admin_Function.ASPX_Inc_NoHack.[CSB_NoSqlHack_Post] = value
	End Set
End Property 
Property [CSB_NoSqlHack_i]()
	Get
		[CSB_NoSqlHack_i] = ASPX_Admin_Function.ASPX_Inc_NoHack.[CSB_NoSqlHack_i]
	End Get
	Set
		ASPX_Admin_Function.ASPX_Inc_NoHack.[CSB_NoSqlHack_i] = value
	End Set
End Property 
Property [sBASE_64_CHARACTERS]()
	Get
		' Reaches the Base64 object nested in the Function include, not the shared constant
		' declared above.
		[sBASE_64_CHARACTERS] = ASPX_Admin_Function.ASPX_Inc_Base64.[sBASE_64_CHARACTERS]
	End Get
	Set
		ASPX_Admin_Function.ASPX_Inc_Base64.[sBASE_64_CHARACTERS] = value
	End Set
End Property 
Sub [ReturnMsgBox](ByRef [message],ByRef [gourl])
	' Page_Init calls this with string literals, and with an empty URL for the title check.
	' Literals reach the ByRef parameters as temporaries, so any change the include makes to them
	' is lost.
	ASPX_Admin_Function.[ReturnMsgBox]( [message], [gourl] )
End Sub 
Sub [ReturnNoBox](ByRef [gourl])
	' ReturnNoBox, ReturnHtmlInfo, ReturnHtmlInfo2 and ReturnErrMessage are also Subs. They pass
	' their ByRef arguments on unchanged and give nothing back.
	ASPX_Admin_Function.[ReturnNoBox]( [gourl] )
End Sub 
Sub [ReturnHtmlInfo](ByRef [title],ByRef [info],ByRef [gourl])
	ASPX_Admin_Function.[ReturnHtmlInfo]( [title], [info], [gourl] )
End Sub 
Sub [ReturnHtmlInfo2](ByRef [title],ByRef [info])
	ASPX_Admin_Function.[ReturnHtmlInfo2]( [title], [info] )
End Sub 
Sub [ReturnErrMessage](ByRef [title],ByRef [info])
	ASPX_Admin_Function.[ReturnErrMessage]( [title], [info] )
End Sub 
''' <summary>
''' All seven arguments are ByRef, so whatever the include writes back into a, or any other
''' argument, lands in the caller's variable.
''' </summary>
Sub [md5_FF](ByRef [a],ByRef [b],ByRef [c],ByRef [d],ByRef [x],ByRef [s],ByRef [ac])
	ASPX_Admin_Function.ASPX_Inc_MD5.[md5_FF]( [a], [b], [c], [d], [x], [s], [ac] )
End Sub 
Sub [md5_GG](ByRef [a],ByRef [b],ByRef [c],ByRef [d],ByRef [x],ByRef [s],ByRef [ac])
	ASPX_Admin_Function.ASPX_Inc_MD5.[md5_GG]( [a], [b], [c], [d], [x], [s], [ac] )
End Sub 
Sub [md5_HH](ByRef [a],ByRef [b],ByRef [c],ByRef [d],ByRef [x],ByRef [s],ByRef [ac])
	ASPX_Admin_Function.ASPX_Inc_MD5.[md5_HH]( [a], [b], [c], [d], [x], [s], [ac] )
End Sub 
Sub [md5_II](ByRef [a],ByRef [b],ByRef [c],ByRef [d],ByRef [x],ByRef [s],ByRef [ac])
	ASPX_Admin_Function.ASPX_Inc_MD5.[md5_II]( [a], [b], [c], [d], [x], [s], [ac] )
End Sub 
Public Function [CheckSytavexDomain]()
	' Takes no arguments; the result of the Function include's domain check is returned untyped,
	' as is SytavexDomainFree's below.
	[CheckSytavexDomain] = ASPX_Admin_Function.[CheckSytavexDomain]()
End Function 
Public Function [SytavexDomainFree]()
	[SytavexDomainFree] = ASPX_Admin_Function.[SytavexDomainFree]()
End Function 
Public Function [CheckFile](ByRef [FilePath])
	[CheckFile] = ASPX_Admin_Function.[CheckFile]( [FilePath] )
End Function 
Public Function [ReadText](ByRef [Fileurl],ByRef [Charset])
	[ReadText] = ASPX_Admin_Function.[ReadText]( [Fileurl], [Charset] )
End Function 
Public Function [IsObjInstalled](ByRef [strClassString])
	[IsObjInstalled] = ASPX_Admin_Function.[IsObjInstalled]( [strClassString] )
End Function 
Public Function [CreateDir](ByRef [sPATH])
	[CreateDir] = ASPX_Admin_Function.[CreateDir]( [sPATH] )
End Function 
Public Function [CreateFolder](ByRef [sPATH])
	[CreateFolder] = ASPX_Admin_Function.[CreateFolder]( [sPATH] )
End Function 
Public Function [DelFile](ByRef [fPath])
	' Page_Init hands this a concatenated path, which reaches fPath as a temporary. A write to
	' fPath inside the include therefore changes nothing on the page.
	[DelFile] = ASPX_Admin_Function.[DelFile]( [fPath] )
End Function 
Public Function [rannumkey](ByRef [digits])
	[rannumkey] = ASPX_Admin_Function.[rannumkey]( [digits] )
End Function 
Public Function [FormatDate](ByRef [sTime],ByRef [Types])
	[FormatDate] = ASPX_Admin_Function.[FormatDate]( [sTime], [Types] )
End Function 
Public Function [gotTopic](ByRef [Sytavex_Net_Str],ByRef [strlen])
	[gotTopic] = ASPX_Admin_Function.[gotTopic]( [Sytavex_Net_Str], [strlen] )
End Function 
Public Function [getFileInfo](ByRef [FileName])
	[getFileInfo] = ASPX_Admin_Function.[getFileInfo]( [FileName] )
End Function 
Public Function [getPathList](ByRef [pathName])
	[getPathList] = ASPX_Admin_Function.[getPathList]( [pathName] )
End Function 
Public Function [getFileIcons](ByRef [Sytavex_Net_Str])
	[getFileIcons] = ASPX_Admin_Function.[getFileIcons]( [Sytavex_Net_Str] )
End Function 
Public Function [GetTotalSize](ByRef [GetLocal],ByRef [Sytavex_Net_GetType])
	[GetTotalSize] = ASPX_Admin_Function.[GetTotalSize]( [GetLocal], [Sytavex_Net_GetType] )
End Function 
Public Function [DateToStr](ByRef [Sytavex_Net_DateTime],ByRef [ShowType])
	[DateToStr] = ASPX_Admin_Function.[DateToStr]( [Sytavex_Net_DateTime], [ShowType] )
End Function 
Public Function [randomStr](ByRef [intLength])
	[randomStr] = ASPX_Admin_Function.[randomStr]( [intLength] )
End Function 
Public Function [CopyFiles](ByRef [TempSource],ByRef [TempEnd])
	' Both paths go ByRef in source-then-destination order, matching the include's parameter
	' order.
	[CopyFiles] = ASPX_Admin_Function.[CopyFiles]( [TempSource], [TempEnd] )
End Function 
Public Function [DeleteFiles](ByRef [FilePath])
	[DeleteFiles] = ASPX_Admin_Function.[DeleteFiles]( [FilePath] )
End Function 
Public Function [FileExist](ByRef [FilePath])
	[FileExist] = ASPX_Admin_Function.[FileExist]( [FilePath] )
End Function 
Public Function [DisI](ByRef [b])
	[DisI] = ASPX_Admin_Function.[DisI]( [b] )
End Function 
''' <summary>
''' Unlike most wrappers on this page, sPath has no ByRef and so is passed ByVal. A change the
''' include makes to its parameter does not reach the caller. The same holds for Path.
''' </summary>
Public Function [RD](sPath)
	[RD] = ASPX_Admin_Function.[RD]( sPath )
End Function 
Public Function [Path](sPath)
	[Path] = ASPX_Admin_Function.[Path]( sPath )
End Function 
Public Function [bc](ByRef [t],ByRef [s])
	[bc] = ASPX_Admin_Function.[bc]( [t], [s] )
End Function 
Public Function [getcode]()
	[getcode] = ASPX_Admin_Function.[getcode]()
End Function 
''' <summary>
''' Returns whatever the include's mail routine returns. All four arguments are ByRef and go through
''' unchanged.
''' </summary>
Public Function [SendMyMail](ByRef [mailsend],ByRef [tomail],ByRef [title],ByRef [content])
	[SendMyMail] = ASPX_Admin_Function.[SendMyMail]( [mailsend], [tomail], [title], [content] )
End Function 
Public Function [PermitLevelIF](ByRef [levelstr])
	[PermitLevelIF] = ASPX_Admin_Function.[PermitLevelIF]( [levelstr] )
End Function 
Public Function [LoadHtmlStr](ByRef [sPath])
	[LoadHtmlStr] = ASPX_Admin_Function.[LoadHtmlStr]( [sPath] )
End Function 
Public Function [ReadFile](ByRef [filePath],ByRef [CharSet])
	[ReadFile] = ASPX_Admin_Function.[ReadFile]( [filePath], [CharSet] )
End Function 
Public Function [showcount](ByRef [datatable],ByRef [wherestr])
	[showcount] = ASPX_Admin_Function.[showcount]( [datatable], [wherestr] )
End Function 
Public Function [GetContent](ByRef [Sytavex_Net_Str],ByRef [start],ByRef [last],ByRef [n])
	' Four ByRef arguments are forwarded in the order given; the include's result comes back
	' untyped.
	[GetContent] = ASPX_Admin_Function.[GetContent]( [Sytavex_Net_Str], [start], [last], [n] )
End Function 
Public Function [addzero](ByRef [ID])
	[addzero] = ASPX_Admin_Function.[addzero]( [ID] )
End Function 
Public Function [CheckShowTimes](ByRef [TheChar],ByRef [TheString])
	[CheckShowTimes] = ASPX_Admin_Function.[CheckShowTimes]( [TheChar], [TheString] )
End Function 
Public Function [CopyFolders](ByRef [fromfile],ByRef [tofile])
	[CopyFolders] = ASPX_Admin_Function.[CopyFolders]( [fromfile], [tofile] )
End Function 
Public Function [SetArchiveBit](ByRef [filepath])
	[SetArchiveBit] = ASPX_Admin_Function.[SetArchiveBit]( [filepath] )
End Function 
Public Function [ReplaceBadChar](ByRef [strChar])
	[ReplaceBadChar] = ASPX_Admin_Function.[ReplaceBadChar]( [strChar] )
End Function 
''' <summary>
''' Forwards to the MD5 object nested in the Function include. Both arguments are ByRef, so the
''' caller's variables are exposed to any reassignment there.
''' </summary>
Public Function [LShift](ByRef [lValue],ByRef [iShiftBits])
	[LShift] = ASPX_Admin_Function.ASPX_Inc_MD5.[LShift]( [lValue], [iShiftBits] )
End Function 
Public Function [RShift](ByRef [lValue],ByRef [iShiftBits])
	[RShift] = ASPX_Admin_Function.ASPX_Inc_MD5.[RShift]( [lValue], [iShiftBits] )
End Function 
Public Function [RotateLeft](ByRef [lValue],ByRef [iShiftBits])
	[RotateLeft] = ASPX_Admin_Function.ASPX_Inc_MD5.[RotateLeft]( [lValue], [iShiftBits] )
End Function 
Public Function [AddUnsigned](ByRef [lX],ByRef [lY])
	[AddUnsigned] = ASPX_Admin_Function.ASPX_Inc_MD5.[AddUnsigned]( [lX], [lY] )
End Function 
Public Function [md5_F](ByRef [x],ByRef [y],ByRef [z])
	[md5_F] = ASPX_Admin_Function.ASPX_Inc_MD5.[md5_F]( [x], [y], [z] )
End Function 
Public Function [md5_G](ByRef [x],ByRef [y],ByRef [z])
	[md5_G] = ASPX_Admin_Function.ASPX_Inc_MD5.[md5_G]( [x], [y], [z] )
End Function 
Public Function [md5_H](ByRef [x],ByRef [y],ByRef [z])
	[md5_H] = ASPX_Admin_Function.ASPX_Inc_MD5.[md5_H]( [x], [y], [z] )
End Function 
Public Function [md5_I](ByRef [x],ByRef [y],ByRef [z])
	[md5_I] = ASPX_Admin_Function.ASPX_Inc_MD5.[md5_I]( [x], [y], [z] )
End Function 
Public Function [ConvertToWordArray](ByRef [sMessage])
	[ConvertToWordArray] = ASPX_Admin_Function.ASPX_Inc_MD5.[ConvertToWordArray]( [sMessage] )
End Function 
Public Function [WordToHex](ByRef [lValue])
	[WordToHex] = ASPX_Admin_Function.ASPX_Inc_MD5.[WordToHex]( [lValue] )
End Function 
Public Function [MD5](ByRef [sMessage],ByRef [stype])
	' The message and the type argument both go ByRef to the MD5 object nested in the Function
	' include, which returns the value here untyped.
	[MD5] = ASPX_Admin_Function.ASPX_Inc_MD5.[MD5]( [sMessage], [stype] )
End Function 
''' <summary>
''' From here to TitleSignIcon, parameters are declared without ByRef and so are passed ByVal. The
''' functions from DiffDay onward return to ByRef.
''' </summary>
Public Function [InStrCheck](cValue,iValue)
	[InStrCheck] = ASPX_Admin_Function.ASPX_Inc_Function.[InStrCheck]( cValue, iValue )
End Function 
Public Function [CheckRadio](sValue,cValue)
	[CheckRadio] = ASPX_Admin_Function.ASPX_Inc_Function.[CheckRadio]( sValue, cValue )
End Function 
Public Function [MCheckRadio](sValue,cValue)
	[MCheckRadio] = ASPX_Admin_Function.ASPX_Inc_Function.[MCheckRadio]( sValue, cValue )
End Function 
Public Function [CheckSelect](sValue,cValue)
	[CheckSelect] = ASPX_Admin_Function.ASPX_Inc_Function.[CheckSelect]( sValue, cValue )
End Function 
Public Function [CheckNull](sValue,cValue)
	[CheckNull] = ASPX_Admin_Function.ASPX_Inc_Function.[CheckNull]( sValue, cValue )
End Function 
Public Function [CheckIsNo](sValue,isValue,noValue)
	' Three ByVal arguments, so the include works on copies and the caller's variables stay as
	' they were.
	[CheckIsNo] = ASPX_Admin_Function.ASPX_Inc_Function.[CheckIsNo]( sValue, isValue, noValue )
End Function 
Public Function [CheckIsValue](cValue,tValue,isValue)
	[CheckIsValue] = ASPX_Admin_Function.ASPX_Inc_Function.[CheckIsValue]( cValue, tValue, isValue )
End Function 
Public Function [TitleSignIcon](tValue)
	[TitleSignIcon] = ASPX_Admin_Function.ASPX_Inc_Function.[TitleSignIcon]( tValue )
End Function 
Public Function [DiffDay](ByRef [sTime])
	' ByRef again, so the include can write back into the caller's sTime.
	[DiffDay] = ASPX_Admin_Function.ASPX_Inc_Function.[DiffDay]( [sTime] )
End Function 
Public Function [IsNewIcon](ByRef [sTime],ByRef [sShow],ByRef [sDay])
	[IsNewIcon] = ASPX_Admin_Function.ASPX_Inc_Function.[IsNewIcon]( [sTime], [sShow], [sDay] )
End Function 
Public Function [MyState](ByRef [s])
	[MyState] = ASPX_Admin_Function.ASPX_Inc_Function.[MyState]( [s] )
End Function 
Public Function [FilterBadWord](ByRef [c],ByRef [b])
	[FilterBadWord] = ASPX_Admin_Function.ASPX_Inc_Function.[FilterBadWord]( [c], [b] )
End Function 
Public Function [StopBadWord](ByRef [c],ByRef [b])
	[StopBadWord] = ASPX_Admin_Function.ASPX_Inc_Function.[StopBadWord]( [c], [b] )
End Function 
Public Function [StopReg](ByRef [c],ByRef [b])
	[StopReg] = ASPX_Admin_Function.ASPX_Inc_Function.[StopReg]( [c], [b] )
End Function 
Public Function [htmlencode2](ByRef [Sytavex_Net_Str])
	[htmlencode2] = ASPX_Admin_Function.ASPX_Inc_Function.[htmlencode2]( [Sytavex_Net_Str] )
End Function 
Public Function [cutStr](ByRef [Sytavex_Net_Str],ByRef [strlen])
	' Both the string and the length go ByRef; a length passed as a property is written back
	' through its setter after the call.
	[cutStr] = ASPX_Admin_Function.ASPX_Inc_Function.[cutStr]( [Sytavex_Net_Str], [strlen] )
End Function 
''' <summary>
''' Base64Encode, Base64Decode, strUnicodeLen and strUnicode2Ansi take asContents ByVal, but
''' strAnsi2Unicode takes it ByRef. Only the last can alter the caller's variable.
''' </summary>
Public Function [Base64Encode](asContents)
	[Base64Encode] = ASPX_Admin_Function.ASPX_Inc_Base64.[Base64Encode]( asContents )
End Function 
Public Function [Base64Decode](asContents)
	[Base64Decode] = ASPX_Admin_Function.ASPX_Inc_Base64.[Base64Decode]( asContents )
End Function 
Public Function [strUnicodeLen](asContents)
	[strUnicodeLen] = ASPX_Admin_Function.ASPX_Inc_Base64.[strUnicodeLen]( asContents )
End Function 
Public Function [strUnicode2Ansi](asContents)
	[strUnicode2Ansi] = ASPX_Admin_Function.ASPX_Inc_Base64.[strUnicode2Ansi]( asContents )
End Function 
Public Function [strAnsi2Unicode](ByRef [asContents])
	[strAnsi2Unicode] = ASPX_Admin_Function.ASPX_Inc_Base64.[strAnsi2Unicode]( [asContents] )
End Function 
''' <summary>
''' From here to the end, settings are read from and written to the ConfigSetting include. These
''' members work only after Sytavex_Net_InitIncludeFiles has created that include.
''' </summary>
Property [sqlsetting]()
	Get
		sqlsetting= ASPX_Inc_ConfigSetting.[sqlsetting]
	End Get
	Set
		' Like every setting below, a set replaces the value in the ConfigSetting include, which
		' any include reading that setting then sees.
		ASPX_Inc_ConfigSetting.[sqlsetting] = value
	End Set
End Property 
Property [rssetting]()
	Get
		rssetting= ASPX_Inc_ConfigSetting.[rssetting]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[rssetting] = value
	End Set
End Property 
Property [cachesysdata]()
	Get
		cachesysdata= ASPX_Inc_ConfigSetting.[cachesysdata]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[cachesysdata] = value
	End Set
End Property 
Property [TemplateHtml]()
	Get
		TemplateHtml= ASPX_Inc_ConfigSetting.[TemplateHtml]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[TemplateHtml] = value
	End Set
End Property 
Property [FName]()
	Get
		FName= ASPX_Inc_ConfigSetting.[FName]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[FName] = value
	End Set
End Property 
Property [MainMenuID]()
	Get
		MainMenuID= ASPX_Inc_ConfigSetting.[MainMenuID]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[MainMenuID] = value
	End Set
End Property 
Property [SiteName]()
	Get
		SiteName= ASPX_Inc_ConfigSetting.[SiteName]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[SiteName] = value
	End Set
End Property 
Property [SiteIsClose]()
	Get
		SiteIsClose= ASPX_Inc_ConfigSetting.[SiteIsClose]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[SiteIsClose] = value
	End Set
End Property 
Property [CloseIntro]()
	Get
		CloseIntro= ASPX_Inc_ConfigSetting.[CloseIntro]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[CloseIntro] = value
	End Set
End Property 
Property [CompanyName]()
	Get
		CompanyName= ASPX_Inc_ConfigSetting.[CompanyName]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[CompanyName] = value
	End Set
End Property 
Property [CreatTime]()
	Get
		CreatTime= ASPX_Inc_ConfigSetting.[CreatTime]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[CreatTime] = value
	End Set
End Property 
Property [SiteICP]()
	Get
		SiteICP= ASPX_Inc_ConfigSetting.[SiteICP]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[SiteICP] = value
	End Set
End Property 
Property [AdminMail]()
	Get
		AdminMail= ASPX_Inc_ConfigSetting.[AdminMail]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[AdminMail] = value
	End Set
End Property 
''' <summary>
''' Page_Init places this after a leading "/" and before the generated name and extension to locate
''' a job's page, so it decides which file DelFile removes.
''' </summary>
Property [HtmlPath]()
	Get
		HtmlPath= ASPX_Inc_ConfigSetting.[HtmlPath]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[HtmlPath] = value
	End Set
End Property 
''' <summary>
''' Page_Init puts a "." before this value itself, so the extension is used exactly as stored.
''' </summary>
Property [FNExtName]()
	Get
		FNExtName= ASPX_Inc_ConfigSetting.[FNExtName]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[FNExtName] = value
	End Set
End Property 
''' <summary>
''' Page_Init passes this to makefntype ByRef. Being a property, it is written back through this
''' setter once that call returns.
''' </summary>
Property [FNType]()
	Get
		FNType= ASPX_Inc_ConfigSetting.[FNType]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[FNType] = value
	End Set
End Property 
Property [ProFNType]()
	Get
		ProFNType= ASPX_Inc_ConfigSetting.[ProFNType]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[ProFNType] = value
	End Set
End Property 
Property [PerPageInfo]()
	Get
		PerPageInfo= ASPX_Inc_ConfigSetting.[PerPageInfo]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[PerPageInfo] = value
	End Set
End Property 
Property [PerPagePic]()
	Get
		PerPagePic= ASPX_Inc_ConfigSetting.[PerPagePic]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[PerPagePic] = value
	End Set
End Property 
Property [PerPagePro]()
	Get
		PerPagePro= ASPX_Inc_ConfigSetting.[PerPagePro]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[PerPagePro] = value
	End Set
End Property 
Property [PerPageShop]()
	Get
		PerPageShop= ASPX_Inc_ConfigSetting.[PerPageShop]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[PerPageShop] = value
	End Set
End Property 
Property [PerPageDown]()
	Get
		PerPageDown= ASPX_Inc_ConfigSetting.[PerPageDown]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[PerPageDown] = value
	End Set
End Property 
''' <summary>
''' Forwarded like the other per-page counts; nothing in Page_Init reads it directly.
''' </summary>
Property [PerPageJob]()
	Get
		PerPageJob= ASPX_Inc_ConfigSetting.[PerPageJob]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[PerPageJob] = value
	End Set
End Property 
Property [NewIsClose]()
	Get
		NewIsClose= ASPX_Inc_ConfigSetting.[NewIsClose]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[NewIsClose] = value
	End Set
End Property 
Property [NewDays]()
	Get
		NewDays= ASPX_Inc_ConfigSetting.[NewDays]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[NewDays] = value
	End Set
End Property 
''' <summary>
''' Inside GetSkinLID, GetSkinCID and GetSkinSID, a parameter with this name hides this property, so
''' those wrappers never read it.
''' </summary>
Property [SysSkinID]()
	Get
		SysSkinID= ASPX_Inc_ConfigSetting.[SysSkinID]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[SysSkinID] = value
	End Set
End Property 
''' <summary>
''' Page_Init reads this for makefntype's catalog argument. Because the argument is ByRef, the value
''' is set back through this setter after that call.
''' </summary>
Property [CateJobID]()
	Get
		CateJobID= ASPX_Inc_ConfigSetting.[CateJobID]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[CateJobID] = value
	End Set
End Property 
Property [IndexTitle]()
	Get
		IndexTitle= ASPX_Inc_ConfigSetting.[IndexTitle]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[IndexTitle] = value
	End Set
End Property 
Property [IndexFileName]()
	Get
		IndexFileName= ASPX_Inc_ConfigSetting.[IndexFileName]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[IndexFileName] = value
	End Set
End Property 
Property [IndexKeywords]()
	Get
		IndexKeywords= ASPX_Inc_ConfigSetting.[IndexKeywords]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[IndexKeywords] = value
	End Set
End Property 
Property [IndexDescription]()
	Get
		IndexDescription= ASPX_Inc_ConfigSetting.[IndexDescription]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[IndexDescription] = value
	End Set
End Property 
Property [SplitText]()
	Get
		SplitText= ASPX_Inc_ConfigSetting.[SplitText]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[SplitText] = value
	End Set
End Property 
Property [rsskin]()
	Get
		rsskin= ASPX_Inc_ConfigSetting.[rsskin]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[rsskin] = value
	End Set
End Property 
Property [sqlskin]()
	Get
		sqlskin= ASPX_Inc_ConfigSetting.[sqlskin]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[sqlskin] = value
	End Set
End Property 
Property [show_indextemplate]()
	Get
		' Despite the show_ prefix shared with the SysCode display functions, this and the next
		' few show_ members are settings held by the ConfigSetting include.
		show_indextemplate= ASPX_Inc_ConfigSetting.[show_indextemplate]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[show_indextemplate] = value
	End Set
End Property 
Property [show_cssjs]()
	Get
		show_cssjs= ASPX_Inc_ConfigSetting.[show_cssjs]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[show_cssjs] = value
	End Set
End Property 
Property [show_header]()
	Get
		show_header= ASPX_Inc_ConfigSetting.[show_header]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[show_header] = value
	End Set
End Property 
Property [show_bottom]()
	Get
		show_bottom= ASPX_Inc_ConfigSetting.[show_bottom]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[show_bottom] = value
	End Set
End Property 
Property [show_searchtemplate]()
	Get
		show_searchtemplate= ASPX_Inc_ConfigSetting.[show_searchtemplate]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[show_searchtemplate] = value
	End Set
End Property 
Property [show_sitemaptemplate]()
	Get
		show_sitemaptemplate= ASPX_Inc_ConfigSetting.[show_sitemaptemplate]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[show_sitemaptemplate] = value
	End Set
End Property 
''' <summary>
''' The last forwarded setting. Like the rest it keeps no copy here, so reading it after
''' Sytavex_Net_UnloadIncludeFiles meets Nothing.
''' </summary>
Property [dataskin]()
	Get
		dataskin= ASPX_Inc_ConfigSetting.[dataskin]
	End Get
	Set
		ASPX_Inc_ConfigSetting.[dataskin] = value
	End Set
End Property 
End Class 
