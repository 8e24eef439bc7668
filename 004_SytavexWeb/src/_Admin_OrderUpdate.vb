' Handles one admin request against a stored order. Page_Load points the host field at the page,
' builds four helper objects, then runs Sytavex_Net_Page_Init. That method reads Action and ID
' from the query string and runs a parameterized ADO command on Conn, which either sets the
' order's State from the posted form or deletes the order together with its item rows, and reports
' each outcome through ReturnMsgBox. Nearly every other member is a one-line forwarder to one of
' the helpers or to an object nested inside one, so the page exposes the helpers' members under
' its own name. The forwarders keep no state on the page, and they work only while the helper
' fields are set.
Partial Public Class _Admin_OrderUpdate
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Holds the page object itself once Page_Load has run, and Sytavex_Net_InitIncludeFiles copies
    ''' this reference into each helper. It has no As clause, so like every field in this block it
    ''' is typed Object and its members are bound at run time.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    ''' <summary>
    ''' Holds the UPDATE text for the state branch of Sytavex_Net_Page_Init. The delete branch
    ''' writes its statements straight into CommandText and leaves this field as it was.
    ''' </summary>
    Public sql
    Public rs
    ''' <summary>
    ''' Order ID parsed with Val in Sytavex_Net_Page_Init. A missing ID gives Val("") = 0, and
    ''' "12abc" gives 12. The same value is bound to the update, to both deletes and to the
    ''' OrderShow.aspx target URL.
    ''' </summary>
    Public i
    Public IsSqlDataBase
    Public HttpUrl
    Public SytavexCopyRight
    Public SytavexXMLConfig
    Public DataBaseName
    Public ExtName
    Public SqlLocalName
    Public SqlDatabaseName
    Public SqlUsername
    Public SqlPassword
    Public SytavexLanguage
    Public LangSkinResult
    Public LangSkinMessage
    Public LangRunSubErr
    Public LangBarMessage
    Public LangSource
    Public LangAuthor
    Public LangPreNextNo
    Public LangInfoPre
    Public LangInfoNext
    Public LangProPre
    Public LangProNext
    Public LangNothing
    Public LangUserName
    Public LangPassword
    Public LangMemberReg
    Public LangSearchHigh
    Public LangSearchLow
    Public LangSearchNumber
    Public LangSelectDefault
    Public LangSelectClass
    Public LangSearchInfo
    Public LangSearchPro
    Public LangSInfoDefault
    Public LangSProDefault
    Public LangSearchErr
    Public LangSearchAdv
    Public LangSAdvIntro
    Public LangSystemErr
    Public LangSystemMsg
    Public LangTrueName
    Public LangGender
    Public LangBirthday
    Public LangIDNum
    Public LangMarry
    Public LangMarryNo
    Public LangMarryYes
    Public LangHeight
    Public LangHeightUnit
    Public LangLocation
    Public LangWorkYear
    Public LangEnLevel
    Public LangNormal
    Public LangGood
    Public LangVeryGood
    Public LangEnClass
    Public LangEnClassRem
    Public LangLanguage
    Public LangPCLevel
    Public LangEduLevel
    Public LangEdu1
    Public LangEdu2
    Public LangEdu3
    Public LangEdu4
    Public LangEdu5
    Public LangEdu6
    Public LangEduIntro
    Public LangWorkIntro
    Public LangSpecial
    Public LangJobFunction
    Public LangSalary
    Public LangSalaryRem
    Public LangAvaliDay
    Public LangAvaliDay1
    Public LangAvaliDay2
    Public LangAvaliDay3
    Public LangAvaliDay4
    Public LangAvaliDay5
    Public LangAvaliDay6
    Public LangSelfIntro
    Public LangMale
    Public LangFemale
    Public LangAge
    Public LangMobile
    Public LangTel
    Public LangEmail
    Public LangQQ
    Public LangMSN
    Public LangIndustry
    Public LangPosition
    Public LangCompany
    Public LangAddress
    Public LangPostCode
    Public LangHttp
    Public LangTitle
    Public LangContent
    Public LangIsMasterShow
    Public LangYes
    Public LangNo
    Public LangReset
    Public LangSubmit
    Public LangVoteSubmit
    Public LangVoteView
    Public LangVoteViewBtn
    Public LangCodeID
    Public LangPrice
    Public LangMPrice
    Public LangDetail
    Public LangOrder
    Public LangSPrice
    Public LangRMB
    Public LangPageFirst
    Public LangPagePrev
    Public LangPageNext
    Public LangPageLast
    Public LangPageTotal
    Public LangPageUnit
    Public LangPageCount
    Public LangJobSalary
    Public LangJobDetail
    Public LangJobName
    Public LangJobNum
    Public LangJobZone
    Public LangJobEnd
    Public LangJobStart
    Public LangJobManage
    Public LangApplyName
    Public LangApply
    Public LangdownNum
    Public LangdownFile
    Public LangProCode
    Public LangClickSelect
    Public LangNavHome
    Public LangMailSubmit
    Public LangMailCancel
    Public LangMailValue
    Public LangVCodeName
    Public LangVCode
    Public LangVCodeTitle
    Public LangFeedProName
    Public LangFeedProNum
    Public LangFeedBoxMsg
    ''' <summary>
    ''' All four helper fields are Nothing until Sytavex_Net_InitIncludeFiles assigns them, and
    ''' Sytavex_Net_UnloadIncludeFiles sets them back to Nothing. Every forwarding member below
    ''' depends on the matching field being set at the time of the call.
    ''' </summary>
    Public ASPX_Conn As _Conn
    ''' <summary>
    ''' Besides its own members, this helper carries the nested ASPX_Inc_Language and
    ''' ASPX_Admin_SysCodeEncode objects that several forwarders below reach through.
    ''' </summary>
    Public ASPX_Admin_SysCode As _Admin_SysCode
    ''' <summary>
    ''' Besides its own members, this helper carries the nested ASPX_Inc_MD5, ASPX_Inc_NoHack,
    ''' ASPX_Inc_Function and ASPX_Inc_Base64 objects. Most of the lower half of the class forwards
    ''' into these.
    ''' </summary>
    Public ASPX_Admin_Function As _Admin_Function
    ''' <summary>
    ''' Backs every configuration property at the end of the class, from sqlsetting down to
    ''' dataskin.
    ''' </summary>
    Public ASPX_Inc_ConfigSetting As _Inc_ConfigSetting
    ''' <summary>
    ''' Builds the four helpers in a fixed order. Each helper gets this page's host reference and
    ''' then runs its own Sytavex_Net_InitIncludeFiles before the next helper is created. This method
    ''' does not check for earlier helpers, so calling it a second time replaces all four without
    ''' unloading the old ones.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()
        ' The connection helper is created and initialized first. By the time the other three run
        ' their own init, a call that goes back through the host to Conn already has a helper to
        ' land on.
        ASPX_Conn = New _Conn()
        ' The host is assigned before the helper's own init call, so that init can already reach
        ' the page through Sytavex_Net_Host_Class_Object.
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()

        ' Receives the same host reference as the other helpers, so all four share one page object
        ' rather than each getting its own.
        ASPX_Admin_SysCode = New _Admin_SysCode()
        ASPX_Admin_SysCode.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_SysCode.Sytavex_Net_InitIncludeFiles()

        ASPX_Admin_Function = New _Admin_Function()
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()

        ASPX_Inc_ConfigSetting = New _Inc_ConfigSetting()
        ASPX_Inc_ConfigSetting.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Inc_ConfigSetting.Sytavex_Net_InitIncludeFiles()
    End Sub
    ''' <summary>
    ''' Releases the helpers in the same order they were created. Call it only after
    ''' Sytavex_Net_InitIncludeFiles. Before that, or on a second call, the first line dereferences
    ''' Nothing and throws NullReferenceException, so none of the later helpers get unloaded either.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ' Each helper is unloaded while this page still holds it, and only then is the reference
        ' dropped. Swapping the two lines would call Sytavex_Net_UnloadIncludeFiles on Nothing.
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_Admin_SysCode.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_SysCode = Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing
        ASPX_Inc_ConfigSetting.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Inc_ConfigSetting = Nothing
    End Sub
    '订单处理: Action=State&ID= 改订单状态(0 新订单, 1 已确认, 2 已发货, 3 已完成, 4 已取消); Action=Del&ID= 删除订单及其订货行
    Public Sub Sytavex_Net_Page_Init()
        ' Page-level init runs for the connection helper, then ASPX_Admin_Function, then the
        ' configuration helper, in that order and before the request is read. ASPX_Admin_SysCode
        ' gets only its include-file init, with no Sytavex_Net_Page_Init call here.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ASPX_Inc_ConfigSetting.Sytavex_Net_Page_Init()
        ' Appending "" turns a missing query value (Nothing) into an empty string, so an absent
        ' Action matches neither branch and ends at the unknown-action message. cmd comes from
        ' CreateObject("ADODB.Command") as a late-bound COM object, so Parameters, CreateParameter
        ' and Execute are resolved at run time.
        Dim Action = Request.QueryString("Action") & "", cmd = CreateObject("ADODB.Command")
        ' Parsed once before the branch, so the state update, both deletes and the OrderShow.aspx
        ' URL all use the same number.
        i = Val(Request.QueryString("ID") & "")
        ' Conn goes through the Conn property to ASPX_Conn.Conn, so the command uses whatever
        ' connection object that helper holds at this moment.
        cmd.ActiveConnection = Conn
        If Action = "State" Then
            ' The new state comes from the posted form, not the query string. A link that carries
            ' only Action=State&ID=15 therefore gives Val("") = 0 here.
            Dim State = Val(Request.Form("State") & "")
            ' Accepts 0 through 4 inclusive: "4" passes, while "5" and "-1" are caught. VB's Or
            ' evaluates both comparisons, which is harmless here because both are plain numeric
            ' tests.
            If State < 0 Or State > 4 Then ReturnMsgBox("Unknown order state.", "")
            ' The two ? placeholders are filled by position, not by parameter name, so the state
            ' parameter must be appended before the id parameter. Swapping the two Append calls
            ' would write the order ID into State and match rows by the state value.
            sql = "update Sytavex_Order set State=? where ID=?"
            ' The CreateParameter arguments 3, 1 and 4 are ADO's adInteger type, adParamInput
            ' direction and a 4-byte size. The value therefore reaches the provider as a 32-bit
            ' integer and is never spliced into the SQL text.
            cmd.Parameters.Append(cmd.CreateParameter("state", 3, 1, 4, State))
            cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, i))
            cmd.CommandText = sql
            cmd.Execute()
            ' The target URL carries the same ID, for example ID=15 gives OrderShow.aspx?ID=15.
            ReturnMsgBox("The order state is changed.", "OrderShow.aspx?ID=" & i)
        ElseIf Action = "Del" Then
            ' One id parameter is appended once and stays on the command. Each DELETE below has
            ' exactly one placeholder, so both statements bind to this same order ID.
            cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, i))
            ' Item rows are removed before the order row. If a constraint ties
            ' Sytavex_OrderItem.OrderID to Sytavex_Order, the reverse order would have the order
            ' delete rejected. Without such a constraint, it would leave item rows pointing at an
            ' order that no longer exists.
            cmd.CommandText = "delete from Sytavex_OrderItem where OrderID=?"
            cmd.Execute()
            ' Only CommandText changes between the two Execute calls. The parameters collection is
            ' not cleared, and that is what lets the second statement reuse the id value.
            cmd.CommandText = "delete from Sytavex_Order where ID=?"
            cmd.Execute()
            ReturnMsgBox("Deleted.", "OrderList.aspx")
        End If
        ' Handles any Action other than exactly "State" or "Del", including an empty one, and
        ' points back to OrderList.aspx just as the delete branch does.
        ReturnMsgBox("Unknown action.", "OrderList.aspx")
    End Sub

    ''' <summary>
    ''' Handles Me.Load, so the whole request, from helper setup to the database change, runs inside
    ''' the page's Load event.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The host reference has to be set before Sytavex_Net_InitIncludeFiles runs, because that
        ' method copies this field into every helper. If it were assigned afterwards, each helper
        ' would keep Nothing as its host and would never see this page.
        Sytavex_Net_Host_Class_Object = Me
        ' The helpers must exist before Sytavex_Net_Page_Init runs. Nearly every property and
        ' function on this page dereferences one of the four helper fields, and each of those
        ' throws NullReferenceException while its field is still Nothing.
        Sytavex_Net_InitIncludeFiles()
        Sytavex_Net_Page_Init()
    End Sub

    Public Property Conn()
        Get
            ' Assigning to the property name inside Get sets its return value. Every forwarder in
            ' the class uses this pattern, so a getter returns exactly what the helper returns at
            ' the time of the read.
            Conn = ASPX_Conn.Conn
        End Get
        Set(value)
            ' Replacing Conn here replaces it inside ASPX_Conn as well, because the page keeps no
            ' copy. Any later command setup in Sytavex_Net_Page_Init would then use the new
            ' object.
            ASPX_Conn.Conn = value
        End Set
    End Property
    Public Property ConnStr()
        Get
            ConnStr = ASPX_Conn.ConnStr
        End Get
        Set(value)
            ASPX_Conn.ConnStr = value
        End Set
    End Property
    Public Property DB()
        Get
            DB = ASPX_Conn.DB
        End Get
        Set(value)
            ASPX_Conn.DB = value
        End Set
    End Property
    ''' <summary>
    ''' CloseConn and CloseRs are untyped Functions, so they return Object and hand back whatever
    ''' the helper's methods return.
    ''' </summary>
    Public Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn()
    End Function
    Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs()
    End Function

    ''' <summary>
    ''' Goes two levels deep, through ASPX_Admin_SysCode and then its ASPX_Inc_Language member. Both
    ''' objects have to be set, or the get or set throws NullReferenceException.
    ''' </summary>
    Public Property SytavexLangText()
        Get
            SytavexLangText = ASPX_Admin_SysCode.ASPX_Inc_Language.SytavexLangText
        End Get
        Set(value)
            ASPX_Admin_SysCode.ASPX_Inc_Language.SytavexLangText = value
        End Set
    End Property
    ''' <summary>
    ''' Both arguments are taken ByRef and passed on unchanged. If the helper assigns to its
    ''' matching parameters ByRef, the caller's own variables change as well.
    ''' </summary>
    Public Sub runsub(ByRef label, ByRef pagelabel)
        ASPX_Admin_SysCode.runsub(label, pagelabel)
    End Sub
    ''' <summary>
    ''' From here down to Keyword, each function passes its arguments to ASPX_Admin_SysCode in the
    ''' same order and returns that result as Object, without adding any logic of its own.
    ''' </summary>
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
    ''' The three arguments are forwarded in order: ParentID, then DataTable, then PerPage. Only
    ''' their position matters to the helper, not their names.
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
    ''' Eight arguments are forwarded strictly by position. Dropping or reordering one here would
    ''' shift every later value into the wrong helper parameter without any compile-time error,
    ''' since all of them are untyped.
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
    Public Function makefntype(ByRef datestr, ByRef types, ByRef catalogid, ByRef ID)
        makefntype = ASPX_Admin_SysCode.makefntype(datestr, types, catalogid, ID)
    End Function
    Public Function makefndiy(ByRef fstr, ByRef catalogid)
        makefndiy = ASPX_Admin_SysCode.makefndiy(fstr, catalogid)
    End Function
    ''' <summary>
    ''' dic is taken ByRef. A helper that assigns a whole new object to that parameter, if its own
    ''' parameter is also ByRef, replaces the caller's variable rather than only changing its
    ''' contents.
    ''' </summary>
    Public Function AddToDic(ByRef reg, ByRef Key, ByRef Index, ByRef Sytavex_Net_Str, ByRef dic)
        AddToDic = ASPX_Admin_SysCode.AddToDic(reg, Key, Index, Sytavex_Net_Str, dic)
    End Function
    Public Function Keyword(ByRef Sytavex_Net_Str)
        Keyword = ASPX_Admin_SysCode.Keyword(Sytavex_Net_Str)
    End Function
    ''' <summary>
    ''' From LoadTemplate down to w, each call reaches through
    ''' ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode. It throws NullReferenceException if either the
    ''' outer helper or its nested member is Nothing.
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
    Public Function CreatHtmlIndex()
        CreatHtmlIndex = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.CreatHtmlIndex()
    End Function
    Public Function CreatHtmlIndex2(ByRef CID)
        CreatHtmlIndex2 = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.CreatHtmlIndex2(CID)
    End Function
    Public Function show_prenextinfo(ByRef parentid, ByRef id)
        show_prenextinfo = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.show_prenextinfo(parentid, id)
    End Function
    Public Function show_prenextpro(ByRef parentid, ByRef id)
        show_prenextpro = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.show_prenextpro(parentid, id)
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
    ''' <summary>
    ''' Inside GetSkinLID, GetSkinCID and GetSkinSID, the SysSkinID parameter shadows the page's
    ''' SysSkinID property. The value the caller passes is what gets forwarded, not the configured
    ''' one.
    ''' </summary>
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
    ''' Shared ReadOnly members need no instance and do not touch any helper, so, unlike the
    ''' instance properties, they can be read before Sytavex_Net_InitIncludeFiles or after unload.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn
        Get
            CE_Conn = ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS
        Get
            CE_RS = ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO
        Get
            CE_FSO = ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP
        Get
            CE_HTTP = ""
        End Get
    End Property
    Public Shared ReadOnly Property Charsetutf8
        Get
            Charsetutf8 = ""
        End Get
    End Property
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
    ''' <summary>
    ''' The value 32 equals BITS_TO_A_BYTE times BYTES_TO_A_WORD, that is 8 × 4. It is still a
    ''' separate literal, though, so changing one of the three constants does not update the others.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_WORD
        Get
            BITS_TO_A_WORD = 32
        End Get
    End Property
    ''' <summary>
    ''' This member is separate from the instance property sBASE_64_CHARACTERS, which forwards to
    ''' ASPX_Inc_Base64. Writing that property leaves this shared value untouched, so the two can
    ''' differ.
    ''' </summary>
    Public Shared ReadOnly Property BASE_64_CHARACTERS
        Get
            BASE_64_CHARACTERS = ""
        End Get
    End Property
    ''' <summary>
    ''' InstalledObjects and o are stored on ASPX_Admin_Function itself, not on a nested object, so
    ''' they work as soon as that helper exists.
    ''' </summary>
    Public Property InstalledObjects()
        Get
            InstalledObjects = ASPX_Admin_Function.InstalledObjects
        End Get
        Set(value)
            ASPX_Admin_Function.InstalledObjects = value
        End Set
    End Property
    Public Property o()
        Get
            o = ASPX_Admin_Function.o
        End Get
        Set(value)
            ASPX_Admin_Function.o = value
        End Set
    End Property
    ''' <summary>
    ''' Reads and writes a member of ASPX_Inc_MD5 inside ASPX_Admin_Function. This is the same
    ''' object that md5_FF, LShift and MD5 further down forward to, so a value set here is the one
    ''' those calls see if they read it.
    ''' </summary>
    Public Property m_lOnBits()
        Get
            m_lOnBits = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property
    Public Property m_l2Power()
        Get
            m_l2Power = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property
    ''' <summary>
    ''' The server_v properties and all the CSB_NoSqlHack_ properties below read and write members
    ''' of ASPX_Inc_NoHack. Nothing in this class assigns them, so their values are whatever that
    ''' helper holds.
    ''' </summary>
    Public Property server_v1()
        Get
            server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
        End Set
    End Property
    Public Property server_v2()
        Get
            server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_AllStr()
        Get
            CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Str()
        Get
            CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlGet()
        Get
            CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlPost()
        Get
            CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Get()
        Get
            CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Post()
        Get
            CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_i()
        Get
            CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
        End Set
    End Property
    ''' <summary>
    ''' Writable instance property held on ASPX_Inc_Base64. This is the object Base64Encode and
    ''' Base64Decode further down forward to.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS()
        Get
            sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property
    ''' <summary>
    ''' Sytavex_Net_Page_Init calls this for every outcome. The message comes first and the target
    ''' URL second, as in ReturnMsgBox("Deleted.", "OrderList.aspx"), and both are passed ByRef to
    ''' ASPX_Admin_Function.
    ''' </summary>
    Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
        ASPX_Admin_Function.ReturnMsgBox(message, gourl)
    End Sub
    Public Sub ReturnNoBox(ByRef gourl)
        ASPX_Admin_Function.ReturnNoBox(gourl)
    End Sub
    ''' <summary>
    ''' ReturnHtmlInfo takes a target URL as its third argument, while ReturnHtmlInfo2 and
    ''' ReturnErrMessage take only a title and info. Callers pick between them by whether a
    ''' destination is needed.
    ''' </summary>
    Public Sub ReturnHtmlInfo(ByRef title, ByRef info, ByRef gourl)
        ASPX_Admin_Function.ReturnHtmlInfo(title, info, gourl)
    End Sub
    Public Sub ReturnHtmlInfo2(ByRef title, ByRef info)
        ASPX_Admin_Function.ReturnHtmlInfo2(title, info)
    End Sub
    Public Sub ReturnErrMessage(ByRef title, ByRef info)
        ASPX_Admin_Function.ReturnErrMessage(title, info)
    End Sub
    ''' <summary>
    ''' md5_FF, md5_GG, md5_HH and md5_II are Subs and return nothing. Any result of the helper's
    ''' work can only come back through their ByRef arguments or through state the helper keeps.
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
    ''' <summary>
    ''' From CheckSytavexDomain down to ReplaceBadChar, each function forwards straight to
    ''' ASPX_Admin_Function's own members and returns their result as Object.
    ''' </summary>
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
    ''' RD and Path give their parameter no passing keyword, so VB.NET treats sPath as ByVal. This
    ''' differs from the explicit ByRef wrappers around them, and a helper cannot change the
    ''' caller's variable through these two.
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
    ''' The four mail arguments are forwarded in order as sender, recipient, title and content, and
    ''' whatever the helper returns is passed back unchanged.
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
    ''' From LShift down to MD5, calls reach through ASPX_Admin_Function.ASPX_Inc_MD5. They need
    ''' both that helper and its nested MD5 object to be set.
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
    ''' <summary>
    ''' Both the message and stype are forwarded ByRef. The result is returned as Object, so callers
    ''' get whatever type the helper produces.
    ''' </summary>
    Public Function MD5(ByRef sMessage, ByRef stype)
        MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function
    ''' <summary>
    ''' From InStrCheck down to cutStr, calls go to ASPX_Inc_Function. The ByVal wrappers give the
    ''' helper copies of the caller's variables, so even a ByRef helper parameter cannot change
    ''' those variables.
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
    ''' Base64Encode, Base64Decode, strUnicodeLen and strUnicode2Ansi take their argument ByVal, so
    ''' a change the helper makes to it never reaches the caller.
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
    ''' Unlike the four Base64 wrappers above it, this one takes its argument ByRef. A helper that
    ''' writes to its ByRef parameter would change the caller's variable here.
    ''' </summary>
    Public Function strAnsi2Unicode(ByRef asContents)
        strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function
    ''' <summary>
    ''' The configuration properties from here down keep no state on the page. Each get and set
    ''' reaches ASPX_Inc_ConfigSetting, so the page and the helper always agree. Any of them used
    ''' before Sytavex_Net_InitIncludeFiles throws NullReferenceException.
    ''' </summary>
    Public Property sqlsetting()
        Get
            sqlsetting = ASPX_Inc_ConfigSetting.sqlsetting
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.sqlsetting = value
        End Set
    End Property
    Public Property rssetting()
        Get
            rssetting = ASPX_Inc_ConfigSetting.rssetting
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.rssetting = value
        End Set
    End Property
    Public Property cachesysdata()
        Get
            cachesysdata = ASPX_Inc_ConfigSetting.cachesysdata
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.cachesysdata = value
        End Set
    End Property
    ''' <summary>
    ''' TemplateHtml and FName are read and written on ASPX_Inc_ConfigSetting. A value set here
    ''' through the page is the same one the helper sees on its next read.
    ''' </summary>
    Public Property TemplateHtml()
        Get
            TemplateHtml = ASPX_Inc_ConfigSetting.TemplateHtml
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.TemplateHtml = value
        End Set
    End Property
    Public Property FName()
        Get
            FName = ASPX_Inc_ConfigSetting.FName
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.FName = value
        End Set
    End Property
    Public Property MainMenuID()
        Get
            MainMenuID = ASPX_Inc_ConfigSetting.MainMenuID
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.MainMenuID = value
        End Set
    End Property
    Public Property SiteName()
        Get
            SiteName = ASPX_Inc_ConfigSetting.SiteName
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.SiteName = value
        End Set
    End Property
    Public Property SiteIsClose()
        Get
            SiteIsClose = ASPX_Inc_ConfigSetting.SiteIsClose
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.SiteIsClose = value
        End Set
    End Property
    Public Property CloseIntro()
        Get
            CloseIntro = ASPX_Inc_ConfigSetting.CloseIntro
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.CloseIntro = value
        End Set
    End Property
    Public Property CompanyName()
        Get
            CompanyName = ASPX_Inc_ConfigSetting.CompanyName
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.CompanyName = value
        End Set
    End Property
    Public Property CreatTime()
        Get
            CreatTime = ASPX_Inc_ConfigSetting.CreatTime
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.CreatTime = value
        End Set
    End Property
    Public Property SiteICP()
        Get
            SiteICP = ASPX_Inc_ConfigSetting.SiteICP
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.SiteICP = value
        End Set
    End Property
    Public Property AdminMail()
        Get
            AdminMail = ASPX_Inc_ConfigSetting.AdminMail
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.AdminMail = value
        End Set
    End Property
    Public Property HtmlPath()
        Get
            HtmlPath = ASPX_Inc_ConfigSetting.HtmlPath
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.HtmlPath = value
        End Set
    End Property
    Public Property FNExtName()
        Get
            FNExtName = ASPX_Inc_ConfigSetting.FNExtName
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.FNExtName = value
        End Set
    End Property
    Public Property FNType()
        Get
            FNType = ASPX_Inc_ConfigSetting.FNType
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.FNType = value
        End Set
    End Property
    Public Property ProFNType()
        Get
            ProFNType = ASPX_Inc_ConfigSetting.ProFNType
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.ProFNType = value
        End Set
    End Property
    ''' <summary>
    ''' The PerPage properties from PerPageInfo to PerPageJob are six separate values on the
    ''' configuration helper, and setting one leaves the others unchanged.
    ''' </summary>
    Public Property PerPageInfo()
        Get
            PerPageInfo = ASPX_Inc_ConfigSetting.PerPageInfo
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.PerPageInfo = value
        End Set
    End Property
    Public Property PerPagePic()
        Get
            PerPagePic = ASPX_Inc_ConfigSetting.PerPagePic
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.PerPagePic = value
        End Set
    End Property
    Public Property PerPagePro()
        Get
            PerPagePro = ASPX_Inc_ConfigSetting.PerPagePro
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.PerPagePro = value
        End Set
    End Property
    Public Property PerPageShop()
        Get
            PerPageShop = ASPX_Inc_ConfigSetting.PerPageShop
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.PerPageShop = value
        End Set
    End Property
    Public Property PerPageDown()
        Get
            PerPageDown = ASPX_Inc_ConfigSetting.PerPageDown
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.PerPageDown = value
        End Set
    End Property
    Public Property PerPageJob()
        Get
            PerPageJob = ASPX_Inc_ConfigSetting.PerPageJob
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.PerPageJob = value
        End Set
    End Property
    Public Property NewIsClose()
        Get
            NewIsClose = ASPX_Inc_ConfigSetting.NewIsClose
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.NewIsClose = value
        End Set
    End Property
    Public Property NewDays()
        Get
            NewDays = ASPX_Inc_ConfigSetting.NewDays
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.NewDays = value
        End Set
    End Property
    ''' <summary>
    ''' This property is distinct from the SysSkinID parameter of GetSkinLID, GetSkinCID and
    ''' GetSkinSID above. Those wrappers never read it.
    ''' </summary>
    Public Property SysSkinID()
        Get
            SysSkinID = ASPX_Inc_ConfigSetting.SysSkinID
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.SysSkinID = value
        End Set
    End Property
    Public Property CateJobID()
        Get
            CateJobID = ASPX_Inc_ConfigSetting.CateJobID
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.CateJobID = value
        End Set
    End Property
    Public Property IndexTitle()
        Get
            IndexTitle = ASPX_Inc_ConfigSetting.IndexTitle
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.IndexTitle = value
        End Set
    End Property
    Public Property IndexFileName()
        Get
            IndexFileName = ASPX_Inc_ConfigSetting.IndexFileName
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.IndexFileName = value
        End Set
    End Property
    Public Property IndexKeywords()
        Get
            IndexKeywords = ASPX_Inc_ConfigSetting.IndexKeywords
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.IndexKeywords = value
        End Set
    End Property
    Public Property IndexDescription()
        Get
            IndexDescription = ASPX_Inc_ConfigSetting.IndexDescription
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.IndexDescription = value
        End Set
    End Property
    Public Property SplitText()
        Get
            SplitText = ASPX_Inc_ConfigSetting.SplitText
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.SplitText = value
        End Set
    End Property
    ''' <summary>
    ''' rsskin and sqlskin are forwarded as plain untyped values. Whatever object or text the helper
    ''' stores is returned as is, with no conversion on the page.
    ''' </summary>
    Public Property rsskin()
        Get
            rsskin = ASPX_Inc_ConfigSetting.rsskin
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.rsskin = value
        End Set
    End Property
    Public Property sqlskin()
        Get
            sqlskin = ASPX_Inc_ConfigSetting.sqlskin
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.sqlskin = value
        End Set
    End Property
    ''' <summary>
    ''' These show_ properties go to ASPX_Inc_ConfigSetting, while the show_ functions higher up go
    ''' to ASPX_Admin_SysCode. A similar name does not mean the same helper.
    ''' </summary>
    Public Property show_indextemplate()
        Get
            show_indextemplate = ASPX_Inc_ConfigSetting.show_indextemplate
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.show_indextemplate = value
        End Set
    End Property
    Public Property show_cssjs()
        Get
            show_cssjs = ASPX_Inc_ConfigSetting.show_cssjs
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.show_cssjs = value
        End Set
    End Property
    Public Property show_header()
        Get
            show_header = ASPX_Inc_ConfigSetting.show_header
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.show_header = value
        End Set
    End Property
    Public Property show_bottom()
        Get
            show_bottom = ASPX_Inc_ConfigSetting.show_bottom
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.show_bottom = value
        End Set
    End Property
    Public Property show_searchtemplate()
        Get
            show_searchtemplate = ASPX_Inc_ConfigSetting.show_searchtemplate
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.show_searchtemplate = value
        End Set
    End Property
    Public Property show_sitemaptemplate()
        Get
            show_sitemaptemplate = ASPX_Inc_ConfigSetting.show_sitemaptemplate
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.show_sitemaptemplate = value
        End Set
    End Property
    ''' <summary>
    ''' The last configuration property is forwarded like the rest. Like every instance member here,
    ''' it throws NullReferenceException once Sytavex_Net_UnloadIncludeFiles has set
    ''' ASPX_Inc_ConfigSetting back to Nothing.
    ''' </summary>
    Public Property dataskin()
        Get
            dataskin = ASPX_Inc_ConfigSetting.dataskin
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.dataskin = value
        End Set
    End Property
End Class
