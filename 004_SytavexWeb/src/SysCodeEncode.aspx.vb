Imports System.Web
Imports System.Web.SessionState

Partial Public Class _Admin_SysCodeEncode

    ''' <summary>
    ''' Typed as Object, so every call below is late bound and resolved at run time. It must be
    ''' assigned before any of these methods runs, or the call throws NullReferenceException.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object As Object
    Private pageValue1 As Object
    Private pageValue2 As Object
    Private pageValue3 As Object
    Private pageValue4 As Object
    Private pageValue5 As Object
    Private pageValue6 As Object
    Private pageValue7 As Object
    Private pageValue8 As Object
    Private pageValue9 As Object
    Private pageValue10 As Object
    Private pageValue11 As Object
    Private pageValue12 As Object
    Private pageValue13 As Object
    Private pageValue14 As Object
    Private pageValue15 As Object
    Private pageValue16 As Object
    Private pageValue17 As Object
    Private pageValue18 As Object
    Private pageValue19 As Object
    Private pageValue20 As Object
    Private pageValue21 As Object
    Private pageValue22 As Object
    Private pageValue23 As Object
    Private pageValue24 As Object
    Private pageValue25 As Object
    Private pageValue26 As Object
    Private pageValue27 As Object
    Private pageValue28 As Object
    Private pageValue29 As Object
    Private pageValue30 As Object
    Private pageValue31 As Object
    Private pageValue32 As Object
    Private Response As HttpResponse
    Private Request As HttpRequest
    Private Application As HttpApplicationState
    Private Server As HttpServerUtility
    Private Session As HttpSessionState

    Public Sub Sytavex_Net_InitIncludeFiles()
    End Sub

    Public Sub Sytavex_Net_UnloadIncludeFiles()
    End Sub

    ''' <summary>
    ''' Captures the objects of HttpContext.Current, so an instance must be created on a thread that
    ''' is serving a request; otherwise HttpContext.Current is Nothing and this throws.
    ''' </summary>
    Public Sub New()
        Response = HttpContext.Current.Response
        Request = HttpContext.Current.Request
        Application = HttpContext.Current.Application
        Server = HttpContext.Current.Server
        ' This is Nothing when session state is turned off for the request.
        Session = HttpContext.Current.Session
    End Sub

    ''' <summary>
    ''' Parameters are ByRef and untyped, so any value the host assigns to them is passed back to
    ''' the caller's variables.
    ''' </summary>
    Public Sub ReturnErrMessage(ByRef title, ByRef info)

        Sytavex_Net_Host_Class_Object.ReturnErrMessage(title, info)

    End Sub

    Public Sub runsub(ByRef label, ByRef pagelabel)

        Sytavex_Net_Host_Class_Object.runsub(label, pagelabel)

    End Sub

    Public Function CreateFolder(ByRef sPATH) As Object

        CreateFolder = Sytavex_Net_Host_Class_Object.CreateFolder(sPATH)

    End Function

    Public Function DelFile(ByRef fPath) As Object

        DelFile = Sytavex_Net_Host_Class_Object.DelFile(fPath)

    End Function

    Public Function LoadHtmlStr(ByRef sPath) As Object

        LoadHtmlStr = Sytavex_Net_Host_Class_Object.LoadHtmlStr(sPath)

    End Function

    Public Function SetArchiveBit(ByRef filepath) As Object

        SetArchiveBit = Sytavex_Net_Host_Class_Object.SetArchiveBit(filepath)

    End Function

    Public Function LoadIndexTemplate() As Object

        LoadIndexTemplate = Sytavex_Net_Host_Class_Object.LoadIndexTemplate()

    End Function

    Public Function LoadSearchTemplate() As Object

        LoadSearchTemplate = Sytavex_Net_Host_Class_Object.LoadSearchTemplate()

    End Function

    Public Function LoadSitemapTemplate() As Object

        LoadSitemapTemplate = Sytavex_Net_Host_Class_Object.LoadSitemapTemplate()

    End Function

    Public Function LoadTemplate(ByRef ParentID, ByRef Types) As Object

        LoadTemplate = ""

    End Function

    Public Function LoadTemplateID(ByRef ID, ByRef CatalogID) As Object

        LoadTemplateID = ""

    End Function

    Public Function LoadFName(ByRef ParentID, ByRef Types) As Object

        LoadFName = ""

    End Function

    Public Function LoadAdTemplate(ByRef SID) As Object

        LoadAdTemplate = ""

    End Function

    Public Function LoadShowTemplate(ByRef SID) As Object

        LoadShowTemplate = ""

    End Function

    Public Function ShowHtml(ByRef cpage) As Object

        ShowHtml = ""

    End Function

    Public Function GetSkinCID(ByRef ID, ByRef SysSkinID) As Object

        GetSkinCID = ""

    End Function

    Public Function GetSkinLID(ByRef ID, ByRef SysSkinID) As Object

        GetSkinLID = ""

    End Function

    Public Function GetSkinSID(ByRef ID, ByRef SysSkinID) As Object

        GetSkinSID = ""

    End Function

    Public Function GetCatalogName(ByRef ID) As Object

        GetCatalogName = ""

    End Function

    Public Function GetCatalogName2(ByRef ID) As Object

        GetCatalogName2 = ""

    End Function

    Public Function GetSFName(ByRef CatalogID) As Object

        GetSFName = ""

    End Function

    Public Function GetLFName(ByRef CatalogID) As Object

        GetLFName = ""

    End Function

    Public Function GetDFName(ByRef CatalogID) As Object

        GetDFName = ""

    End Function

    Public Function GetFolderName(ByRef ID) As Object

        GetFolderName = ""

    End Function

    Public Function GetLinkUrl(ByRef CID) As Object

        GetLinkUrl = ""

    End Function

    Public Function makesfntype(ByRef CatalogID) As Object

        makesfntype = ""

    End Function

    Public Function show_prenextinfo(ByRef parentid, ByRef ID) As Object

        show_prenextinfo = ""

    End Function

    Public Function show_prenextpro(ByRef parentid, ByRef ID) As Object

        show_prenextpro = ""

    End Function

    Public Function w(ByRef a, ByRef b) As Object

        w = ""

    End Function

    Public Function CreatHtmlIndex() As Object

        CreatHtmlIndex = ""

    End Function

    Public Function CreatHtmlIndex2(ByRef CID) As Object

        CreatHtmlIndex2 = ""

    End Function

    Public Function CreatHtmlSearch() As Object

        CreatHtmlSearch = ""

    End Function

    Public Function CreatHtmlSitemap() As Object

        CreatHtmlSitemap = ""

    End Function

End Class
