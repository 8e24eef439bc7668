' Renders an admin member list page. On load it sets the host field to itself, builds four helper
' objects, then writes a search form, a pager and one page of members as an HTML table directly to
' Response. The keyword and level come from the query string and are bound as ADODB parameters to
' a join of members and levels, newest ID first. The levels table also fills the level drop-down.
' Most other members only forward to those helpers, or to helpers nested inside
' ASPX_Admin_Function, so they work only between Sytavex_Net_InitIncludeFiles and
' Sytavex_Net_UnloadIncludeFiles. The shared read-only properties return fixed values and need no
' helper.
Partial Public Class _Admin_MemberList
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Holds the page itself once Page_Load runs. Each helper is handed this value before its own
    ''' initialisation, so it must be set first.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    ''' <summary>
    ''' Rows per table page. It sets rs.PageSize, caps the row loop and is passed to ShowPage, so
    ''' all three stay consistent when it changes.
    ''' </summary>
    Public Const Max = 12
    ''' <summary>
    ''' Untyped (Object) working fields. The listing keeps its state here: query text, recordsets,
    ''' row counter, current page P, Total and Num.
    ''' </summary>
    Public sql, rs, iii, i, KeyWord, LevelID, rsc, sqlc, P, Total, Num, sqlcon, LevelName, IsSqlDataBase, HttpUrl
    Public SytavexCopyRight, SytavexXMLConfig, DataBaseName, ExtName
    Public SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword
    Public AdminCheckID, AdminCheckUserName, AdminCheckPassWord, AdminCheckIsAdmin, AdminCheckLoginState
    ''' <summary>
    ''' The four helper references are Nothing until Sytavex_Net_InitIncludeFiles runs and again
    ''' after Sytavex_Net_UnloadIncludeFiles. Every forwarding member below dereferences one of
    ''' them.
    ''' </summary>
    Public ASPX_Conn As _Conn
    Public ASPX_Admin_Admin As _Admin_Admin
    Public ASPX_Admin_Function As _Admin_Function
    Public ASPX_Admin_Page As _Admin_Page
    ''' <summary>
    ''' Each helper gets the same three steps in turn: create it, give it the host object, then call
    ''' its own Sytavex_Net_InitIncludeFiles. The host is assigned before that call, so the helper
    ''' can already reach the page while it initialises.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()
        ASPX_Conn = New _Conn
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Admin = New _Admin_Admin
        ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Function = New _Admin_Function
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Page = New _Admin_Page
        ASPX_Admin_Page.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Page.Sytavex_Net_InitIncludeFiles()
    End Sub
    ''' <summary>
    ''' Call only after Sytavex_Net_InitIncludeFiles. If a helper field is still Nothing, the first
    ''' call on it throws NullReferenceException and the remaining helpers are not released. Helpers
    ''' are released in the same order they were created.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing
        ASPX_Admin_Page.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Page = Nothing
    End Sub
    '会员列表: KeyWord 查用户名或姓名, LevelID 只列该级别; 每页 Max 条, 可修改、审核、锁定/解锁、删除(提交到 MemberUpdate.aspx)
    Public Sub Sytavex_Net_Page_Init()
        ' Helper setup runs before this method reads the query string or uses Conn.
        ' ASPX_Admin_Page gets no Page_Init call here; only its ShowPage is used.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' Appending "" turns a missing parameter into an empty string, so Trim always gets a
        ' string. A missing KeyWord therefore means an empty search.
        KeyWord = Trim(Request.QueryString("KeyWord") & "")
        ' Val returns 0 for a missing or non-numeric value, which later means "All levels". For
        ' example, "3" gives 3 and "abc" gives 0.
        LevelID = Val(Request.QueryString("LevelID") & "")
        ' A missing page parameter gives P = 0. The AbsolutePage clamp below turns that into page
        ' 1.
        P = Val(Request.QueryString("page") & "")
        ' The charset markup comes from _Inc_Const.Charsetutf8, not from this class's own shared
        ' Charsetutf8 property.
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Members</title></head><body>")
        ' The current keyword is HTML-encoded before it goes back into the input's value
        ' attribute, so quotes in it cannot end the attribute early.
        Response.Write("<form method=""get"" action=""MemberList.aspx"">Name: <input type=""text"" name=""KeyWord"" value=""" & Server.HtmlEncode(KeyWord) & """ /> Level: <select name=""LevelID""><option value=""0"">All</option>")
        sqlc = "select ID,LevelName from Sytavex_MemberLevel order by Orders,ID"
        ' Levels are listed in their Orders value, with ID breaking ties. Each one becomes an
        ' option after the fixed "All" (value 0) entry.
        rsc = Conn.Execute(sqlc)
        Do While Not rsc.EOF
            ' The option whose ID equals LevelID is marked selected. With LevelID 0 none of them
            ' match, so "All" stays as the shown choice.
            Response.Write("<option value=""" & rsc("ID") & """" & IIf(rsc("ID") = LevelID, " selected=""selected""", "") & ">" & Server.HtmlEncode(rsc("LevelName") & "") & "</option>")
            rsc.MoveNext()
        Loop
        ' The level recordset is closed before the member query runs, so only one of the two is
        ' open at a time.
        rsc.Close()
        Response.Write("</select> <input type=""submit"" value=""Search"" /> &nbsp; <a href=""MemberAdd.aspx"">Add member</a></form>")
        ' A late-bound ADODB.Command on the same connection runs the member query, so the user
        ' text reaches SQL only as parameter values.
        Dim cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        ' ADO binds "?" placeholders by position. The parameters must therefore be appended in the
        ' order the placeholders appear: k1, k2, then level.
        sqlcon = " where (m.UserName like ? or m.TrueName like ?)"
        ' Type 202 is adVarWChar and direction 1 is adParamInput, with size 50. An empty keyword
        ' gives the pattern "%%", which matches every member whose UserName or TrueName is not
        ' NULL.
        cmd.Parameters.Append(cmd.CreateParameter("k1", 202, 1, 50, "%" & KeyWord & "%"))
        cmd.Parameters.Append(cmd.CreateParameter("k2", 202, 1, 50, "%" & KeyWord & "%"))
        ' The level filter and its parameter are added together, so the placeholder count always
        ' equals the number of appended parameters. Type 3 is adInteger.
        If LevelID > 0 Then
            sqlcon = sqlcon & " and m.LevelID=?"
            cmd.Parameters.Append(cmd.CreateParameter("level", 3, 1, 4, LevelID))
        End If
        ' The left join keeps members whose LevelID has no matching level row; their LevelName is
        ' NULL and shows as empty. Sorting by m.ID desc puts the highest IDs first.
        sql = "select m.ID,m.UserName,m.TrueName,m.Email,m.IsCheck,m.IsLock,m.AddTime,l.LevelName from Sytavex_Member m left join Sytavex_MemberLevel l on m.LevelID=l.ID" & sqlcon & " order by m.ID desc"
        cmd.CommandText = sql
        rs = cmd.Execute()
        ' Total decides both the pager text and whether page positioning is applied below.
        Total = rs.RecordCount
        Response.Write("<p>" & ShowPage(Total, Max, P, Num) & "</p><table border=""1"">")
        Response.Write("<tr><th>ID</th><th>User name</th><th>Real name</th><th>Level</th><th>E-mail</th><th>Approved</th><th>Locked</th><th>Added</th><th></th></tr>")
        ' Setting AbsolutePage is skipped when there are no rows. In that case the loop below
        ' finds EOF at once and writes only the header row.
        If Total > 0 Then
            rs.PageSize = Max
            ' The requested page is clamped to the range 1..Num. For example, with Num = 4, P = 0
            ' gives page 1, P = 9 gives page 4 and P = 2 gives page 2.
            rs.AbsolutePage = IIf(P < 1, 1, IIf(P > Num, Num, P))
        End If
        iii = 0
        ' The recordset holds every match, so the counter is what limits output to one page. With
        ' Max 12, page 2 starts at record 13 and stops after record 24 or at EOF.
        Do While Not rs.EOF And iii < Max
            i = rs("ID")
            ' Text columns are HTML-encoded after "" is appended, so NULL fields render as empty
            ' cells. The ID is written as-is.
            Response.Write("<tr><td>" & i & "</td><td>" & Server.HtmlEncode(rs("UserName") & "") & "</td><td>" & Server.HtmlEncode(rs("TrueName") & "") & "</td><td>" & Server.HtmlEncode(rs("LevelName") & "") & "</td><td>" & Server.HtmlEncode(rs("Email") & ""))
            ' Val(field & "") turns NULL or non-numeric flags into 0. Only a value of 1 shows
            ' "Yes"; every other value shows "No".
            Response.Write("</td><td>" & IIf(Val(rs("IsCheck") & "") = 1, "Yes", "No") & "</td><td>" & IIf(Val(rs("IsLock") & "") = 1, "Yes", "No") & "</td><td>" & rs("AddTime") & "</td><td><a href=""MemberEdit.aspx?ID=" & i & """>Edit</a>")
            ' The approve link appears only for members whose IsCheck is not 1. Approved members
            ' get no such link.
            If Val(rs("IsCheck") & "") <> 1 Then Response.Write(" | <a href=""MemberUpdate.aspx?Action=Check&amp;ID=" & i & """>Approve</a>")
            ' One IIf picks both the action and the link text, so the link always offers the
            ' opposite of the current lock state: a locked member gets UnLock, any other gets
            ' Lock.
            Response.Write(" | <a href=""MemberUpdate.aspx?Action=" & IIf(Val(rs("IsLock") & "") = 1, "UnLock&amp;ID=" & i & """>Unlock", "Lock&amp;ID=" & i & """>Lock") & "</a>")
            ' "&amp;" is the HTML form of "&" inside href, so the browser sends Action and ID as
            ' separate query parameters. The delete link asks the user to confirm before it is
            ' followed.
            Response.Write(" | <a href=""MemberMessage.aspx?MemberID=" & i & """>Message</a> | <a href=""MemberUpdate.aspx?Action=Del&amp;ID=" & i & """ onclick=""return confirm('Delete this member?');"">Delete</a></td></tr>")
            iii = iii + 1
            rs.MoveNext()
        Loop
        rs.Close()
        Response.Write("</table></body></html>")
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The host object must be set before Sytavex_Net_InitIncludeFiles runs, because each helper
        ' is handed Sytavex_Net_Host_Class_Object when it is created. If this line moved below,
        ' every helper would receive Nothing as its host.
        Sytavex_Net_Host_Class_Object = Me
        Sytavex_Net_InitIncludeFiles()
        Sytavex_Net_Page_Init()
    End Sub
    ''' <summary>
    ''' Conn, ConnStr and DB only read and write the same-named members of ASPX_Conn. Using them
    ''' before Sytavex_Net_InitIncludeFiles or after Sytavex_Net_UnloadIncludeFiles throws
    ''' NullReferenceException.
    ''' </summary>
    Public Property Conn()
        Get
            Conn = ASPX_Conn.Conn
        End Get
        Set(Value)
            ASPX_Conn.Conn = Value
        End Set
    End Property
    Public Property ConnStr()
        Get
            ConnStr = ASPX_Conn.ConnStr
        End Get
        Set(Value)
            ASPX_Conn.ConnStr = Value
        End Set
    End Property
    Public Property DB()
        Get
            DB = ASPX_Conn.DB
        End Get
        Set(Value)
            ASPX_Conn.DB = Value
        End Set
    End Property
    ''' <summary>
    ''' Returns whatever ASPX_Conn.CloseConn returns. CloseRs below forwards the same way.
    ''' </summary>
    Public Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn()
    End Function
    Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs()
    End Function
    ''' <summary>
    ''' Shared constants are available without an instance and before any helper is created, so they
    ''' can be used even if Sytavex_Net_InitIncludeFiles has not run.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn()
        Get
            CE_Conn = "C"
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS()
        Get
            CE_RS = "R"
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO()
        Get
            CE_FSO = "F"
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP()
        Get
            CE_HTTP = "H"
        End Get
    End Property
    Public Shared ReadOnly Property Charsetutf8()
        Get
            Charsetutf8 = "u"
        End Get
    End Property
    ''' <summary>
    ''' The three size constants are consistent with each other: BITS_TO_A_BYTE times
    ''' BYTES_TO_A_WORD, 8 × 4, equals BITS_TO_A_WORD, 32.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_BYTE()
        Get
            BITS_TO_A_BYTE = 8
        End Get
    End Property
    Public Shared ReadOnly Property BYTES_TO_A_WORD()
        Get
            BYTES_TO_A_WORD = 4
        End Get
    End Property
    Public Shared ReadOnly Property BITS_TO_A_WORD()
        Get
            BITS_TO_A_WORD = 32
        End Get
    End Property
    Public Shared ReadOnly Property BASE_64_CHARACTERS()
        Get
            BASE_64_CHARACTERS = "A"
        End Get
    End Property
    Public Property InstalledObjects()
        '测试所需要的组件是否安装
        Get
            ' Reads and writes pass straight through to ASPX_Admin_Function, so this page keeps no
            ' copy of the value.
            InstalledObjects = ASPX_Admin_Function.InstalledObjects
        End Get
        Set(Value)
            ASPX_Admin_Function.InstalledObjects = Value
        End Set
    End Property
    Public Property o()
        Get
            o = ASPX_Admin_Function.o
        End Get
        Set(Value)
            ASPX_Admin_Function.o = Value
        End Set
    End Property
    ''' <summary>
    ''' This and the next property go two levels deep, through ASPX_Admin_Function.ASPX_Inc_MD5.
    ''' Both objects must be non-Nothing for the access to succeed.
    ''' </summary>
    Public Property m_lOnBits()
        Get
            m_lOnBits = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(Value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = Value
        End Set
    End Property
    Public Property m_l2Power()
        Get
            m_l2Power = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(Value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = Value
        End Set
    End Property
    ''' <summary>
    ''' The NoHack properties from here to CSB_NoSqlHack_i all forward through
    ''' ASPX_Admin_Function.ASPX_Inc_NoHack.
    ''' </summary>
    Public Property server_v1()
        Get
            server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = Value
        End Set
    End Property
    Public Property server_v2()
        Get
            server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_AllStr()
        Get
            CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Str()
        Get
            CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlGet()
        Get
            CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlPost()
        Get
            CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Get()
        Get
            CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Post()
        Get
            CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_i()
        Get
            CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = Value
        End Set
    End Property
    ''' <summary>
    ''' Forwards to ASPX_Inc_Base64's own instance value, which is separate from the shared
    ''' BASE_64_CHARACTERS constant on this class.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS()
        Get
            sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(Value)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = Value
        End Set
    End Property
    ''' <summary>
    ''' These wrappers take ByRef parameters and pass the same variables on. If the helper assigns
    ''' to its ByRef parameters, that change reaches the caller's variables.
    ''' </summary>
    Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
        ASPX_Admin_Function.ReturnMsgBox(message, gourl)
    End Sub
    Public Sub ReturnNoBox(ByRef gourl)
        ASPX_Admin_Function.ReturnNoBox(gourl)
    End Sub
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
    ''' The four md5 round procedures forward their seven ByRef arguments unchanged to ASPX_Inc_MD5,
    ''' so any update the helper makes to them reaches the caller.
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
    ''' RD and Path take ByVal, so the helper works on a copy. The caller's variable never changes
    ''' through these two calls.
    ''' </summary>
    Public Function RD(ByVal sPath)
        RD = ASPX_Admin_Function.RD(sPath)
    End Function
    Public Function Path(ByVal sPath)
        Path = ASPX_Admin_Function.Path(sPath)
    End Function
    Public Function bc(ByRef t, ByRef s)
        bc = ASPX_Admin_Function.bc(t, s)
    End Function

    Public Function getcode()
        getcode = ASPX_Admin_Function.getcode()
    End Function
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
    ''' The MD5 functions from here to MD5 forward to ASPX_Admin_Function.ASPX_Inc_MD5 and return
    ''' its result unchanged.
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
    ''' The functions from here to cutStr forward to ASPX_Admin_Function.ASPX_Inc_Function. Most
    ''' take ByVal, so the caller's arguments cannot change through them.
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
    ''' The Base64 and string-conversion functions forward to ASPX_Admin_Function.ASPX_Inc_Base64.
    ''' Only strAnsi2Unicode takes its argument ByRef.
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


    Public Function strAnsi2Unicode(ByRef asContents)
        strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function
    Public Function ShowPage(ByRef Total, ByRef Max, ByRef P, ByRef Num)
        ShowPage = ASPX_Admin_Page.ShowPage(Total, Max, P, Num)
    End Function

End Class
