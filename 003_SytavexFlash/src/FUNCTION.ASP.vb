Option Explicit On
Option Strict Off
Imports System.Web
Imports Scripting
Imports System.Web.UI

Imports System.Security.Cryptography
Partial Public Class _System_CheckAdmin

#Region "声明变量"
    Public Flash_Host_Class_Object As Object


    Dim g_Application As System.Web.HttpApplicationState
    Dim g_Request As System.Web.HttpRequest
    Dim g_Response As System.Web.HttpResponse
    Dim g_Server As System.Web.HttpServerUtility
    Dim g_Session As System.Web.SessionState.HttpSessionState
#End Region


    Public Sub Flash_InitIncludeFiles()
    End Sub
    Public Sub Flash_UnloadIncludeFiles()
        If Not ASPX_Include_ConnSiteData Is Nothing Then
            ASPX_Include_ConnSiteData.Flash_UnloadIncludeFiles()
            ASPX_Include_ConnSiteData = Nothing
        End If
    End Sub

    Sub New()
        g_Response = HttpContext.Current.Response
        g_Request = HttpContext.Current.Request
        g_Application = HttpContext.Current.Application
        g_Server = HttpContext.Current.Server
        g_Session = HttpContext.Current.Session

    End Sub


#Region "私有变量"
    Private CompanyAdminName
    Private CompanyAdminPurview
    Private CompanyLoginSystem
    Private CompanyAdminLoginCode
    Private CompanyAdminLoginIP
    Private SiteManageCode
    Private EnableSiteManageCode
    Private CompanyAdminInfo
#End Region
#Region "数据库连接"
    '组件名前缀: SysCat & "Recordset" 即 _Inc_Const.CE_RS
    Private ReadOnly Property SysCat()
        Get
            SysCat = Left(Sytavex.Web._Inc_Const.CE_Conn, InStr(Sytavex.Web._Inc_Const.CE_Conn, "."))
        End Get
    End Property
    Private ASPX_Include_ConnSiteData As _Include_ConnSiteData
    '网站数据库连接, 第一次用到时经 _Include_ConnSiteData 打开
    Public ReadOnly Property MainConn()
        Get
            If ASPX_Include_ConnSiteData Is Nothing Then
                ASPX_Include_ConnSiteData = New _Include_ConnSiteData()
                ASPX_Include_ConnSiteData.Flash_Host_Class_Object = Flash_Host_Class_Object
                ASPX_Include_ConnSiteData.Flash_InitIncludeFiles()
                ASPX_Include_ConnSiteData.Flash_Page_Init()
            End If
            MainConn = ASPX_Include_ConnSiteData.Conn
        End Get
    End Property
#End Region
#Region "管理员登录验证"
    '后台页面的登录验证: Cookies FlashAdmin 中的管理员名与登录码须与 FlashCompanyAdmin 中该管理员登录时记下的
    '登录码及 IP 相符, 否则转到登录页; 通过后把管理员信息交给主页面
    Public Sub Flash_Page_Init()
        Dim Cookie, LoginCode
        Cookie = g_Request.Cookies("FlashAdmin")
        If Cookie Is Nothing Then Call GoLogin()
        CompanyAdminName = Cookie("CompanyAdminName") & ""
        LoginCode = Cookie("LoginCode") & ""
        If CompanyAdminName = "" Or LoginCode = "" Then Call GoLogin()
        Call GetAdminlogInfo()
        If CompanyAdminLoginCode & "" <> LoginCode Or CompanyAdminLoginIP & "" <> g_Request.UserHostAddress Then Call GoLogin()
        Flash_Host_Class_Object.CompanyAdminName = CompanyAdminName
        Flash_Host_Class_Object.CompanyAdminPurview = CompanyAdminPurview
        Flash_Host_Class_Object.CompanyLoginSystem = CompanyLoginSystem
        Flash_Host_Class_Object.CompanyAdminLoginCode = CompanyAdminLoginCode
        Flash_Host_Class_Object.CompanyAdminLoginIP = CompanyAdminLoginIP
        Flash_Host_Class_Object.EnableSiteManageCode = EnableSiteManageCode
        Flash_Host_Class_Object.SiteManageCode = SiteManageCode
    End Sub
    '未登录或登录已失效: 提示后转到登录页, 结束页面
    Private Sub GoLogin()
        Call New Sytavex.Web._Function().ReturnMsgBox("Please sign in first.", "/System/Admin_Login.aspx")
    End Sub
#End Region
#Region "接收管理员登录信息"
    Private Sub GetAdminlogInfo()

        On Error Resume Next
        Dim RsSysObj
        RsSysObj = CreateObject(SysCat & "Recordset")
        RsSysObj.Open("Select CompanyAdminName,CompanyAdminPurview,CompanyLoginSystem,CompanyAdminLoginCode,CompanyAdminLoginIP,SiteManageCode From FlashCompanyAdmin Where CompanyAdminName='" & Replace(Trim(CompanyAdminName), "'", "''") & "'", MainConn, 0, 1)
        If Err.Number = 0 Then
            If Not RsSysObj.Eof Then
                CompanyAdminPurview = RsSysObj("CompanyAdminPurview")
                CompanyLoginSystem = RsSysObj("CompanyLoginSystem")
                CompanyAdminLoginCode = RsSysObj("CompanyAdminLoginCode")
                CompanyAdminLoginIP = RsSysObj("CompanyAdminLoginIP")
                SiteManageCode = RsSysObj("SiteManageCode")
                RsSysObj.Close()
                If IsEnableSiteManageCode = True Then
                    If SiteManageCode = False Then
                        Call ShowErr("网站管理密码设置不正确，无法进行该操作！")
                    End If
                End If
            Else
                RsSysObj.Close()
                Call ShowErr("后台用户名字不存在，可能您的帐号资料在被访问期间遭到删除！")
            End If
        Else
            RsSysObj = Nothing
            Call ShowErr("查询用户帐号时遇到错误！")
        End If
        RsSysObj = Nothing
    End Sub
#End Region
#Region "是否启动网站管理密码"
    Private Function IsEnableSiteManageCode()
        If EnableSiteManageCode = "" Then EnableSiteManageCode = False
        IsEnableSiteManageCode = False
    End Function
#End Region
#Region "输出错误信息"
    Private Sub ShowErr(str)
        g_Response.Write(Replace(Replace(str, vbTab, "&nbsp;&nbsp;&nbsp;&nbsp;"), vbCrLf, "<br>") & vbCrLf)
        g_Response.End()
    End Sub
#End Region
#Region "是否为数字编号"
    Function CheckID(data)
        If Not IsNumeric(data) Then
            CheckID = "0"
        Else
            CheckID = Fix(data)
        End If
    End Function
#End Region
#Region "关闭数据库资源文件"
    Function CloseDB(DbTable)
        On Error Resume Next
        DbTable.close()
        Err.Clear()
    End Function
#End Region

#Region "对数据文件中的非法字符过滤"
    Public Function InStrX(str)
        Dim Parameters
        If Not image(str) Then
            InStrX = "0"
        End If
        Parameters = New String() {"'"}
        Dim sTmp As String
        sTmp = LCase(str)
        Dim I As Integer
        For I = 0 To UBound(Parameters)
            If InStr(sTmp, Parameters(I)) > 0 Then
                InStrX = "0"
            End If
        Next I

    End Function
#End Region
#Region "是否为图片文件名"
    Public Function image(str)
        image = System.Text.RegularExpressions.Regex.IsMatch(str & "", "\.(jpg|jpeg|gif|png|bmp)$", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
    End Function
#End Region
#Region "去掉可用于注入或脚本的字符"
    Public Function ReplaceBadChar(ByRef strChar)
        ReplaceBadChar = New Sytavex.Web._Admin_Function().ReplaceBadChar(strChar)
    End Function
#End Region
#Region "对文件中的小于号和大于号过滤"
    Public Function InStrXSS(sInput)
        sInput = Replace(sInput, ">", "&gt;")
        sInput = Replace(sInput, "<", "&lt;")
        InStrXSS = sInput
    End Function
#End Region
#Region "过滤信息"
    Function CareXSS(str)
        str = Replace(str, "<", "&lt;")
        str = Replace(str, ">", "&gt;")
        str = Replace(str, "'", "&squot;")
        CareXSS = str
    End Function
#End Region

#Region "过滤脚本"
    Function AntiJS(ByVal TmpStr)
        AntiJS = TmpStr
    End Function
#End Region
End Class
