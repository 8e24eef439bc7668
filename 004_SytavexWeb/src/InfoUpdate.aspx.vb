' Saves, edits or deletes one row of Sytavex_Info from a posted admin form, then rebuilds the
' static HTML pages that show it. Page_Load makes the page its own host object, builds five helper
' modules in Sytavex_Net_InitIncludeFiles, and then runs Sytavex_Net_Page_Init. That method runs
' each module's page init, writes the row through positional ADODB commands and calls the page
' generators. Almost every other member is a thin forward that reads, writes or calls the
' same-named member of a module, so the page keeps no copies of settings or the connection. The
' order is fixed: host object, then module init, then page init.
Partial Public Class _Admin_InfoUpdate
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Set to Me in Page_Load and copied into every module during init, so it must hold the page
    ''' before Sytavex_Net_InitIncludeFiles runs; each module receives the same object reference.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    ''' <summary>
    ''' Declared without As, so these are late-bound Object fields. Sytavex_Net_Page_Init overwrites
    ''' several of them during a save: i for the article ID, cid for the target category, sql for
    ''' the insert or update text, rs for the lookup, and sql1 as the For Each variable over form
    ''' field names.
    ''' </summary>
    Public sql, rs, i, cid, showclass, sql1, rs1
    ''' <summary>
    ''' None of these is read or set by Sytavex_Net_Page_Init; they keep their Nothing default
    ''' unless assigned elsewhere.
    ''' </summary>
    Public sql2, rs2, IsSqlDataBase, HttpUrl
    ''' <summary>
    ''' The connection the article commands use comes from the Conn property, which reads
    ''' ASPX_Conn.Conn, not from these database-name fields.
    ''' </summary>
    Public SytavexCopyRight, SytavexXMLConfig, DataBaseName, ExtName, SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword
    ''' <summary>
    ''' Nothing in this file assigns the AdminCheck fields, so they stay Nothing unless outside code
    ''' sets them.
    ''' </summary>
    Public AdminCheckID
    Public AdminCheckUserName
    Public AdminCheckPassWord
    Public AdminCheckIsAdmin
	Public AdminCheckLoginState
	''' <summary>
	''' Untyped like the other fields; the save flow never reads it.
	''' </summary>
	Public SytavexLanguage
	''' <summary>
	''' One untyped slot per label name. Sytavex_Net_Page_Init uses none of them; its messages to
	''' ReturnMsgBox are literal English strings.
	''' </summary>
	Public LangSkinResult,LangSkinMessage,LangRunSubErr,LangBarMessage,LangSource,LangAuthor,LangPreNextNo,LangInfoPre,LangInfoNext,LangProPre
	Public LangProNext,LangNothing,LangUserName,LangPassword,LangMemberReg,LangSearchHigh,LangSearchLow,LangSearchNumber,LangSelectDefault
	Public LangSelectClass,LangSearchInfo,LangSearchPro,LangSInfoDefault,LangSProDefault,LangSearchErr,LangSearchAdv,LangSAdvIntro
	Public LangSystemErr,LangSystemMsg,LangTrueName,LangGender,LangBirthday,LangIDNum,LangMarry,LangMarryNo,LangMarryYes,LangHeight
	Public LangHeightUnit,LangLocation,LangWorkYear,LangEnLevel,LangNormal,LangGood,LangVeryGood,LangEnClass,LangEnClassRem,LangLanguage
	Public LangPCLevel,LangEduLevel,LangEdu1,LangEdu2,LangEdu3,LangEdu4,LangEdu5,LangEdu6,LangEduIntro,LangWorkIntro
	Public LangSpecial,LangJobFunction,LangSalary,LangSalaryRem,LangAvaliDay,LangAvaliDay1,LangAvaliDay2,LangAvaliDay3,LangAvaliDay4,LangAvaliDay5
	Public LangAvaliDay6,LangSelfIntro,LangMale,LangFemale,LangAge,LangMobile,LangTel,LangEmail,LangQQ,LangMSN
	Public LangIndustry,LangPosition,LangCompany,LangAddress,LangPostCode,LangHttp,LangTitle,LangContent,LangIsMasterShow,LangYes
	Public LangNo,LangReset,LangSubmit,LangVoteSubmit,LangVoteView,LangVoteViewBtn,LangCodeID,LangPrice,LangMPrice,LangDetail
	Public LangOrder,LangSPrice,LangRMB,LangPageFirst,LangPagePrev,LangPageNext,LangPageLast,LangPageTotal,LangPageUnit,LangPageCount
	Public LangJobSalary,LangJobDetail,LangJobName,LangJobNum,LangJobZone,LangJobEnd,LangJobStart,LangJobManage,LangApplyName,LangApply
	Public LangdownNum,LangdownFile,LangProCode,LangClickSelect,LangNavHome,LangMailSubmit,LangMailCancel,LangMailValue,LangVCodeName,LangVCode
	Public LangVCodeTitle,LangFeedProName,LangFeedProNum,LangFeedBoxMsg
    ''' <summary>
    ''' Every module reference is Nothing until Sytavex_Net_InitIncludeFiles runs. Every forwarding
    ''' property and function below dereferences one of them, so any call made before init throws
    ''' NullReferenceException.
    ''' </summary>
    Public ASPX_Conn As _Conn
	''' <summary>
	''' Not consulted directly by the save flow beyond its page init call, but it must exist,
	''' because Sytavex_Net_Page_Init calls into it before reading the request.
	''' </summary>
	Public ASPX_Admin_Admin As _Admin_Admin
	''' <summary>
	''' Holds the settings behind HtmlPath, FNType, FNExtName and PerPageInfo, which
	''' Sytavex_Net_Page_Init uses to name the file to delete and to size the category list pages.
	''' </summary>
	Public ASPX_Inc_ConfigSetting As _Inc_ConfigSetting
	''' <summary>
	''' Reached for the generators and, through its ASPX_Inc_Language and ASPX_Admin_SysCodeEncode
	''' members, for the language module and the index and template functions; this page holds no
	''' direct field for those inner modules.
	''' </summary>
	Public ASPX_Admin_SysCode As _Admin_SysCode
	''' <summary>
	''' Owns ReturnMsgBox and DelFile as used by the save flow, plus the MD5, NoHack, Base64 and
	''' Inc_Function members that later wrappers reach through it.
	''' </summary>
	Public ASPX_Admin_Function As _Admin_Function
    ''' <summary>
    ''' Works one module at a time: create it, hand it the host object, then call its own init. The
    ''' host must be assigned before each module's init call so the module already has it during
    ''' init. ASPX_Conn is built first.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()
        ASPX_Conn = New _Conn
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Admin = New _Admin_Admin
        ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
        ASPX_Inc_ConfigSetting = New _Inc_ConfigSetting
        ASPX_Inc_ConfigSetting.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Inc_ConfigSetting.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_SysCode = New _Admin_SysCode
        ASPX_Admin_SysCode.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_SysCode.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Function = New _Admin_Function
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
    End Sub
    ''' <summary>
    ''' Releases the modules in the order they were built: each is first asked to unload, then its
    ''' field is cleared. Every field is dereferenced, so this needs a completed init, and a second
    ''' call throws NullReferenceException at ASPX_Conn.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing
        ASPX_Inc_ConfigSetting.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Inc_ConfigSetting = Nothing
        ASPX_Admin_SysCode.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_SysCode = Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing
    End Sub
    '保存文章: Action=Add 添加, Action=Edit&ID= 修改, Action=Del&ID= 删除(连同生成的文章页); 标题不能为空;
    '保存后经生成器重新生成该文章页和所在栏目的列表页(移到别的栏目时原栏目的列表页也重新生成)及首页
    Public Sub Sytavex_Net_Page_Init()
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ASPX_Inc_ConfigSetting.Sytavex_Net_Page_Init()
        ' The language module is reached through ASPX_Admin_SysCode rather than through a field of
        ' this page, and its page init runs last, after the four directly held modules.
        ASPX_Admin_SysCode.ASPX_Inc_Language.Sytavex_Net_Page_Init()
        ' oldcid starts at 0 and is only replaced from an existing row. For Add it therefore stays
        ' 0, and the old-category rebuild at the end is skipped.
        Dim Action = Request.QueryString("Action"), oldcid = 0
        ' Val reads the leading number from the ID query value: "15" gives 15, "15abc" gives 15,
        ' and a missing or non-numeric value gives 0.
        i = Val(Request.QueryString("ID"))
        ' The lookup runs for every action, including Add, but its row is only used when Action is
        ' not Add.
        Dim cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        cmd.CommandText = "select ID,ParentID,AddTime from Sytavex_Info where ID=?"
        ' ADO parameter type 3 is adInteger and direction 1 is adParamInput, with a 4-byte size.
        ' The ? placeholder is filled by position, so this single parameter binds to ID.
        cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, i))
        ' The empty-title check runs before the lookup and covers Add, Edit and any unrecognised
        ' action, but not Del. Appending "" turns a missing form field into "", so a title that
        ' was never posted counts as empty.
        If Action <> "Del" And Trim(Request.Form("Title") & "") = "" Then ReturnMsgBox("The title must not be empty.", "")
        rs = cmd.Execute()
        If Action <> "Add" Then
            ' An ID with no row is answered with a message that points back to InfoList.aspx.
            If rs.EOF Then ReturnMsgBox("No such article.", "InfoList.aspx")
            ' The category is captured before the row changes, so that an article later moved to
            ' another category can still have the list it left rebuilt.
            oldcid = rs("ParentID")
            ' The path is built from the stored AddTime, the old category and the ID, before the
            ' row changes. For Edit, CreatHtmlC later writes the page again from the updated row.
            ' The path is plain concatenation: HtmlPath "html/", a makefntype result "3/15" and
            ' FNExtName "htm" give "/html/3/15.htm". The extra parentheses around rs("AddTime")
            ' pass a temporary value, so the ByRef parameter cannot write back into the recordset
            ' field.
            If Action = "Del" Or Action = "Edit" Then DelFile("/" & HtmlPath & makefntype((rs("AddTime")), FNType, oldcid, i) & "." & FNExtName)
        End If
        ' Closed on every path, including Add where its content was not checked, before cmd is
        ' reassigned.
        rs.Close()
        If Action = "Del" Then
            ' A new Command is made instead of reusing the old one, because the old one already
            ' holds an appended parameter and appending another would give two parameters for one
            ' placeholder.
            cmd = CreateObject("ADODB.Command")
            cmd.ActiveConnection = Conn
            cmd.CommandText = "delete from Sytavex_Info where ID=?"
            cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, i))
            cmd.Execute()
            ' Regeneration follows the delete, so the generators read a table that no longer holds
            ' this row: first the old category's list with PerPageInfo entries per page, then the
            ' neighbours of the deleted ID, then the home page.
            CreatHtmlL(oldcid, "Sytavex_Info", PerPageInfo)
            ASPX_Admin_SysCode.CreatHtmlNear("Sytavex_Info", oldcid, i)
            CreatHtmlIndex()
            ' The redirect carries oldcid, so the list opens on the category the article was in.
            ReturnMsgBox("Article deleted.", "InfoList.aspx?cid=" & oldcid)
        End If
        ' Val gives 0 for a missing or non-numeric ParentID, and that 0 is then stored as the
        ' category.
        cid = Val(Request.Form("ParentID"))
        ' Both statements take the same eleven placeholders in the same order: ParentID, seven
        ' text fields, ShowClass, IsTop and Content. The insert fixes Hits at 0 and AddTime at the
        ' database's Now(). The update leaves both columns untouched, so an edited article keeps
        ' its original date and the date part of its file path.
        If Action = "Add" Then
            sql = "insert into Sytavex_Info (ParentID,Title,TitStyle,Author,Source,Keywords,Description,Pic,ShowClass,IsTop,Content,Hits,AddTime) values (?,?,?,?,?,?,?,?,?,?,?,0,Now())"
        Else
            ' ID is the twelfth placeholder, bound last and only on this branch.
            sql = "update Sytavex_Info set ParentID=?,Title=?,TitStyle=?,Author=?,Source=?,Keywords=?,Description=?,Pic=?,ShowClass=?,IsTop=?,Content=? where ID=?"
        End If
        ' A fresh Command again, so that its parameter list starts empty for the eleven or twelve
        ' values below.
        cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        cmd.CommandText = sql
        ' Parameters must be appended in placeholder order, because ADO binds ? by position, not
        ' by the names given here.
        cmd.Parameters.Append(cmd.CreateParameter("ParentID", 3, 1, 4, cid))
        ' Each text field is trimmed and bound as type 202, adVarWChar, with a declared size of
        ' 255; appending "" turns a field missing from the form into an empty string. The loop
        ' reuses the page field sql1 as its variable.
        For Each sql1 In New String() {"Title", "TitStyle", "Author", "Source", "Keywords", "Description", "Pic"}
            cmd.Parameters.Append(cmd.CreateParameter(sql1, 202, 1, 255, Trim(Request.Form(sql1) & "")))
        Next
        ' ShowClass and IsTop go through Val, so "1" is stored as 1 and a missing or non-numeric
        ' value as 0.
        cmd.Parameters.Append(cmd.CreateParameter("ShowClass", 3, 1, 4, Val(Request.Form("ShowClass"))))
        cmd.Parameters.Append(cmd.CreateParameter("IsTop", 3, 1, 4, Val(Request.Form("IsTop"))))
        ' Content is bound as type 203, adLongVarWChar, with size 1073741823, which is 2^30 − 1.
        ' Unlike the short fields it is not trimmed, so leading and trailing white space in the
        ' body is kept.
        cmd.Parameters.Append(cmd.CreateParameter("Content", 203, 1, 1073741823, Request.Form("Content") & ""))
        ' Add binds no ID, because the insert text has no ID placeholder.
        If Action <> "Add" Then cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, i))
        ' The row is written before any page is generated, so the generators read the saved
        ' values.
        cmd.Execute()
        ' For Add, the new ID is taken as the highest ID in Sytavex_Info right after the insert;
        ' Conn.Execute returns a recordset and (0) reads its first field. i must hold the real ID
        ' before CreatHtmlC, or generation would target the 0 that Val gave earlier.
        If Action = "Add" Then i = Conn.Execute("select max(ID) from Sytavex_Info")(0)
        ' Regeneration order: the article page, its neighbours in the new category, the new
        ' category's list, the old category if the article moved, and the home page last.
        CreatHtmlC(i)
        ASPX_Admin_SysCode.CreatHtmlNear("Sytavex_Info", cid, i)
        CreatHtmlL(cid, "Sytavex_Info", PerPageInfo)
        ' Both statements after Then belong to the single-line If, so they run together only when
        ' the article moved. Article 7 moved from category 3 to 5 rebuilds list 5 above and list 3
        ' here. An edit that stays in category 3 has oldcid = cid = 3 and is skipped, and Add has
        ' oldcid 0 and is skipped.
        If oldcid <> 0 And oldcid <> cid Then CreatHtmlL(oldcid, "Sytavex_Info", PerPageInfo) : ASPX_Admin_SysCode.CreatHtmlNear("Sytavex_Info", oldcid, i)
        CreatHtmlIndex()
        ' The redirect uses the new category cid, not oldcid.
        ReturnMsgBox("Article saved.", "InfoList.aspx?cid=" & cid)
    End Sub

    ''' <summary>
    ''' The host object is set before InitIncludeFiles because init copies it into each module; in
    ''' the reverse order every module would receive Nothing. Page init runs last because it calls
    ''' into all five modules.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Sytavex_Net_Host_Class_Object = Me
        Sytavex_Net_InitIncludeFiles()
		Call Sytavex_Net_Page_Init()
    End Sub
    ''' <summary>
    ''' The connection lives in ASPX_Conn, and getting and setting go straight through, so the ADODB
    ''' commands in Sytavex_Net_Page_Init use whatever connection that module holds at the time.
    ''' </summary>
    Public Property Conn() As Object
        Set(ByVal Value As Object)
            ASPX_Conn.Conn = Value
        End Set
        Get
            Return ASPX_Conn.Conn
        End Get
    End Property
    ''' <summary>
    ''' Assigning here changes ASPX_Conn's own value; the page keeps nothing itself.
    ''' </summary>
    Public Property ConnStr() As Object
        Set(ByVal Value As Object)
            ASPX_Conn.ConnStr = Value
        End Set
        Get
            Return ASPX_Conn.ConnStr
        End Get
    End Property
    Public Property DB() As Object
        Set(ByVal Value As Object)
            ASPX_Conn.DB = Value
        End Set
        Get
            Return ASPX_Conn.DB
        End Get
    End Property
    ''' <summary>
    ''' Returns whatever ASPX_Conn.CloseConn returns; the page tracks no connection state of its
    ''' own.
    ''' </summary>
    Public Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn()
    End Function
    Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs()
    End Function
    ''' <summary>
    ''' From sqlsetting through dataskin, every property reads and writes the same-named member of
    ''' ASPX_Inc_ConfigSetting. A value set through the page is therefore the one that module and
    ''' the generators see.
    ''' </summary>
    Public Property sqlsetting() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.sqlsetting = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.sqlsetting
        End Get
    End Property
    Public Property rssetting() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.rssetting = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.rssetting
        End Get
    End Property
    Public Property cachesysdata() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.cachesysdata = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.cachesysdata
        End Get
    End Property
    Public Property TemplateHtml() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.TemplateHtml = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.TemplateHtml
        End Get
    End Property
    Public Property FName() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.FName = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.FName
        End Get
    End Property
    Public Property MainMenuID() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.MainMenuID = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.MainMenuID
        End Get
    End Property
    Public Property SiteName() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.SiteName = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.SiteName
        End Get
    End Property
    Public Property SiteIsClose() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.SiteIsClose = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.SiteIsClose
        End Get
    End Property
    Public Property CloseIntro() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.CloseIntro = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.CloseIntro
        End Get
    End Property
    Public Property CompanyName() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.CompanyName = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.CompanyName
        End Get
    End Property
    Public Property CreatTime() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.CreatTime = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.CreatTime
        End Get
    End Property
    Public Property SiteICP() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.SiteICP = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.SiteICP
        End Get
    End Property
    Public Property AdminMail() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.AdminMail = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.AdminMail
        End Get
    End Property
    ''' <summary>
    ''' Used as the prefix of the generated-file path. The code puts "/" before it and the
    ''' makefntype result directly after it, so any separator between them has to come from one of
    ''' those two values.
    ''' </summary>
    Public Property HtmlPath() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.HtmlPath = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.HtmlPath
        End Get
    End Property
    ''' <summary>
    ''' Appended after a "." when the file path to delete is built: "htm" gives a name ending
    ''' ".htm", while ".htm" would give "..htm".
    ''' </summary>
    Public Property FNExtName() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.FNExtName = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.FNExtName
        End Get
    End Property
    ''' <summary>
    ''' Passed as the types argument of makefntype when the old page path is built.
    ''' </summary>
    Public Property FNType() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.FNType = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.FNType
        End Get
    End Property
    Public Property ProFNType() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.ProFNType = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.ProFNType
        End Get
    End Property
    ''' <summary>
    ''' Page size handed to CreatHtmlL for every list rebuild in Sytavex_Net_Page_Init, on both the
    ''' delete and the save path.
    ''' </summary>
    Public Property PerPageInfo() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.PerPageInfo = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.PerPageInfo
        End Get
    End Property
    Public Property PerPagePic() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.PerPagePic = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.PerPagePic
        End Get
    End Property
    Public Property PerPagePro() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.PerPagePro = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.PerPagePro
        End Get
    End Property
    Public Property PerPageShop() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.PerPageShop = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.PerPageShop
        End Get
    End Property
    Public Property PerPageDown() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.PerPageDown = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.PerPageDown
        End Get
    End Property
    Public Property PerPageJob() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.PerPageJob = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.PerPageJob
        End Get
    End Property
    Public Property NewIsClose() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.NewIsClose = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.NewIsClose
        End Get
    End Property
    Public Property NewDays() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.NewDays = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.NewDays
        End Get
    End Property
    Public Property SysSkinID() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.SysSkinID = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.SysSkinID
        End Get
    End Property
    Public Property CateJobID() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.CateJobID = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.CateJobID
        End Get
    End Property
    Public Property IndexTitle() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.IndexTitle = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.IndexTitle
        End Get
    End Property
    Public Property IndexFileName() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.IndexFileName = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.IndexFileName
        End Get
    End Property
    Public Property IndexKeywords() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.IndexKeywords = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.IndexKeywords
        End Get
    End Property
    Public Property IndexDescription() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.IndexDescription = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.IndexDescription
        End Get
    End Property
    Public Property SplitText() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.SplitText = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.SplitText
        End Get
    End Property
    Public Property rsskin() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.rsskin = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.rsskin
        End Get
    End Property
    Public Property sqlskin() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.sqlskin = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.sqlskin
        End Get
    End Property
    Public Property show_indextemplate() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.show_indextemplate = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.show_indextemplate
        End Get
    End Property
    Public Property show_cssjs() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.show_cssjs = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.show_cssjs
        End Get
    End Property
    Public Property show_header() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.show_header = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.show_header
        End Get
    End Property
    Public Property show_bottom() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.show_bottom = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.show_bottom
        End Get
    End Property
    Public Property show_searchtemplate() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.show_searchtemplate = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.show_searchtemplate
        End Get
    End Property
    Public Property show_sitemaptemplate() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.show_sitemaptemplate = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.show_sitemaptemplate
        End Get
    End Property
    Public Property dataskin() As Object
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.dataskin = Value
        End Set
        Get
            Return ASPX_Inc_ConfigSetting.dataskin
        End Get
    End Property
    ''' <summary>
    ''' Goes two levels deep, through ASPX_Admin_SysCode to its ASPX_Inc_Language member, so both of
    ''' them must be non-Nothing for a read or write.
    ''' </summary>
    Public Property SytavexLangText() As Object
        Set(ByVal Value As Object)
            ASPX_Admin_SysCode.ASPX_Inc_Language.SytavexLangText = Value
        End Set
        Get
            Return ASPX_Admin_SysCode.ASPX_Inc_Language.SytavexLangText
        End Get
    End Property
    ''' <summary>
    ''' The arguments pass ByRef through two calls, so if the module assigns to label or pagelabel,
    ''' the caller's variables change too.
    ''' </summary>
    Public Sub runsub(ByRef label, ByRef pagelabel)
        ASPX_Admin_SysCode.runsub(label, pagelabel)
    End Sub
    Public Function LoadIndexTemplate()
        LoadIndexTemplate = ASPX_Admin_SysCode.LoadIndexTemplate()
    End Function
    Public Function LoadSearchTemplate()
        LoadSearchTemplate = ASPX_Admin_SysCode.LoadSearchTemplate()
    End Function
    Public Function LoadSitemapTemplate()
        LoadSitemapTemplate = ASPX_Admin_SysCode.LoadSitemapTemplate()
    End Function
    Public Function CreatHtmlCS(ByRef CID)
        CreatHtmlCS = ASPX_Admin_SysCode.CreatHtmlCS(CID)
    End Function
    Public Function CreatHtmlS(ByRef ID)
        CreatHtmlS = ASPX_Admin_SysCode.CreatHtmlS(ID)
    End Function
    ''' <summary>
    ''' Writes the article page for i in Sytavex_Net_Page_Init. Because ID is ByRef and i is a
    ''' field, an assignment the module makes to ID would change i.
    ''' </summary>
    Public Function CreatHtmlC(ByRef ID)
        CreatHtmlC = ASPX_Admin_SysCode.CreatHtmlC(ID)
    End Function
    Public Function CreatHtmlDownC(ByRef ID)
        CreatHtmlDownC = ASPX_Admin_SysCode.CreatHtmlDownC(ID)
    End Function
    Public Function CreatHtmlProC(ByRef ID)
        CreatHtmlProC = ASPX_Admin_SysCode.CreatHtmlProC(ID)
    End Function
    Public Function CreatHtmlShopC(ByRef ID)
        CreatHtmlShopC = ASPX_Admin_SysCode.CreatHtmlShopC(ID)
    End Function
    Public Function CreatHtmlJobC(ByRef ID)
        CreatHtmlJobC = ASPX_Admin_SysCode.CreatHtmlJobC(ID)
    End Function
    ''' <summary>
    ''' Rebuilds a category's list pages. This page calls it with the table name "Sytavex_Info" and
    ''' PerPageInfo, and with oldcid as well as cid when an article changes category.
    ''' </summary>
    Public Function CreatHtmlL(ByRef ParentID, ByRef DataTable, ByRef PerPage)
        CreatHtmlL = ASPX_Admin_SysCode.CreatHtmlL(ParentID, DataTable, PerPage)
    End Function
    Public Function CreatHtmlPC(ByRef ID)
        CreatHtmlPC = ASPX_Admin_SysCode.CreatHtmlPC(ID)
    End Function
    Public Function CreatHtmlJobL()
        CreatHtmlJobL = ASPX_Admin_SysCode.CreatHtmlJobL()
    End Function
    Public Function CreatHtmlDownL(ByRef ParentID)
        CreatHtmlDownL = ASPX_Admin_SysCode.CreatHtmlDownL(ParentID)
    End Function
    Public Function CreatHtmlPicL(ByRef ParentID)
        CreatHtmlPicL = ASPX_Admin_SysCode.CreatHtmlPicL(ParentID)
    End Function
    Public Function CreatHtmlProL(ByRef ParentID)
        CreatHtmlProL = ASPX_Admin_SysCode.CreatHtmlProL(ParentID)
    End Function
    Public Function CreatHtmlShopL(ByRef ParentID)
        CreatHtmlShopL = ASPX_Admin_SysCode.CreatHtmlShopL(ParentID)
    End Function
    ''' <summary>
    ''' The functions from show_nav to show_skinlist each return the result of the same-named
    ''' function on ASPX_Admin_SysCode; none of them is called by this page's save flow.
    ''' </summary>
    Public Function show_nav(ByRef menuid)
        show_nav = ASPX_Admin_SysCode.show_nav(menuid)
    End Function
    Public Function show_sitemap()
        show_sitemap = ASPX_Admin_SysCode.show_sitemap()
    End Function
    Public Function show_extclass(ByRef classid)
        show_extclass = ASPX_Admin_SysCode.show_extclass(classid)
    End Function
    Public Function show_loginbox(ByRef styleid)
        show_loginbox = ASPX_Admin_SysCode.show_loginbox(styleid)
    End Function
    Public Function show_search(ByRef styleid, ByRef pid)
        show_search = ASPX_Admin_SysCode.show_search(styleid, pid)
    End Function
    Public Function show_subnav(ByRef topid, ByRef curid, ByRef rnum)
        show_subnav = ASPX_Admin_SysCode.show_subnav(topid, curid, rnum)
    End Function
    Public Function show_productclass(ByRef topid, ByRef styleid, ByRef rnum)
        show_productclass = ASPX_Admin_SysCode.show_productclass(topid, styleid, rnum)
    End Function
    Public Function show_text(ByRef contentid)
        show_text = ASPX_Admin_SysCode.show_text(contentid)
    End Function
    Public Function show_feedback(ByRef id, ByRef linkurl)
        show_feedback = ASPX_Admin_SysCode.show_feedback(id, linkurl)
    End Function
    Public Function showstarsign(ByRef fillstr, ByRef curfillstr)
        showstarsign = ASPX_Admin_SysCode.showstarsign(fillstr, curfillstr)
    End Function
    ''' <summary>
    ''' All eight arguments pass ByRef in the same order, so the argument order has to match the
    ''' module's signature exactly.
    ''' </summary>
    Public Function show_topinfo(ByRef topid, ByRef parentid, ByRef sid, ByRef n, ByRef strlen, ByRef timeshow, ByRef ispic, ByRef showid)
        show_topinfo = ASPX_Admin_SysCode.show_topinfo(topid, parentid, sid, n, strlen, timeshow, ispic, showid)
    End Function
    Public Function show_topjob(ByRef n, ByRef timeshow)
        show_topjob = ASPX_Admin_SysCode.show_topjob(n, timeshow)
    End Function
    Public Function show_vote(ByRef vid, ByRef vstyle)
        show_vote = ASPX_Admin_SysCode.show_vote(vid, vstyle)
    End Function
    Public Function show_maillist()
        show_maillist = ASPX_Admin_SysCode.show_maillist()
    End Function
    Public Function show_ad(ByRef aid)
        show_ad = ASPX_Admin_SysCode.show_ad(aid)
    End Function
    Public Function show_topdown(ByRef topid, ByRef parentid, ByRef sid, ByRef n)
        show_topdown = ASPX_Admin_SysCode.show_topdown(topid, parentid, sid, n)
    End Function
    Public Function show_topshop(ByRef topid, ByRef parentid, ByRef sid, ByRef n, ByRef showwhat, ByRef showid)
        show_topshop = ASPX_Admin_SysCode.show_topshop(topid, parentid, sid, n, showwhat, showid)
    End Function
    Public Function show_toppic(ByRef topid, ByRef parentid, ByRef sid, ByRef n, ByRef showid)
        show_toppic = ASPX_Admin_SysCode.show_toppic(topid, parentid, sid, n, showid)
    End Function
    Public Function show_toppro(ByRef topid, ByRef parentid, ByRef sid, ByRef n, ByRef showwhat, ByRef showid)
        show_toppro = ASPX_Admin_SysCode.show_toppro(topid, parentid, sid, n, showwhat, showid)
    End Function
    Public Function show_proslider(ByRef topid, ByRef parentid, ByRef sid, ByRef n)
        show_proslider = ASPX_Admin_SysCode.show_proslider(topid, parentid, sid, n)
    End Function
    Public Function show_proimage(ByRef pid, ByRef sid)
        show_proimage = ASPX_Admin_SysCode.show_proimage(pid, sid)
    End Function
    Public Function show_listinfo(ByRef parentid, ByRef strlen, ByRef timeshow, ByRef ispic, ByRef listpage)
        show_listinfo = ASPX_Admin_SysCode.show_listinfo(parentid, strlen, timeshow, ispic, listpage)
    End Function
    Public Function show_listjob(ByRef listpage)
        show_listjob = ASPX_Admin_SysCode.show_listjob(listpage)
    End Function
    Public Function show_applyjob()
        show_applyjob = ASPX_Admin_SysCode.show_applyjob()
    End Function
    Public Function show_listdown(ByRef parentid, ByRef listpage)
        show_listdown = ASPX_Admin_SysCode.show_listdown(parentid, listpage)
    End Function
    Public Function GetExtName(ByRef SetName)
        GetExtName = ASPX_Admin_SysCode.GetExtName(SetName)
    End Function
    Public Function show_listpic(ByRef parentid, ByRef listpage)
        show_listpic = ASPX_Admin_SysCode.show_listpic(parentid, listpage)
    End Function
    Public Function show_listpro(ByRef parentid, ByRef showwhat, ByRef listpage)
        show_listpro = ASPX_Admin_SysCode.show_listpro(parentid, showwhat, listpage)
    End Function
    Public Function show_listshop(ByRef parentid, ByRef showwhat, ByRef listpage)
        show_listshop = ASPX_Admin_SysCode.show_listshop(parentid, showwhat, listpage)
    End Function
    Public Function show_link(ByRef cid, ByRef n, ByRef showid)
        show_link = ASPX_Admin_SysCode.show_link(cid, n, showid)
    End Function
    Public Function show_skinlist()
        show_skinlist = ASPX_Admin_SysCode.show_skinlist()
    End Function
    ''' <summary>
    ''' Builds the path part between HtmlPath and the extension. Sytavex_Net_Page_Init passes the
    ''' stored AddTime, FNType, the old category and the ID, in that order.
    ''' </summary>
    Public Function makefntype(ByRef datestr, ByRef types, ByRef catalogid, ByRef ID)
        makefntype = ASPX_Admin_SysCode.makefntype(datestr, types, catalogid, ID)
    End Function
    Public Function makefndiy(ByRef fstr, ByRef catalogid)
        makefndiy = ASPX_Admin_SysCode.makefndiy(fstr, catalogid)
    End Function
    Public Function AddToDic(ByRef reg, ByRef Key, ByRef Index, ByRef Sytavex_Net_Str, ByRef dic)
        AddToDic = ASPX_Admin_SysCode.AddToDic(reg, Key, Index, Sytavex_Net_Str, dic)
    End Function
    Public Function Keyword(ByRef Sytavex_Net_Str)
        Keyword = ASPX_Admin_SysCode.Keyword(Sytavex_Net_Str)
    End Function
    ''' <summary>
    ''' From LoadTemplate to w, calls go one level deeper, to
    ''' ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode, so they also need that inner member to be set.
    ''' </summary>
    Public Function LoadTemplate(ByRef ParentID, ByRef Types)
        LoadTemplate = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.LoadTemplate(ParentID, Types)
    End Function
    Public Function CreatHtmlSearch()
        CreatHtmlSearch = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.CreatHtmlSearch()
    End Function
    Public Function CreatHtmlSitemap()
        CreatHtmlSitemap = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.CreatHtmlSitemap()
    End Function
    Public Function LoadFName(ByRef ParentID, ByRef Types)
        LoadFName = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.LoadFName(ParentID, Types)
    End Function
    Public Function LoadTemplateID(ByRef ID, ByRef CatalogID)
        LoadTemplateID = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.LoadTemplateID(ID, CatalogID)
    End Function
    Public Function LoadAdTemplate(ByRef SID)
        LoadAdTemplate = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.LoadAdTemplate(SID)
    End Function
    Public Function LoadShowTemplate(ByRef SID)
        LoadShowTemplate = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.LoadShowTemplate(SID)
    End Function
    Public Function ShowHtml(ByRef cpage)
        ShowHtml = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.ShowHtml(cpage)
    End Function
    ''' <summary>
    ''' Called last on both the delete and the save path, after the article and list pages.
    ''' </summary>
    Public Function CreatHtmlIndex()
        CreatHtmlIndex = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.CreatHtmlIndex()
    End Function
    Public Function CreatHtmlIndex2(ByRef CID)
        CreatHtmlIndex2 = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.CreatHtmlIndex2(CID)
    End Function
    Public Function show_prenextinfo(ByRef parentid, ByRef ID)
        show_prenextinfo = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.show_prenextinfo(parentid, ID)
    End Function
    Public Function show_prenextpro(ByRef parentid, ByRef ID)
        show_prenextpro = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.show_prenextpro(parentid, ID)
    End Function
    Public Function makesfntype(ByRef catalogid)
        makesfntype = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.makesfntype(catalogid)
    End Function
    Public Function GetSFName(ByRef CatalogID)
        GetSFName = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetSFName(CatalogID)
    End Function
    Public Function GetLFName(ByRef CatalogID)
        GetLFName = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetLFName(CatalogID)
    End Function
    Public Function GetLinkUrl(ByRef CID)
        GetLinkUrl = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetLinkUrl(CID)
    End Function
    Public Function GetDFName(ByRef CatalogID)
        GetDFName = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetDFName(CatalogID)
    End Function
    Public Function GetFolderName(ByRef ID)
        GetFolderName = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetFolderName(ID)
    End Function
    Public Function GetCatalogName(ByRef ID)
        GetCatalogName = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetCatalogName(ID)
    End Function
    Public Function GetCatalogName2(ByRef ID)
        GetCatalogName2 = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetCatalogName2(ID)
    End Function
    Public Function GetSkinLID(ByRef ID, ByRef SysSkinID)
        GetSkinLID = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetSkinLID(ID, SysSkinID)
    End Function
    Public Function GetSkinCID(ByRef ID, ByRef SysSkinID)
        GetSkinCID = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetSkinCID(ID, SysSkinID)
    End Function
    Public Function GetSkinSID(ByRef ID, ByRef SysSkinID)
        GetSkinSID = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetSkinSID(ID, SysSkinID)
    End Function
    Public Function w(ByRef a, ByRef b)
        w = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.w(a, b)
    End Function
    ''' <summary>
    ''' These Shared constants are read from _Inc_Const on every access and need no page instance.
    ''' They therefore work before Sytavex_Net_InitIncludeFiles and after unload.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn
        Get
            ' Each call reads the current _Inc_Const value; nothing is cached in this class.
            CE_Conn = _Inc_Const.CE_Conn
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS
        Get
            CE_RS = _Inc_Const.CE_RS
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO
        Get
            CE_FSO = _Inc_Const.CE_FSO
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP
        Get
            CE_HTTP = _Inc_Const.CE_HTTP
        End Get
    End Property
    Public Shared ReadOnly Property Charsetutf8
        Get
            Charsetutf8 = _Inc_Const.Charsetutf8
        End Get
    End Property
    ''' <summary>
    ''' These three are literals here rather than reads of _Inc_Const. 8 bits per byte times 4 bytes
    ''' per word gives the 32 bits per word returned below, so the three must change together.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_BYTE
        Get
            BITS_TO_A_BYTE = 8
        End Get
    End Property
    Public Shared ReadOnly Property BYTES_TO_A_WORD
        Get
            BYTES_TO_A_WORD = 4
        End Get
    End Property
    Public Shared ReadOnly Property BITS_TO_A_WORD
        Get
            BITS_TO_A_WORD = 32
        End Get
    End Property
    ''' <summary>
    ''' Shared and read from _Inc_Const, while sBASE_64_CHARACTERS further down is an instance
    ''' property stored in the Base64 module, so the two are kept separately.
    ''' </summary>
    Public Shared ReadOnly Property BASE_64_CHARACTERS
        Get
            BASE_64_CHARACTERS = _Inc_Const.BASE_64_CHARACTERS
        End Get
    End Property
    ''' <summary>
    ''' The getter assigns to the property name instead of using Return; the effect is the same, and
    ''' the module's value is returned.
    ''' </summary>
    Public Property InstalledObjects() As Object
        Set(ByVal Value As Object)
            ASPX_Admin_Function.InstalledObjects = Value
        End Set
        Get
            InstalledObjects = ASPX_Admin_Function.InstalledObjects
        End Get
    End Property
    Public Property o() As Object
        Set(ByVal Value As Object)
            ASPX_Admin_Function.o = Value
        End Set
        Get
            Return ASPX_Admin_Function.o
        End Get
    End Property
    ''' <summary>
    ''' m_lOnBits and m_l2Power belong to ASPX_Inc_MD5, reached through ASPX_Admin_Function; setting
    ''' them here replaces the module's own values, not a page copy.
    ''' </summary>
    Public Property m_lOnBits() As Object
        Set(ByVal Value As Object)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = Value
        End Set
        Get
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
    End Property
    Public Property m_l2Power() As Object
        Set(ByVal Value As Object)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = Value
        End Set
        Get
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
    End Property
    ''' <summary>
    ''' The server_v and CSB_NoSqlHack_ properties all live in ASPX_Inc_NoHack under
    ''' ASPX_Admin_Function; the page only relays reads and writes.
    ''' </summary>
    Public Property server_v1() As Object
        Set(ByVal Value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = Value
        End Set
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
    End Property
    Public Property server_v2() As Object
        Set(ByVal Value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = Value
        End Set
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
    End Property
    Public Property CSB_NoSqlHack_AllStr() As Object
        Set(ByVal Value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = Value
        End Set
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
    End Property
    Public Property CSB_NoSqlHack_Str() As Object
        Set(ByVal Value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = Value
        End Set
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
    End Property
    Public Property CSB_NoSqlHack_ComeUrlGet() As Object
        Set(ByVal Value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = Value
        End Set
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
    End Property
    Public Property CSB_NoSqlHack_ComeUrlPost() As Object
        Set(ByVal Value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = Value
        End Set
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
    End Property
    Public Property CSB_NoSqlHack_Get() As Object
        Set(ByVal Value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = Value
        End Set
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
    End Property
    Public Property CSB_NoSqlHack_Post() As Object
        Set(ByVal Value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = Value
        End Set
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
    End Property
    Public Property CSB_NoSqlHack_i() As Object
        Set(ByVal Value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = Value
        End Set
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
    End Property
    ''' <summary>
    ''' Instance value held by ASPX_Inc_Base64, separate from the Shared BASE_64_CHARACTERS above.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS() As Object
        Set(ByVal Value As Object)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = Value
        End Set
        Get
            Return ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
    End Property
    ''' <summary>
    ''' Every message and redirect in Sytavex_Net_Page_Init goes through here: an empty gourl for
    ''' the title check, and an InfoList.aspx address everywhere else.
    ''' </summary>
    Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
        ASPX_Admin_Function.ReturnMsgBox(message, gourl)
    End Sub
    Public Sub ReturnNoBox(ByRef gourl)
        ASPX_Admin_Function.ReturnNoBox(gourl)
    End Sub
    Public Sub ReturnHtmlInfo(Byref title,ByRef info,ByRef gourl)
'****************************************
'**   Arguments:title:标题
'**                    info:信息
'**                    gourl:链接地址
'**   Description:返回提示信息
'****************************************
    ASPX_Admin_Function.ReturnHtmlInfo(title,info,gourl)
    End Sub
    Public Sub ReturnHtmlInfo2(Byref title,ByRef info)
'****************************************
'**   Arguments:title:标题
'**                    info:信息
'**   Description:返回提示信息
'****************************************
    ASPX_Admin_Function.ReturnHtmlInfo2(title,info)
    End Sub
    Public Sub ReturnErrMessage(Byref title,ByRef info)
'****************************************
'**   Arguments:title:标题
'**                    info:信息
'**   Description:返回常规提示信息
'****************************************
    ASPX_Admin_Function.ReturnErrMessage(title,info)
    End Sub
    ''' <summary>
    ''' The four round helpers are Subs that take all seven arguments ByRef. Any assignment the MD5
    ''' module makes to a parameter reaches the caller's variable, and passing an expression instead
    ''' of a variable drops that assignment.
    ''' </summary>
    Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
    End Sub
    Public Function CheckSytavexDomain()
        CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain()
    End Function
    Public Function SytavexDomainFree()
        SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree()
    End Function
    Public Function CheckFile(ByRef FilePath)
        CheckFile = ASPX_Admin_Function.CheckFile(FilePath)
    End Function
    Public Function ReadText(ByRef Fileurl, ByRef Charset)
        ReadText = ASPX_Admin_Function.ReadText(Fileurl, Charset)
    End Function
    Public Function IsObjInstalled(ByRef strClassString)
        IsObjInstalled = ASPX_Admin_Function.IsObjInstalled(strClassString)
    End Function
    Public Function CreateDir(ByRef sPATH)
        CreateDir = ASPX_Admin_Function.CreateDir(sPATH)
    End Function
    Public Function CreateFolder(ByRef sPATH)
        CreateFolder = ASPX_Admin_Function.CreateFolder(sPATH)
    End Function
    ''' <summary>
    ''' Receives the path string beginning with "/" that Sytavex_Net_Page_Init builds for the old
    ''' generated page.
    ''' </summary>
    Public Function DelFile(ByRef fPath)
        DelFile = ASPX_Admin_Function.DelFile(fPath)
    End Function
    Public Function rannumkey(ByRef digits)
        rannumkey = ASPX_Admin_Function.rannumkey(digits)
    End Function
    Public Function FormatDate(ByRef sTime, ByRef Types)
        FormatDate = ASPX_Admin_Function.FormatDate(sTime, Types)
    End Function
    Public Function gotTopic(ByRef Sytavex_Net_Str, ByRef strlen)
        gotTopic = ASPX_Admin_Function.gotTopic(Sytavex_Net_Str, strlen)
    End Function
    Public Function getFileInfo(ByRef FileName)
        getFileInfo = ASPX_Admin_Function.getFileInfo(FileName)
    End Function
    Public Function getPathList(ByRef pathName)
        getPathList = ASPX_Admin_Function.getPathList(pathName)
    End Function
    Public Function getFileIcons(ByRef Sytavex_Net_Str)
        getFileIcons = ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
    End Function
    Public Function GetTotalSize(ByRef GetLocal, ByRef Sytavex_Net_GetType)
        GetTotalSize = ASPX_Admin_Function.GetTotalSize(GetLocal, Sytavex_Net_GetType)
    End Function
    Public Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
        DateToStr = ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function
    Public Function randomStr(ByRef intLength)
        randomStr = ASPX_Admin_Function.randomStr(intLength)
    End Function
    Public Function CopyFiles(ByRef TempSource, ByRef TempEnd)
        CopyFiles = ASPX_Admin_Function.CopyFiles(TempSource, TempEnd)
    End Function
    Public Function DeleteFiles(ByRef FilePath)
        DeleteFiles = ASPX_Admin_Function.DeleteFiles(FilePath)
    End Function
    Public Function FileExist(ByRef FilePath)
        FileExist = ASPX_Admin_Function.FileExist(FilePath)
    End Function
    Public Function DisI(ByRef b)
        DisI = ASPX_Admin_Function.DisI(b)
    End Function
    ''' <summary>
    ''' RD and Path declare their parameter with neither ByVal nor ByRef, which VB.NET treats as
    ''' ByVal, so unlike their neighbours they never write back to the caller's variable.
    ''' </summary>
    Public Function RD(sPath)
        RD = ASPX_Admin_Function.RD(sPath)
    End Function
    Public Function Path(sPath)
        Path = ASPX_Admin_Function.Path(sPath)
    End Function
    Public Function bc(ByRef t, ByRef s)
        bc = ASPX_Admin_Function.bc(t, s)
    End Function
    Public Function getcode()
        getcode = ASPX_Admin_Function.getcode()
    End Function
    ''' <summary>
    ''' All four arguments pass ByRef; the return value is whatever the module's SendMyMail returns.
    ''' </summary>
    Public Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
        SendMyMail = ASPX_Admin_Function.SendMyMail(mailsend, tomail, title, content)
    End Function
    Public Function PermitLevelIF(ByRef levelstr)
        PermitLevelIF = ASPX_Admin_Function.PermitLevelIF(levelstr)
    End Function
    Public Function LoadHtmlStr(ByRef sPath)
        LoadHtmlStr = ASPX_Admin_Function.LoadHtmlStr(sPath)
    End Function
    Public Function ReadFile(ByRef filePath, ByRef CharSet)
        ReadFile = ASPX_Admin_Function.ReadFile(filePath, CharSet)
    End Function
    ''' <summary>
    ''' Takes the table name and the condition text as separate arguments and hands both on
    ''' unchanged.
    ''' </summary>
    Public Function showcount(ByRef datatable, ByRef wherestr)
        showcount = ASPX_Admin_Function.showcount(datatable, wherestr)
    End Function
    Public Function GetContent(ByRef Sytavex_Net_Str, ByRef start, ByRef last, ByRef n)
        GetContent = ASPX_Admin_Function.GetContent(Sytavex_Net_Str, start, last, n)
    End Function
    Public Function addzero(ByRef ID)
        addzero = ASPX_Admin_Function.addzero(ID)
    End Function
    Public Function CheckShowTimes(ByRef TheChar, ByRef TheString)
        CheckShowTimes = ASPX_Admin_Function.CheckShowTimes(TheChar, TheString)
    End Function
    Public Function CopyFolders(ByRef fromfile, ByRef tofile)
        CopyFolders = ASPX_Admin_Function.CopyFolders(fromfile, tofile)
    End Function
    Public Function SetArchiveBit(ByRef filepath)
        SetArchiveBit = ASPX_Admin_Function.SetArchiveBit(filepath)
    End Function
    Public Function ReplaceBadChar(ByRef strChar)
        ReplaceBadChar = ASPX_Admin_Function.ReplaceBadChar(strChar)
    End Function
    ''' <summary>
    ''' The shift, rotate and unsigned-add helpers and the md5_ functions from here to MD5 all call
    ''' ASPX_Inc_MD5 inside ASPX_Admin_Function.
    ''' </summary>
    Public Function LShift(ByRef lValue, ByRef iShiftBits)
        LShift = ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
    End Function
    Public Function RShift(ByRef lValue, ByRef iShiftBits)
        RShift = ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
    End Function
    Public Function RotateLeft(ByRef lValue, ByRef iShiftBits)
        RotateLeft = ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
    End Function
    Public Function AddUnsigned(ByRef lX, ByRef lY)
        AddUnsigned = ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function
    Public Function md5_F(ByRef x, ByRef y, ByRef z)
        md5_F = ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x, y, z)
    End Function
    Public Function md5_G(ByRef x, ByRef y, ByRef z)
        md5_G = ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x, y, z)
    End Function
    Public Function md5_H(ByRef x, ByRef y, ByRef z)
        md5_H = ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x, y, z)
    End Function
    Public Function md5_I(ByRef x, ByRef y, ByRef z)
        md5_I = ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x, y, z)
    End Function
    Public Function ConvertToWordArray(ByRef sMessage)
        ConvertToWordArray = ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    Public Function WordToHex(ByRef lValue)
        WordToHex = ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function
    Public Function MD5(ByRef sMessage, ByRef stype)
        MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function
    ''' <summary>
    ''' The wrappers from InStrCheck to TitleSignIcon take their parameters ByVal, so the caller's
    ''' variables are copied and cannot be changed by the module. DiffDay and those after it are
    ''' ByRef again.
    ''' </summary>
    Public Function InStrCheck(ByVal cValue, ByVal iValue)
        InStrCheck = ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function
    Public Function CheckRadio(ByVal sValue, ByVal cValue)
        CheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function
    Public Function MCheckRadio(ByVal sValue, ByVal cValue)
        MCheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function
    Public Function CheckSelect(ByVal sValue, ByVal cValue)
        CheckSelect = ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function
    Public Function CheckNull(ByVal sValue, ByVal cValue)
        CheckNull = ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function
    Public Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue)
        CheckIsNo = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function
    Public Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue)
        CheckIsValue = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function
    Public Function TitleSignIcon(ByVal tValue)
        TitleSignIcon = ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function
    Public Function DiffDay(ByRef sTime)
        DiffDay = ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function
    ''' <summary>
    ''' All three arguments pass ByRef through to ASPX_Inc_Function.IsNewIcon.
    ''' </summary>
    Public Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
        IsNewIcon = ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function
    Public Function MyState(ByRef s)
        MyState = ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
    End Function
    Public Function FilterBadWord(ByRef c, ByRef b)
        FilterBadWord = ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c, b)
    End Function
    Public Function StopBadWord(ByRef c, ByRef b)
        StopBadWord = ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c, b)
    End Function
    Public Function StopReg(ByRef c, ByRef b)
        StopReg = ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c, b)
    End Function
    Public Function htmlencode2(ByRef Sytavex_Net_Str)
        htmlencode2 = ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function
    Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        cutStr = ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function
    ''' <summary>
    ''' The Base64 and string-conversion wrappers take their argument ByVal, except strAnsi2Unicode.
    ''' </summary>
    Public Function Base64Encode(ByVal asContents)
        Base64Encode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
    End Function
    Public Function Base64Decode(ByVal asContents)
        Base64Decode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
    End Function
    Public Function strUnicodeLen(ByVal asContents)
        strUnicodeLen = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
    End Function
    Public Function strUnicode2Ansi(ByVal asContents)
        strUnicode2Ansi = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
    End Function
    ''' <summary>
    ''' The only ByRef wrapper for Base64, so an assignment the module makes to asContents reaches
    ''' the caller's variable.
    ''' </summary>
    Public Function strAnsi2Unicode(ByRef asContents)
        strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function
End Class
