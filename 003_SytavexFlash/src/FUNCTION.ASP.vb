Option Explicit On
Option Strict Off
Imports System.Web
Imports Scripting
Imports System.Web.UI

Imports System.Security.Cryptography
Partial Public Class _System_CheckAdmin

#Region "声明变量"
    ''' <summary>
    ''' Host page object, used late-bound: Flash_Page_Init copies the signed-in administrator's
    ''' fields onto it, SiteData hands it to the connection module, and its Flash_UnloadIncludeFiles
    ''' is called before each message box.
    ''' </summary>
    Public Flash_Host_Class_Object As Object


    ''' <summary>
    ''' Request objects are taken from HttpContext.Current in the constructor, so this class can
    ''' only be built while a request is being handled.
    ''' </summary>
    Dim g_Application As System.Web.HttpApplicationState
    Dim g_Request As System.Web.HttpRequest
    Dim g_Response As System.Web.HttpResponse
    Dim g_Server As System.Web.HttpServerUtility
    Dim g_Session As System.Web.SessionState.HttpSessionState
#End Region


    Public Sub Flash_InitIncludeFiles()
    End Sub
    ''' <summary>
    ''' Releases the connection module and clears the field, so a later SiteData access builds and
    ''' initialises a new one.
    ''' </summary>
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
    ''' <summary>
    ''' Filled from the FlashCompanyAdmin row by GetAdminlogInfo, except CompanyAdminName, which
    ''' comes from the cookie; EnableSiteManageCode is only ever set inside IsEnableSiteManageCode.
    ''' </summary>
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
            ' Takes CE_Conn up to and including its first dot, so a value such as
            ' "ADODB.Connection" gives "ADODB."; with no dot InStr returns 0 and the prefix is
            ' empty.
            SysCat = Left(Sytavex.Web._Inc_Const.CE_Conn, InStr(Sytavex.Web._Inc_Const.CE_Conn, "."))
        End Get
    End Property
    Private ASPX_Include_ConnSiteData As _Include_ConnSiteData
    '网站数据库连接, 第一次用到时经 _Include_ConnSiteData 打开
    Public ReadOnly Property MainConn()
        Get
            ' Reading MainConn creates the connection module on first use through SiteData.
            MainConn = SiteData.Conn
        End Get
    End Property
    '连接模块(参数查询及树形表的各项操作), 第一次用到时建立
    Private ReadOnly Property SiteData() As _Include_ConnSiteData
        Get
            ' The host object is assigned before Flash_InitIncludeFiles and Flash_Page_Init run,
            ' so the module's own initialisation can already reach it.
            If ASPX_Include_ConnSiteData Is Nothing Then
                ASPX_Include_ConnSiteData = New _Include_ConnSiteData()
                ASPX_Include_ConnSiteData.Flash_Host_Class_Object = Flash_Host_Class_Object
                ASPX_Include_ConnSiteData.Flash_InitIncludeFiles()
                ASPX_Include_ConnSiteData.Flash_Page_Init()
            End If
            SiteData = ASPX_Include_ConnSiteData
        End Get
    End Property
#End Region
#Region "管理员登录验证"
    '后台页面的登录验证: Cookies FlashAdmin 中的管理员名与登录码须与 FlashCompanyAdmin 中该管理员登录时记下的
    '登录码及 IP 相符, 否则转到登录页; 通过后把管理员信息交给主页面
    Public Sub Flash_Page_Init()
        ' Order matters here: the cookie name must be read before GetAdminlogInfo, which looks up
        ' that name, and the stored code and IP are compared only after that lookup.
        Dim Cookie, LoginCode
        Cookie = g_Request.Cookies("FlashAdmin")
        If Cookie Is Nothing Then Call GoLogin()
        CompanyAdminName = Cookie("CompanyAdminName") & ""
        LoginCode = Cookie("LoginCode") & ""
        If CompanyAdminName = "" Or LoginCode = "" Then Call GoLogin()
        Call GetAdminlogInfo()
        ' Appending "" turns Null database values into empty strings, so the comparison is always
        ' string to string; both the login code and the client address must match the stored ones.
        If CompanyAdminLoginCode & "" <> LoginCode Or CompanyAdminLoginIP & "" <> g_Request.UserHostAddress Then Call GoLogin()
        ' The host only receives these values after every check above, so pages read the
        ' administrator's rights and codes from the host object.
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
#Region "取一行"
    '查得的一行(记录集 rs): 无此行时关闭 rs, 提示 Message 后转到 Url, 结束页面
    Public Function FoundOrBack(ByVal rs, ByVal Message, ByVal Url)
        ' On an empty result the recordset is closed and the host's includes are unloaded before
        ' the message; otherwise the same recordset is returned so the caller can read it
        ' directly.
        If rs.EOF Then
            rs.Close()
            Flash_Host_Class_Object.Flash_UnloadIncludeFiles()
            Call New Sytavex.Web._Function().ReturnMsgBox(Message, Url)
        End If
        FoundOrBack = rs
    End Function
#End Region
#Region "分类树页面"
    '新闻、图片、视频分类页: 无 Flash_Action 时列出分类树及添加表单; Edit 为修改表单; Save 保存(添加时按上级分类记下 SortPath); Del 删除分类及其下级
    'Table 为分类表, PageUrl 为该页地址, Noun 为所分的内容(小写, 如 news)
    Public Sub SortPage(ByVal Table, ByVal PageUrl, ByVal Noun)
        ' Table and PageUrl are concatenated straight into SQL and HTML, so callers pass fixed
        ' values; only SortName, ID and ParentID reach the database as parameters.
        Dim Data As _Include_ConnSiteData, rs, Flash_Action, ID, ParentID, SortName, SortPath, Depth, Options
        Data = SiteData
        Flash_Action = g_Request("Flash_Action") & ""
        ' Val gives 0 for a missing or non-numeric ID, and ID 0 on Save means add a new sort.
        ID = Val(g_Request("ID") & "")
        Select Case Flash_Action
            Case "Save"
                SortName = Trim(g_Request.Form("SortName") & "")
                If SortName = "" Then
                    Flash_Host_Class_Object.Flash_UnloadIncludeFiles()
                    Call New Sytavex.Web._Function().ReturnMsgBox("Enter the sort name.", "")
                End If
                If ID = 0 Then
                    ParentID = Val(g_Request.Form("ParentID") & "")
                    ' The parent's path is fetched first and stored in the inserted row;
                    ' SetNewSortPath is then called with that same path once the row exists.
                    SortPath = Data.ParentSortPath(Table, ParentID)
                    Data.Query("insert into " & Table & " (SortName,ParentID,SortPath) values (?,?,?)", SortName, ParentID, SortPath)
                    Data.SetNewSortPath(Table, SortPath)
                Else
                    ' Editing changes only the name; ParentID and SortPath are left as they are,
                    ' so a sort cannot be moved to another parent here.
                    Data.Query("update " & Table & " set SortName=? where ID=?", SortName, ID)
                End If
                Flash_Host_Class_Object.Flash_UnloadIncludeFiles()
                Call New Sytavex.Web._Function().ReturnMsgBox("Saved.", PageUrl)
            Case "Del"
                Data.DeleteTree(Table, ID)
                Flash_Host_Class_Object.Flash_UnloadIncludeFiles()
                Call New Sytavex.Web._Function().ReturnMsgBox("Deleted.", PageUrl)
        End Select
        g_Response.Write("<html><head>" & _Include_Const.Charsetutf8 & "<title>" & StrConv(Noun, VbStrConv.ProperCase) & " sorts</title></head><body>")
        If Flash_Action = "Edit" Then
            rs = FoundOrBack(Data.Query("select * from " & Table & " where ID=?", ID), "There is no such sort.", PageUrl)
            g_Response.Write("<h3>Edit the " & Noun & " sort</h3><form method=""post"" action=""" & PageUrl & "?Flash_Action=Save&amp;ID=" & ID & """>")
            g_Response.Write("<p>Name: <input type=""text"" name=""SortName"" value=""" & g_Server.HtmlEncode(rs("SortName") & "") & """ /> <input type=""submit"" value=""Save"" /></p></form>")
            rs.Close()
        Else
            g_Response.Write("<h3>" & StrConv(Noun, VbStrConv.ProperCase) & " sorts</h3><table border=""1""><tr><th>ID</th><th>Name</th><th></th></tr>")
            Options = ""
            rs = Data.Query("select * from " & Table & " order by SortPath")
            Do While Not rs.EOF
                ' Depth counts commas in the path minus two. For example, a path like ",3,7,"
                ' splits into 4 parts, UBound is 3, depth is 1, and the name gets two dashes. A
                ' path with fewer than two commas gives a negative count, which New String
                ' rejects.
                Depth = UBound(Split(rs("SortPath") & "", ",")) - 2
                g_Response.Write("<tr><td>" & rs("ID") & "</td><td>" & New String("-"c, 2 * Depth) & g_Server.HtmlEncode(rs("SortName") & "") & "</td><td><a href=""" & PageUrl & "?Flash_Action=Edit&amp;ID=" & rs("ID") & """>Edit</a> <a href=""" & PageUrl & "?Flash_Action=Del&amp;ID=" & rs("ID") & """ onclick=""return confirm('Delete this sort and its sub-sorts?');"">Delete</a></td></tr>")
                ' Built in the same pass as the table, so the parent drop-down lists sorts in the
                ' same SortPath order and with the same indent.
                Options = Options & "<option value=""" & rs("ID") & """>" & New String("-"c, 2 * Depth) & g_Server.HtmlEncode(rs("SortName") & "") & "</option>"
                rs.MoveNext()
            Loop
            rs.Close()
            g_Response.Write("</table><h3>New " & Noun & " sort</h3><form method=""post"" action=""" & PageUrl & "?Flash_Action=Save&amp;ID=0"">")
            g_Response.Write("<p>Name: <input type=""text"" name=""SortName"" /> Under: <select name=""ParentID""><option value=""0"">(top level)</option>" & Options & "</select> <input type=""submit"" value=""Add"" /></p></form>")
        End If
        g_Response.Write("</body></html>")
    End Sub
#End Region
#Region "内容列表页面"
    '新闻、图片列表: 按关键字(名称)及分类(含下级分类)筛选, 每条可修改、删除
    'Kind 为 News 或 Image: 表 SytaVex_<Kind>, 其分类表 SytaVex_<Kind>Sort, 名称列 <Kind>Name, 页面 /System/<Kind>List.aspx 与 <Kind>Edit.aspx;
    'Title 为页面标题, AddText 为添加链接的文字
    Public Sub ContentList(ByVal Kind, ByVal Title, ByVal AddText)
        Dim Data As _Include_ConnSiteData, rs, Keyword, SortID, SortPath, Options, EditUrl
        Data = SiteData
        ' Both the add link (no ID) and each row's Edit and Delete links point at this page;
        ' Delete adds Result=Del.
        EditUrl = "/System/" & Kind & "Edit.aspx"
        Keyword = Trim(g_Request("Keyword") & "")
        SortID = Val(g_Request("SortID") & "")
        SortPath = ""
        ' SortPath starts empty and is passed to SortOptions along with the chosen SortID; the
        ' filter below uses whatever SortPath holds after that call.
        Options = Data.SortOptions("SytaVex_" & Kind & "Sort", "SortName", SortID, SortPath)
        g_Response.Write("<html><head>" & _Include_Const.Charsetutf8 & "<title>" & Title & "</title></head><body><h3>" & Title & "</h3>")
        g_Response.Write("<form method=""get"" action=""/System/" & Kind & "List.aspx"">Word: <input type=""text"" name=""Keyword"" value=""" & g_Server.HtmlEncode(Keyword) & """ /> Sort: <select name=""SortID""><option value=""0"">(all)</option>" & Options & "</select> <input type=""submit"" value=""Find"" /> <a href=""" & EditUrl & """>" & AddText & "</a></form>")
        g_Response.Write("<table border=""1""><tr><th>ID</th><th>Title</th><th>Sort</th><th>Added</th><th></th></tr>")
        ' Each filter is a pair of parameters. An empty Keyword makes "?=''" true and turns off
        ' the name filter, and an empty SortPath turns off the sort filter. A prefix LIKE on
        ' SortPath also matches items in sub-sorts. Kind is placed into table and column names
        ' directly.
        rs = Data.Query("select n.ID,n." & Kind & "Name,n.AddTime,s.SortName from SytaVex_" & Kind & " n left join SytaVex_" & Kind & "Sort s on n.SortID=s.ID where (?='' or n." & Kind & "Name like ?) and (?='' or n.SortPath like ?) order by n.ID desc", Keyword, "%" & Keyword & "%", SortPath, SortPath & "%")
        Do While Not rs.EOF
            g_Response.Write("<tr><td>" & rs("ID") & "</td><td>" & g_Server.HtmlEncode(rs(Kind & "Name") & "") & "</td><td>" & g_Server.HtmlEncode(rs("SortName") & "") & "</td><td>" & rs("AddTime") & "</td><td><a href=""" & EditUrl & "?ID=" & rs("ID") & """>Edit</a> <a href=""" & EditUrl & "?Result=Del&amp;ID=" & rs("ID") & """ onclick=""return confirm('Delete this " & LCase(Kind) & "?');"">Delete</a></td></tr>")
            rs.MoveNext()
        Loop
        rs.Close()
        g_Response.Write("</table></body></html>")
    End Sub
#End Region
#Region "选取窗口"
    '选取窗口中的树(rs 有 ID、SortName、SortPath, 按 SortPath 排): 每项一个链接, 点后把编号和名称填回打开它的表单(SortID、SortName)并关窗; 读完后关闭 rs
    Public Function SortPicks(ByVal rs)
        ' Uses the same depth formula as SortPage. The clicked link's innerHTML, the HTML-encoded
        ' name, is what goes back into the opener's SortName field.
        Dim Depth
        SortPicks = ""
        Do While Not rs.EOF
            Depth = UBound(Split(rs("SortPath") & "", ",")) - 2
            SortPicks = SortPicks & "<li>" & New String("-"c, 2 * Depth) & "<a href=""#"" onclick=""opener.document.getElementById('SortID').value='" & rs("ID") & "';opener.document.getElementById('SortName').value=this.innerHTML;window.close();return false;"">" & g_Server.HtmlEncode(rs("SortName") & "") & "</a></li>"
            rs.MoveNext()
        Loop
        rs.Close()
    End Function
#End Region
#Region "内容的保存"
    '新闻、图片、视频的保存: 须有标题 Title (否则提示 TitleMessage) 和分类 (SortTable 中的 SortID, 否则提示 Pick a sort.), 不然结束页面; 返回该分类的 SortPath
    Public Function ItemSortPath(ByVal Title, ByVal TitleMessage, ByVal SortTable, ByVal SortID)
        Dim Message
        ' The sort path is looked up before any check; a missing title is reported ahead of a
        ' missing sort, and an empty path counts as no sort.
        ItemSortPath = SiteData.SortPathOf(SortTable, SortID)
        Message = ""
        If Title = "" Then
            Message = TitleMessage
        ElseIf ItemSortPath = "" Then
            Message = "Pick a sort."
        End If
        If Message <> "" Then
            Flash_Host_Class_Object.Flash_UnloadIncludeFiles()
            Call New Sytavex.Web._Function().ReturnMsgBox(Message, "")
        End If
    End Function
#End Region
#Region "接收管理员登录信息"
    Private Sub GetAdminlogInfo()

        ' With errors resumed, a failure in CreateObject or Open only shows up in Err.Number,
        ' which is checked right after the query.
        On Error Resume Next
        Dim RsSysObj
        RsSysObj = CreateObject(SysCat & "Recordset")
        ' The name is trimmed and each single quote doubled so it stays inside the SQL string
        ' literal; the cursor and lock arguments are passed as 0 and 1.
        RsSysObj.Open("Select CompanyAdminName,CompanyAdminPurview,CompanyLoginSystem,CompanyAdminLoginCode,CompanyAdminLoginIP,SiteManageCode From FlashCompanyAdmin Where CompanyAdminName='" & Replace(Trim(CompanyAdminName), "'", "''") & "'", MainConn, 0, 1)
        If Err.Number = 0 Then
            If Not RsSysObj.Eof Then
                CompanyAdminPurview = RsSysObj("CompanyAdminPurview")
                CompanyLoginSystem = RsSysObj("CompanyLoginSystem")
                CompanyAdminLoginCode = RsSysObj("CompanyAdminLoginCode")
                CompanyAdminLoginIP = RsSysObj("CompanyAdminLoginIP")
                SiteManageCode = RsSysObj("SiteManageCode")
                RsSysObj.Close()
                ' The site manage code is checked only when IsEnableSiteManageCode returns True; a
                ' stored value of False then stops the page with a message.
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
        ' An empty setting is replaced by False and stored back, so later calls return False
        ' without testing again.
        If EnableSiteManageCode = "" Then EnableSiteManageCode = False
        IsEnableSiteManageCode = EnableSiteManageCode
    End Function
#End Region
#Region "输出错误信息"
    Private Sub ShowErr(str)
        ' Tabs become four non-breaking spaces and CRLF becomes <br>, then Response.End stops the
        ' rest of the page, including the code after each ShowErr call.
        g_Response.Write(Replace(Replace(str, vbTab, "&nbsp;&nbsp;&nbsp;&nbsp;"), vbCrLf, "<br>") & vbCrLf)
        g_Response.End()
    End Sub
#End Region
#Region "是否为数字编号"
    ''' <summary>
    ''' Non-numeric input gives the string "0"; numeric input is truncated toward zero, so "3.9"
    ''' gives 3 and "-2.5" gives -2.
    ''' </summary>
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
        ' Any error from closing, such as an object that is already closed, is ignored and then
        ' cleared so it does not reach the caller's Err checks.
        On Error Resume Next
        DbTable.close()
        Err.Clear()
    End Function
#End Region

#Region "对数据文件中的非法字符过滤"
    ''' <summary>
    ''' Returns "0" when the name is not an image file name or when it contains an apostrophe.
    ''' </summary>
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
        ' Only the end of the name is tested, case-insensitively: "a.JPG" matches, but "a.jpg.txt"
        ' does not; a Null input becomes "" and does not match.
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
        ' Only angle brackets are encoded, so "<b>" becomes "&lt;b&gt;"; the parameter is ByVal,
        ' so the caller's variable is not changed.
        sInput = Replace(sInput, ">", "&gt;")
        sInput = Replace(sInput, "<", "&lt;")
        InStrXSS = sInput
    End Function
#End Region
#Region "过滤信息"
    Function CareXSS(str)
        ' Like InStrXSS but also turns apostrophes into &#39;, so the result can also be placed
        ' inside single-quoted attributes or script strings.
        str = Replace(str, "<", "&lt;")
        str = Replace(str, ">", "&gt;")
        str = Replace(str, "'", "&#39;")
        CareXSS = str
    End Function
#End Region

#Region "过滤脚本"
    Function AntiJS(ByVal TmpStr)
        AntiJS = TmpStr
    End Function
#End Region
End Class
