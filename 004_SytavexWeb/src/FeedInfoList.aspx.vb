' Renders the admin list of received feedback as raw HTML written to Response, with an optional
' detail view and reply form for one entry. Page_Load sets the page as host, builds four include
' objects that share that host, then runs Sytavex_Net_Page_Init, which reads CID, KeyWord, ID and
' page from the query string. Database access, message boxes, HTML encoding and paging all go
' through those include objects via the forwarding members below, so the members depend on
' Sytavex_Net_InitIncludeFiles having run. Showing an entry marks it read before the filtered list
' is queried and paged 12 rows at a time.
Partial Public Class _Admin_FeedInfoList
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Holds the page object handed to each include; Page_Load sets it to Me before the includes
    ''' are built, and every include receives this same reference.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    ''' <summary>
    ''' Rows per page: assigned to the recordset's PageSize and passed to ShowPage, so 30 matching
    ''' rows give pages of 12, 12 and 6.
    ''' </summary>
    Public Const Max = 12


    ''' <summary>
    ''' Untyped fields shared by Page_Init: i holds the requested feedback ID, rs and rs_c the
    ''' recordsets, P the requested page, Total the row count, Num whatever ShowPage writes back,
    ''' iii the rows printed so far on this page and j the current row's ID.
    ''' </summary>
    Public sql, rs, iii, i, rs_c, j, KeyWord, CID, P, Total, Num
    Public sqlcon, IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig, DataBaseName, ExtName
    Public SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword
    Public AdminCheckID, AdminCheckUserName, AdminCheckPassWord, AdminCheckIsAdmin, AdminCheckLoginState

    ''' <summary>
    ''' Builds the four include objects in the order Conn, Admin_Admin, Admin_Function, Admin_Page;
    ''' each is given the host before its own init runs, so that init can already reach the page
    ''' through it.
    ''' </summary>
    Sub Sytavex_Net_InitIncludeFiles()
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
    ''' Unloads in the same order the includes were created, and sets each field to Nothing
    ''' afterwards. Call it at most once and only after Sytavex_Net_InitIncludeFiles. A second call,
    ''' or a call before init, dereferences Nothing and throws NullReferenceException.
    ''' </summary>
    Sub Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing

        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing

        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing

        ASPX_Admin_Page.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Page = Nothing
    End Sub


    '已收反馈: 分页列表(CID 按表单, KeyWord 按标题与内容筛选); 带 ID 时先显示该反馈(标为已读)和回复表单, 提交到 FeedUpdate.aspx?Action=Reply&ID=
    Public Sub Sytavex_Net_Page_Init()
        ' Page_Init runs on three includes before any query-string input is read; ASPX_Admin_Page
        ' gets no Page_Init call here and is used only through ShowPage.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' Val turns a missing or non-numeric CID into 0, which the list query treats as all forms;
        ' "7abc" becomes 7.
        CID = Val(Request.QueryString("CID"))
        ' Appending "" turns a missing KeyWord into an empty string before Trim, so an absent
        ' parameter and a blank one behave the same.
        KeyWord = Trim(Request.QueryString("KeyWord") & "")
        ' The requested ID reuses field i; any value Val reads as 0 or below skips the detail
        ' block.
        i = Val(Request.QueryString("ID"))
        ' All output is written with Response.Write and no template, so the page's markup order is
        ' exactly the order of these calls.
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Received feedback</title></head><body>")
        Response.Write("<p><a href=""FeedClassList.aspx"">Feedback forms</a></p>")
        ' One Command serves both the select and the later update, so both statements bind the
        ' same ID parameter.
        Dim cmd = CreateObject("ADODB.Command")
        If i > 0 Then
            ' Conn is the forwarding property below, which reads ASPX_Conn.Conn.
            cmd.ActiveConnection = Conn
            cmd.CommandText = "select * from Sytavex_FeedBack where ID=?"
            ' ADO constants: 3 is adInteger, 1 is adParamInput and 4 the byte size; the value
            ' binds to the single ? in the query.
            cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, i))
            rs = cmd.Execute()
            If rs.EOF Then ReturnMsgBox("No such feedback.", "FeedInfoList.aspx")
            ' Title and user name are HTML-encoded; IP and AddTime are written as the record holds
            ' them.
            Response.Write("<table border=""1""><tr><td>Title</td><td>" & Server.HtmlEncode(rs("Title") & "") & "</td></tr><tr><td>From</td><td>" & Server.HtmlEncode(rs("UserName") & "") & " " & rs("IP") & " " & rs("AddTime") & "</td></tr>")
            If rs("ProName") & "" <> "" Then Response.Write("<tr><td>Product</td><td>" & Server.HtmlEncode(rs("ProName") & "") & " x " & rs("ProNum") & "</td></tr>")
            ' Content goes through htmlencode2 rather than Server.HtmlEncode, so its rendering is
            ' whatever that include function produces.
            Response.Write("<tr><td>Content</td><td>" & htmlencode2(rs("Content") & "") & "</td></tr></table>")
            ' The reply form posts ReContent to FeedUpdate.aspx with the same ID; the label shows
            ' ReTime in parentheses only when a reply time exists, and any earlier reply is
            ' pre-filled, encoded, in the textarea.
            Response.Write("<form method=""post"" action=""FeedUpdate.aspx?Action=Reply&amp;ID=" & i & """><p>Answer" & If(rs("ReTime") & "" = "", "", " (" & rs("ReTime") & ")") & ":<br /><textarea name=""ReContent"" rows=""5"" cols=""60"">" & Server.HtmlEncode(rs("ReContent") & "") & "</textarea><br /><input type=""submit"" value=""Answer"" /></p></form>")
            ' The recordset is closed before cmd is reused; the Parameters collection still holds
            ' the ID appended above, so the update's single ? binds that same value.
            rs.Close()
            ' The read flag is set after the detail is written but before the list query runs, so
            ' the list below already shows this entry as read.
            cmd.CommandText = "update Sytavex_FeedBack set IsRead=1 where ID=?"
            cmd.Execute()
        End If
        Response.Write("<form method=""get"" action=""FeedInfoList.aspx""><p><select name=""CID""><option value=""0"">All forms</option>")
        ' Forms are listed by OrderID, then ID, to fill the filter drop-down.
        rs_c = Conn.Execute("select ID,ClassName from Sytavex_FeedClass order by OrderID,ID")
        Do While Not rs_c.EOF
            ' Only the option whose ID equals CID gets selected; with CID 0 no form option
            ' matches, so the leading All forms option stays shown.
            Response.Write("<option value=""" & rs_c("ID") & """" & If(rs_c("ID") = CID, " selected=""selected""", "") & ">" & Server.HtmlEncode(rs_c("ClassName") & "") & "</option>")
            rs_c.MoveNext()
        Loop
        rs_c.Close()
        Response.Write("</select> <input type=""text"" name=""KeyWord"" value=""" & Server.HtmlEncode(KeyWord) & """ /> <input type=""submit"" value=""Search"" /></p></form>")
        ' A fresh Command starts with an empty Parameters collection, so the ID parameter from the
        ' detail block does not carry into the list query.
        cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        ' "?=0 or ClassID=?" lets one statement serve both cases: CID 0 makes the first test true
        ' for every row, while any other CID keeps only that form's rows.
        cmd.CommandText = "select ID,Title,UserName,AddTime,IsRead,ReTime from Sytavex_FeedBack where (?=0 or ClassID=?) and (Title like ? or Content like ?) order by ID desc"
        ' ADO binds these parameters by position, one per ?, so CID is appended twice and the
        ' keyword pattern twice, in the order the placeholders appear.
        cmd.Parameters.Append(cmd.CreateParameter("cid", 3, 1, 4, CID))
        cmd.Parameters.Append(cmd.CreateParameter("cid", 3, 1, 4, CID))
        ' 202 is adVarWChar, up to 255 characters. The keyword is wrapped in % for a
        ' contains-match: "price" gives "%price%"; an empty KeyWord gives "%%", which matches any
        ' non-null Title or Content. A % or _ typed into KeyWord acts as a wildcard as well.
        cmd.Parameters.Append(cmd.CreateParameter("key", 202, 1, 255, "%" & KeyWord & "%"))
        cmd.Parameters.Append(cmd.CreateParameter("key", 202, 1, 255, "%" & KeyWord & "%"))
        rs = cmd.Execute()
        ' PageSize is set before AbsolutePage is assigned below, since ADO works out the page
        ' position from it.
        rs.PageSize = Max
        ' Total takes whatever count the recordset reports and is used only as input to ShowPage.
        Total = rs.RecordCount
        P = Val(Request.QueryString("page"))
        ' ShowPage gets Total, Max, P and Num by reference, and its paging markup is written above
        ' the table before P is clamped.
        Response.Write("<p>" & ShowPage(Total, Max, P, Num) & "</p><table border=""1""><tr><th>ID</th><th>Title</th><th>From</th><th>Sent</th><th>Read</th><th>Answered</th><th></th></tr>")
        ' Num is compared only after ShowPage has run, so whatever ShowPage stored into it is the
        ' limit: with P 5 and Num 3, P becomes 3.
        If P > Num Then P = Num
        ' Positioning is skipped for an empty result and for P of 0 or 1, which leaves the
        ' recordset on its first row; with PageSize 12 and P 3, ADO moves to record 25.
        If Not rs.EOF And P > 1 Then rs.AbsolutePage = P
        iii = 0
        ' Stops after PageSize rows or at the end of the result: with 30 rows and P 3, records 25
        ' to 30 are printed, six rows.
        Do While Not rs.EOF And iii < rs.PageSize
            j = rs("ID")
            ' Read shows Yes only when IsRead's text form is "1"; Answered shows Yes whenever
            ' ReTime is non-empty.
            Response.Write("<tr><td>" & j & "</td><td>" & Server.HtmlEncode(rs("Title") & "") & "</td><td>" & Server.HtmlEncode(rs("UserName") & "") & "</td><td>" & rs("AddTime") & "</td><td>" & If(rs("IsRead") & "" = "1", "Yes", "No") & "</td><td>" & If(rs("ReTime") & "" = "", "No", "Yes"))
            ' Read links back to this page with the ID, which opens the detail view and marks the
            ' entry read; Delete is a plain link to FeedUpdate.aspx with Action=Del.
            Response.Write("</td><td><a href=""FeedInfoList.aspx?ID=" & j & """>Read</a> <a href=""FeedUpdate.aspx?Action=Del&amp;ID=" & j & """>Delete</a></td></tr>")
            iii = iii + 1
            rs.MoveNext()
        Loop
        rs.Close()
        Response.Write("</table></body></html>")
    End Sub
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Sytavex_Net_InitIncludeFiles copies this field into every include, so it must hold Me
        ' before that call. Otherwise each include is handed Nothing as its host.
        Sytavex_Net_Host_Class_Object = Me
        Sytavex_Net_InitIncludeFiles()
        ' Page_Init uses Conn, ReturnMsgBox, htmlencode2 and ShowPage, all of which forward
        ' through the includes, so it has to come after Sytavex_Net_InitIncludeFiles.
        Sytavex_Net_Page_Init()
    End Sub
    '//  初始化 End


    '//  数据库 Start
#Region "数据库"
    ''' <summary>
    ''' The database members delegate to ASPX_Conn. They are usable only between
    ''' Sytavex_Net_InitIncludeFiles and Sytavex_Net_UnloadIncludeFiles. Outside that window ASPX_Conn
    ''' is Nothing and they throw.
    ''' </summary>
    Public Property Conn()
        Get
            ' Each get reads the include's current value and each set writes into the include, so
            ' the page keeps no copy: a value set here is what ASPX_Conn and its other callers
            ' see.
            Conn = ASPX_Conn.Conn
        End Get
        Set(ByVal value)
            ASPX_Conn.Conn = value
        End Set
    End Property
    Public Property ConnStr()
        Get
            ConnStr = ASPX_Conn.ConnStr
        End Get
        Set(ByVal value)
            ASPX_Conn.ConnStr = value
        End Set
    End Property
    Public Property DB()
        Get
            DB = ASPX_Conn.DB
        End Get
        Set(ByVal value)
            ASPX_Conn.DB = value
        End Set
    End Property

    ''' <summary>
    ''' Both close helpers return whatever the ASPX_Conn members return; Page_Init itself closes its
    ''' recordsets directly with rs.Close and rs_c.Close.
    ''' </summary>
    Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn
    End Function
    Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs
    End Function
#End Region
#Region "数据库"
    ''' <summary>
    ''' Fixed string flags rather than numbers: CE_Conn is "0" and the other three are "1", so
    ''' callers compare text.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn()
        Get
            CE_Conn = "0"
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS()
        Get
            CE_RS = "1"
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO()
        Get
            CE_FSO = "1"
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP()
        Get
            CE_HTTP = "1"
        End Get
    End Property

#End Region


#Region "Inc_Function"
    ''' <summary>
    ''' Shared value "utf-8"; Page_Init writes _Inc_Const.Charsetutf8 into the head instead of this
    ''' property.
    ''' </summary>
    Public Shared ReadOnly Property Charsetutf8
        Get
            Charsetutf8 = "utf-8"
        End Get
    End Property

#End Region

#Region "Inc_MD5"
    ''' <summary>
    ''' The three sizes agree: 8 bits per byte times 4 bytes per word gives the 32 bits per word.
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
#End Region

#Region "Inc_Function"
    Public Shared ReadOnly Property BASE_64_CHARACTERS
        Get
            BASE_64_CHARACTERS = ""
        End Get
    End Property
#End Region
#Region "Inc_Function"
    ''' <summary>
    ''' Like the database properties, these get and set the ASPX_Admin_Function fields directly, so
    ''' they throw while that include is Nothing.
    ''' </summary>
    Public Property InstalledObjects()
        Get
            InstalledObjects = ASPX_Admin_Function.InstalledObjects
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.InstalledObjects = value
        End Set
    End Property
    Public Property o()
        Get
            o = ASPX_Admin_Function.o
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.o = value
        End Set
    End Property

#End Region

#Region "Inc_MD5"
    ''' <summary>
    ''' These reach one level deeper, into ASPX_Admin_Function.ASPX_Inc_MD5, so both
    ''' ASPX_Admin_Function and its ASPX_Inc_MD5 member must be set.
    ''' </summary>
    Public Property m_lOnBits()
        Get
            m_lOnBits = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property
    Public Property m_l2Power()
        Get
            m_l2Power = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property

#End Region

#Region "Inc_NoHack"
    ''' <summary>
    ''' Each property here reads and writes the matching field of
    ''' ASPX_Admin_Function.ASPX_Inc_NoHack; the page holds none of these values itself.
    ''' </summary>
    Public Property server_v1()
        Get
            server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
        End Set
    End Property
    Public Property server_v2()
        Get
            server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_AllStr()
        Get
            CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Str()
        Get
            CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlGet()
        Get
            CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlPost()
        Get
            CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Get()
        Get
            CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Post()
        Get
            CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_i()
        Get
            CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
        End Set
    End Property
#End Region

#Region "Inc_Base64"
    ''' <summary>
    ''' Forwards to ASPX_Admin_Function.ASPX_Inc_Base64, the same object the Base64 functions
    ''' further down go through.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS()
        Get
            sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property
#End Region

#Region "Inc_Function"
    ''' <summary>
    ''' Parameters are ByRef and passed straight on, so if the include changes message or gourl, the
    ''' caller's variables change too.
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
#End Region

#Region "Inc_MD5"
    ''' <summary>
    ''' The four round helpers keep all seven arguments ByRef, so any update the include makes to a,
    ''' b, c or d reaches the caller's variables.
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
#End Region

#Region "Inc_Function"
    ''' <summary>
    ''' Functions in this region each return exactly what the same-named ASPX_Admin_Function member
    ''' returns; none adds checks or defaults of its own.
    ''' </summary>
    Public Function CheckSytavexDomain()
        CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain
    End Function
    Public Function SytavexDomainFree()
        SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree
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
    ''' RD and Path take their argument ByVal, unlike their neighbours, so the include cannot rebind
    ''' the caller's variable through them.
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
        getcode = ASPX_Admin_Function.getcode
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

#End Region

#Region "Inc_MD5"
    ''' <summary>
    ''' These helpers forward to ASPX_Admin_Function.ASPX_Inc_MD5 and return its result unchanged;
    ''' arguments are ByRef, so writes to them reach the caller.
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
    ''' MD5 passes both arguments on unchanged; how stype changes the result is decided in the
    ''' include.
    ''' </summary>
    Public Function MD5(ByRef sMessage, ByRef stype)
        MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function

#End Region
#Region "系统函数"


    ' 返回检查结果
    ' 返回 False Or True
    '
    Function InStrCheck(ByVal cValue As Object, ByVal iValue As Object) As Object
        ' These helpers forward to ASPX_Admin_Function.ASPX_Inc_Function; their ByVal parameters
        ' mean the include cannot rebind the caller's variables.
        InStrCheck = ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function

    ' 单选、多选、下拉列表菜单转义函数
    Function CheckRadio(ByVal sValue As Object, ByVal cValue As Object) As Object
        CheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function

    Function MCheckRadio(ByVal sValue As Object, ByVal cValue As Object) As Object
        MCheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function

    Function CheckSelect(ByVal sValue As Object, ByVal cValue As Object) As Object
        CheckSelect = ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function

    ' 检查输入格式
    ' 返回 True Or False
    Function CheckNull(ByVal sValue As Object, ByVal cValue As Object) As Object
        CheckNull = ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function

    ' 检查处理
    ''返回 isValue Or noValue
    Function CheckIsNo(ByVal sValue As Object, ByVal isValue As Object, ByVal noValue As Object) As Object
        CheckIsNo = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function

    ' 检查处理
    ''返回 isValue  Or tValue
    Function CheckIsValue(ByVal cValue As Object, ByVal tValue As Object, ByVal isValue As Object) As Object
        CheckIsValue = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function

    ' 取得标题前面的推荐图标
    Function TitleSignIcon(ByVal tValue As Object) As Object
        TitleSignIcon = ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function

    ' 计算相差的天数


    Function DiffDay(ByRef sTime) As Object
        ' From here the helpers switch back to ByRef parameters, so an assignment to sTime, c or
        ' similar inside the include reaches the caller's variable.
        DiffDay = ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function
    ' 显示新图标


    Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay) As Object
        IsNewIcon = ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function
    ' 转换状态

    Function MyState(ByRef s) As Object
        MyState = ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
    End Function

    '过滤非法词语,必须打开数据库
    Function FilterBadWord(ByRef c, ByRef b) As Object
        FilterBadWord = ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c, b)
    End Function

    '屏蔽非法词语,必须打开数据库
    Function StopBadWord(ByRef c, ByRef b) As Object
        StopBadWord = ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c, b)
    End Function

    '正则表达式屏蔽词语,必须打开数据库
    'c = 屏蔽的字符串  b = 判断 true 为html编码  false 为直接显示
    Function StopReg(ByRef c, ByRef b) As Object
        StopReg = ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c, b)
    End Function
    'html编码2
    Function htmlencode2(ByRef Sytavex_Net_Str) As Object
        ' Page_Init relies on this to render feedback Content in the detail view.
        htmlencode2 = ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function


    Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen) As Object
        cutStr = ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function

#End Region

#Region "Inc_Base64"

    ''' <summary>
    ''' The Base64 helpers take their argument ByVal, except strAnsi2Unicode further down, which
    ''' takes it ByRef.
    ''' </summary>
    Function Base64Encode(ByVal asContents) As Object
        Base64Encode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
    End Function
    Function Base64Decode(ByVal asContents) As Object
        Base64Decode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
    End Function
    Function strUnicodeLen(ByVal asContents) As Object
        strUnicodeLen = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
    End Function
    Function strUnicode2Ansi(ByVal asContents) As Object
        strUnicode2Ansi = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
    End Function
    Public Function strAnsi2Unicode(ByRef asContents) As Object
        strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function

#End Region

#Region "Inc_Page"
    ''' <summary>
    ''' Nothing until Sytavex_Net_InitIncludeFiles runs, and Nothing again after unload. ShowPage
    ''' throws outside that window.
    ''' </summary>
    Public ASPX_Admin_Page As _Admin_Page
    ''' <summary>
    ''' Its parameters shadow the page fields of the same names; because they are ByRef, passing the
    ''' fields lets the include write values back into them, which is how Num reaches Page_Init to
    ''' clamp P.
    ''' </summary>
    Function ShowPage(ByRef Total, ByRef Max, ByRef P, ByRef Num)
        ShowPage = ASPX_Admin_Page.ShowPage(Total, Max, P, Num)
    End Function
#End Region


    ''' <summary>
    ''' Public include fields, set in Sytavex_Net_InitIncludeFiles and cleared in
    ''' Sytavex_Net_UnloadIncludeFiles. Every forwarding member in this class goes through one of
    ''' them.
    ''' </summary>
    Public ASPX_Conn As _Conn
    Public ASPX_Admin_Admin As _Admin_Admin
    ''' <summary>
    ''' Besides its own members, ASPX_Admin_Function is the route to the MD5, NoHack, Base64 and
    ''' Inc_Function members forwarded above.
    ''' </summary>
    Public ASPX_Admin_Function As _Admin_Function
End Class
