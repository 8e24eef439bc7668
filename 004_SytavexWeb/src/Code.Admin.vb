Imports System.Web
Imports System.Web.HttpContext

''' <summary>
''' Gives admin pages one object for the language helper, the template helper and a set of helpers
''' on the shared host object. Host members are resolved at run time, so a misspelt or missing
''' member only fails when that call runs.
''' </summary>
Public Class _Admin_SysCode
Public Sytavex_Net_Host_Class_Object As Object
Private pageValue1, pageValue2, pageValue3, pageValue4, pageValue5, pageValue6, pageValue7, pageValue8, pageValue9, pageValue10 As Object
Private pageValue11, pageValue12, pageValue13, pageValue14, pageValue15, pageValue16, pageValue17, pageValue18, pageValue19, pageValue20 As Object
Private pageValue21, pageValue22, pageValue23, pageValue24, pageValue25, pageValue26, pageValue27, pageValue28, pageValue29, pageValue30 As Object
Private pageValue31, pageValue32, pageValue33, pageValue34, pageValue35, pageValue36, pageValue37, pageValue38, pageValue39, pageValue40 As Object
Private pageValue41, pageValue42, pageValue43, pageValue44, pageValue45, pageValue46, pageValue47, pageValue48, pageValue49, pageValue50 As Object
Private pageValue51, pageValue52, pageValue53, pageValue54, pageValue55, pageValue56, pageValue57, pageValue58, pageValue59, pageValue60 As Object
Private pageValue61, pageValue62, pageValue63, pageValue64, pageValue65, pageValue66, pageValue67, pageValue68, pageValue69, pageValue70 As Object
Private pageValue71, pageValue72, pageValue73, pageValue74, pageValue75, pageValue76, pageValue77, pageValue78, pageValue79, pageValue80 As Object
Private pageValue81, pageValue82, pageValue83, pageValue84, pageValue85, pageValue86, pageValue87, pageValue88, pageValue89, pageValue90 As Object
Private pageValue91, pageValue92, pageValue93, pageValue94, pageValue95, pageValue96, pageValue97, pageValue98, pageValue99, pageValue100 As Object
Private pageValue101, pageValue102, pageValue103, pageValue104, pageValue105, pageValue106, pageValue107, pageValue108, pageValue109, pageValue110 As Object
Private pageValue111, pageValue112, pageValue113, pageValue114, pageValue115, pageValue116, pageValue117, pageValue118, pageValue119, pageValue120 As Object
Private pageValue121, pageValue122, pageValue123, pageValue124, pageValue125, pageValue126, pageValue127, pageValue128, pageValue129, pageValue130 As Object
Private pageValue131, pageValue132, pageValue133, pageValue134, pageValue135, pageValue136, pageValue137, pageValue138, pageValue139, pageValue140 As Object
Private pageValue141, pageValue142, pageValue143, pageValue144, pageValue145, pageValue146, pageValue147, pageValue148, pageValue149, pageValue150 As Object
Public ASPX_Inc_Language As Sytavex.Web._Inc_Language
Public ASPX_Admin_SysCodeEncode as Sytavex.Web._Admin_SysCodeEncode

''' <summary>
''' These field initializers read HttpContext.Current when the object is built. Building it outside
''' a request throws a NullReferenceException. Session is Nothing when the handler has no session
''' state.
''' </summary>
Private Response as System.Web.HttpResponse = System.Web.HttpContext.Current.Response
Private Request as System.Web.HttpRequest = System.Web.HttpContext.Current.Request
Private Application as System.Web.HttpApplicationState = System.Web.HttpContext.Current.Application
Private Server as System.Web.HttpServerUtility = System.Web.HttpContext.Current.Server
Private Session as System.Web.SessionState.HttpSessionState = System.Web.HttpContext.Current.Session

''' <summary>
''' Set Sytavex_Net_Host_Class_Object before calling this. Each child copies the reference here, so
''' changing it later does not reach the children. Each child gets the host before its own init
''' runs.
''' </summary>
Public Sub Sytavex_Net_InitIncludeFiles()
ASPX_Inc_Language = New Sytavex.Web._Inc_Language()
ASPX_Inc_Language.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
ASPX_Inc_Language.Sytavex_Net_InitIncludeFiles()
ASPX_Admin_SysCodeEncode = New Sytavex.Web._Admin_SysCodeEncode()
ASPX_Admin_SysCodeEncode.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
ASPX_Admin_SysCodeEncode.Sytavex_Net_InitIncludeFiles()
End Sub
''' <summary>
''' Call only after Sytavex_Net_InitIncludeFiles, and only once. The fields are Nothing otherwise,
''' and a second call throws. Every forwarding member below fails after this too.
''' </summary>
Public Sub Sytavex_Net_UnloadIncludeFiles()
ASPX_Inc_Language.Sytavex_Net_UnloadIncludeFiles() : ASPX_Inc_Language = nothing
ASPX_Admin_SysCodeEncode.Sytavex_Net_UnloadIncludeFiles() : ASPX_Admin_SysCodeEncode = nothing
End Sub
    ''' <summary>
    ''' Reads and writes the language helper's value directly, so it needs the helpers to be
    ''' initialised first.
    ''' </summary>
    Public Property SytavexLangText() As Object
        Get
            Return ASPX_Inc_Language.SytavexLangText
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_Language.SytavexLangText = Value
        End Set
    End Property
    ''' <summary>
    ''' The template, catalogue, folder and link lookups below forward unchanged to the template
    ''' helper. Their arguments are ByRef, so a change the helper makes to a ByRef parameter reaches
    ''' the caller's variable.
    ''' </summary>
    Public Function LoadTemplate(ByRef ParentID as Object, ByRef Types as Object) as Object
        LoadTemplate = ASPX_Admin_SysCodeEncode.LoadTemplate(ParentID, Types)
    End Function
    Public Function LoadFName(ByRef ParentID as Object, ByRef Types as Object) as Object
        LoadFName = ASPX_Admin_SysCodeEncode.LoadFName(ParentID, Types)
    End Function
    Public Function LoadAdTemplate(ByRef SID as Object) as Object
        LoadAdTemplate = ASPX_Admin_SysCodeEncode.LoadAdTemplate(SID)
    End Function
    Public Function LoadShowTemplate(ByRef SID as Object) as Object
        LoadShowTemplate = ASPX_Admin_SysCodeEncode.LoadShowTemplate(SID)
    End Function
    Public Function ShowHtml(ByRef cpage as Object) as Object
        ShowHtml = ASPX_Admin_SysCodeEncode.ShowHtml(cpage)
    End Function
    Public Function show_prenextinfo(ByRef parentid as Object, ByRef ID as Object) as Object
        show_prenextinfo = ASPX_Admin_SysCodeEncode.show_prenextinfo(parentid, ID)
    End Function
    Public Function show_prenextpro(ByRef parentid as Object, ByRef ID as Object) as Object
        show_prenextpro = ASPX_Admin_SysCodeEncode.show_prenextpro(parentid, ID)
    End Function
    Public Function makesfntype(ByRef CatalogID as Object) as Object
        makesfntype = ASPX_Admin_SysCodeEncode.makesfntype(CatalogID)
    End Function
    Public Function GetSFName(ByRef CatalogID as Object) as Object
        GetSFName = ASPX_Admin_SysCodeEncode.GetSFName(CatalogID)
    End Function
    Public Function GetLFName(ByRef CatalogID as Object) as Object
        GetLFName = ASPX_Admin_SysCodeEncode.GetLFName(CatalogID)
    End Function
    Public Function GetLinkUrl(ByRef CID as Object) as Object
        GetLinkUrl = ASPX_Admin_SysCodeEncode.GetLinkUrl(CID)
    End Function
    Public Function GetDFName(ByRef CatalogID as Object) as Object
        GetDFName = ASPX_Admin_SysCodeEncode.GetDFName(CatalogID)
    End Function
    Public Function GetFolderName(ByRef ID as Object) as Object
        GetFolderName = ASPX_Admin_SysCodeEncode.GetFolderName(ID)
    End Function
    Public Function GetCatalogName(ByRef ID as Object) as Object
        GetCatalogName = ASPX_Admin_SysCodeEncode.GetCatalogName(ID)
    End Function
    Public Function GetCatalogName2(ByRef ID as Object) as Object
        GetCatalogName2 = ASPX_Admin_SysCodeEncode.GetCatalogName2(ID)
    End Function
    Public Function w(ByRef a as Object, ByRef b as Object) as Object
        w = ASPX_Admin_SysCodeEncode.w(a, b)
    End Function
    ''' <summary>
    ''' From here on, calls go to the host object by late binding. Each needs the host to be
    ''' assigned, or the call throws a NullReferenceException. The host must also expose the named
    ''' member with a matching parameter count.
    ''' </summary>
    Public Function CreateDir(ByRef sPATH as Object) as Object
        CreateDir = Sytavex_Net_Host_Class_Object.ASPX_Admin_Function.CreateDir(sPATH)
        end function
    Public Function CreateFolder(ByRef sPATH as Object) as Object
        CreateFolder = Sytavex_Net_Host_Class_Object.ASPX_Admin_Function.CreateFolder(sPATH)
        end function
    Public Function rannumkey(ByRef digits as Object) as Object
        rannumkey = Sytavex_Net_Host_Class_Object.ASPX_Admin_Function.rannumkey(digits)
        end function
    Public Function FormatDate(ByRef sTime as Object, ByRef Types as Object) as Object
        FormatDate = Sytavex_Net_Host_Class_Object.ASPX_Admin_Function.FormatDate(sTime, Types)
        end function
    Public Function gotTopic(ByRef Sytavex_Net_Str as Object, ByRef strlen as Object) as Object
        gotTopic = Sytavex_Net_Host_Class_Object.ASPX_Admin_Function.gotTopic(Sytavex_Net_Str, strlen)
        end function
    Public Function GetContent(ByRef Sytavex_Net_Str as Object, ByRef start as Object, ByRef last as Object, ByRef n as Object) as Object
        GetContent = Sytavex_Net_Host_Class_Object.ASPX_Admin_Function.GetContent(Sytavex_Net_Str, start, last, n)
        end function
    Public Function addzero(ByRef ID as Object) as Object
        addzero = Sytavex_Net_Host_Class_Object.ASPX_Admin_Function.addzero(ID)
        end function
    Public Function MD5(ByRef sMessage as Object, ByRef stype as Object) as Object
        MD5 = Sytavex_Net_Host_Class_Object.ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
        end function
    ''' <summary>
    ''' These three take ByVal, unlike their neighbours. The caller's variables never change
    ''' whatever the host does with the arguments.
    ''' </summary>
    Public Function InStrCheck(ByVal cValue as Object, ByVal iValue as Object) as Object
        InStrCheck = Sytavex_Net_Host_Class_Object.ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
        end function
    Public Function CheckNull(ByVal sValue as Object, ByVal cValue as Object) as Object
        CheckNull = Sytavex_Net_Host_Class_Object.ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
        end function
    Public Function TitleSignIcon(ByVal tValue as Object) as Object
        TitleSignIcon = Sytavex_Net_Host_Class_Object.ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
        end function
    Public Function IsNewIcon(ByRef sTime as Object, ByRef sShow as Object, ByRef sDay as Object) as Object
        IsNewIcon = Sytavex_Net_Host_Class_Object.ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
        end function

    Public Sub runsub(ByRef label as Object, ByRef pagelabel as Object)
    End Sub
    Public Function CreatHtmlC(ByRef ID as Object) as Object
        CreatHtmlC = ""
    End Function
    Public Function CreatHtmlCS(ByRef CID as Object) as Object
        CreatHtmlCS = ""
    End Function
    Public Function CreatHtmlS(ByRef ID as Object) as Object
        CreatHtmlS = ""
    End Function
    Public Function CreatHtmlL(ByRef ParentID as Object, ByRef DataTable as Object, ByRef PerPage as Object) as Object
        CreatHtmlL = ""
    End Function
    Public Function CreatHtmlPC(ByRef ID as Object) as Object
        CreatHtmlPC = ""
    End Function
    Public Function CreatHtmlDownC(ByRef ID as Object) as Object
        CreatHtmlDownC = ""
    End Function
    Public Function CreatHtmlDownL(ByRef ParentID as Object) as Object
        CreatHtmlDownL = ""
    End Function
    Public Function CreatHtmlProC(ByRef ID as Object) as Object
        CreatHtmlProC = ""
    End Function
    Public Function CreatHtmlProL(ByRef ParentID as Object) as Object
        CreatHtmlProL = ""
    End Function
    Public Function CreatHtmlShopC(ByRef ID as Object) as Object
        CreatHtmlShopC = ""
    End Function
    Public Function CreatHtmlShopL(ByRef ParentID as Object) as Object
        CreatHtmlShopL = ""
    End Function
    Public Function CreatHtmlJobC(ByRef ID as Object) as Object
        CreatHtmlJobC = ""
    End Function
    Public Function CreatHtmlJobL() as Object
        CreatHtmlJobL = ""
    End Function
    Public Function CreatHtmlPicL(ByRef ParentID as Object) as Object
        CreatHtmlPicL = ""
    End Function
    Public Function LoadIndexTemplate() as Object
        LoadIndexTemplate = ""
    End Function
    Public Function LoadSearchTemplate() as Object
        LoadSearchTemplate = ""
    End Function
    Public Function LoadSitemapTemplate() as Object
        LoadSitemapTemplate = ""
    End Function
    Public Function makefndiy(ByRef fstr as Object, ByRef catalogid as Object) as Object
        makefndiy = ""
    End Function
    Public Function makefntype(ByRef datestr as Object, ByRef types as Object, ByRef catalogid as Object, ByRef ID as Object) as Object
        makefntype = ""
    End Function
    Public Function Keyword(ByRef Sytavex_Net_Str as Object) as Object
        Keyword = ""
    End Function
    Public Function AddToDic(ByRef reg as Object, ByRef Key as Object, ByRef Index as Object, ByRef Sytavex_Net_Str as Object, ByRef dic as Object) as Object
        AddToDic = ""
    End Function
    Public Function GetExtName(ByRef SetName as Object) as Object
        GetExtName = ""
    End Function
    Public Function ReplaceBadChar(ByRef strChar as Object) as Object
        ReplaceBadChar = ""
    End Function
    Public Function show_nav(ByRef menuid as Object) as Object
        show_nav = ""
    End Function
    Public Function show_subnav(ByRef topid as Object, ByRef curid as Object, ByRef rnum as Object) as Object
        show_subnav = ""
    End Function
    Public Function show_sitemap() as Object
        show_sitemap = ""
    End Function
    Public Function show_ad(ByRef aid as Object) as Object
        show_ad = ""
    End Function
    Public Function show_vote(ByRef vid as Object, ByRef vstyle as Object) as Object
        show_vote = ""
    End Function
    Public Function show_link(ByRef cid as Object, ByRef n as Object, ByRef showid as Object) as Object
        show_link = ""
    End Function
    Public Function show_feedback(ByRef id as Object, ByRef linkurl as Object) as Object
        show_feedback = ""
    End Function
    Public Function show_maillist() as Object
        show_maillist = ""
    End Function
    Public Function show_applyjob() as Object
        show_applyjob = ""
    End Function
    Public Function show_skinlist() as Object
        show_skinlist = ""
    End Function
    Public Function show_loginbox(ByRef styleid as Object) as Object
        show_loginbox = ""
    End Function
    Public Function show_search(ByRef styleid as Object, ByRef pid as Object) as Object
        show_search = ""
    End Function
    Public Function show_listinfo(ByRef parentid as Object, ByRef strlen as Object, ByRef timeshow as Object, ByRef ispic as Object, ByRef listpage as Object) as Object
        show_listinfo = ""
    End Function
    Public Function show_listpic(ByRef parentid as Object, ByRef listpage as Object) as Object
        show_listpic = ""
    End Function
    Public Function show_listpro(ByRef parentid as Object, ByRef showwhat as Object, ByRef listpage as Object) as Object
        show_listpro = ""
    End Function
    Public Function show_listshop(ByRef parentid as Object, ByRef showwhat as Object, ByRef listpage as Object) as Object
        show_listshop = ""
    End Function
    Public Function show_listdown(ByRef parentid as Object, ByRef listpage as Object) as Object
        show_listdown = ""
    End Function
    Public Function show_listjob(ByRef listpage as Object) as Object
        show_listjob = ""
    End Function
    Public Function show_topinfo(ByRef topid as Object, ByRef parentid as Object, ByRef sid as Object, ByRef n as Object, ByRef strlen as Object, ByRef timeshow as Object, ByRef ispic as Object, ByRef showid as Object) as Object
        show_topinfo = ""
    End Function
    Public Function show_toppic(ByRef topid as Object, ByRef parentid as Object, ByRef sid as Object, ByRef n as Object, ByRef showid as Object) as Object
        show_toppic = ""
    End Function
    Public Function show_toppro(ByRef topid as Object, ByRef parentid as Object, ByRef sid as Object, ByRef n as Object, ByRef showwhat as Object, ByRef showid as Object) as Object
        show_toppro = ""
    End Function
    Public Function show_topshop(ByRef topid as Object, ByRef parentid as Object, ByRef sid as Object, ByRef n as Object, ByRef showwhat as Object, ByRef showid as Object) as Object
        show_topshop = ""
    End Function
    Public Function show_topdown(ByRef topid as Object, ByRef parentid as Object, ByRef sid as Object, ByRef n as Object) as Object
        show_topdown = ""
    End Function
    Public Function show_topjob(ByRef n as Object, ByRef timeshow as Object) as Object
        show_topjob = ""
    End Function
    Public Function show_extclass(ByRef classid as Object) as Object
        show_extclass = ""
    End Function
    Public Function show_productclass(ByRef topid as Object, ByRef styleid as Object, ByRef rnum as Object) as Object
        show_productclass = ""
    End Function
    Public Function show_proimage(ByRef pid as Object, ByRef sid as Object) as Object
        show_proimage = ""
    End Function
    Public Function show_proslider(ByRef topid as Object, ByRef parentid as Object, ByRef sid as Object, ByRef n as Object) as Object
        show_proslider = ""
    End Function
    Public Function show_text(ByRef contentid as Object) as Object
        show_text = ""
    End Function
    Public Function showstarsign(ByRef fillstr as Object, ByRef curfillstr as Object) as Object
        showstarsign = ""
    End Function
End Class
