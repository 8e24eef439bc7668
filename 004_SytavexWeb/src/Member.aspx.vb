Imports System.Web.UI
Partial Public Class _MemberCENTER_Member
    Inherits Page
#Region "Public Variable"
    ''' <summary>
    ''' Set to Me in Page_Load and handed to every module, so the modules call back into this page
    ''' through it. The fields in this region are untyped Object and are used late bound.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object As Object
    ''' <summary>
    ''' Of the fields in this region, the page assigns only two: the host field, in Page_Load, and
    ''' rs, in Sytavex_Net_Page_Init. A Lang* field left as Nothing concatenates as an empty string,
    ''' so an unset label gives an empty caption cell in the profile table rather than an error.
    ''' </summary>
    Public IsSqlDataBase As Object
    Public HttpUrl As Object
    Public SytavexCopyRight As Object
    Public SytavexXMLConfig As Object
    Public DataBaseName As Object
    Public ExtName As Object
    Public SqlLocalName As Object
    Public SqlDatabaseName As Object
    Public SqlUsername As Object
    Public SqlPassword As Object
    Public sql As Object
    ''' <summary>
    ''' rs holds the recordset from the profile query in Sytavex_Net_Page_Init. It is a public field
    ''' on the host, so the Header and Left modules, whose page set-up runs between the query and
    ''' rs.Close, find it open. Footer runs after the Close.
    ''' </summary>
    Public rs As Object
    Public SytavexLanguage As Object
    Public LangSkinResult As Object
    Public LangSkinMessage As Object
    Public LangRunSubErr As Object
    Public LangBarMessage As Object
    Public LangSource As Object
    Public LangAuthor As Object
    Public LangPreNextNo As Object
    Public LangInfoPre As Object
    Public LangInfoNext As Object
    Public LangProPre As Object
    Public LangProNext As Object
    Public LangNothing As Object
    ''' <summary>
    ''' LangUserName captions the first profile row. The other Lang* fields the table reads are
    ''' LangGender, LangMale, LangFemale and the ten in the labels array, all taken as they are when
    ''' Sytavex_Net_Page_Init writes the table.
    ''' </summary>
    Public LangUserName As Object
    Public LangPassword As Object
    Public LangMemberReg As Object
    Public LangSearchHigh As Object
    Public LangSearchLow As Object
    Public LangSearchNumber As Object
    Public LangSelectDefault As Object
    Public LangSelectClass As Object
    Public LangSearchInfo As Object
    Public LangSearchPro As Object
    Public LangSInfoDefault As Object
    Public LangSProDefault As Object
    Public LangSearchErr As Object
    Public LangSearchAdv As Object
    Public LangSAdvIntro As Object
    Public LangSystemErr As Object
    Public LangSystemMsg As Object
    ''' <summary>
    ''' LangTrueName is entry 0 of the labels array and must stay aligned with "TrueName" at entry 0
    ''' of names.
    ''' </summary>
    Public LangTrueName As Object
    Public LangGender As Object
    Public LangBirthday As Object
    Public LangIDNum As Object
    Public LangMarry As Object
    Public LangMarryNo As Object
    Public LangMarryYes As Object
    Public LangHeight As Object
    Public LangHeightUnit As Object
    Public LangLocation As Object
    Public LangWorkYear As Object
    Public LangEnLevel As Object
    Public LangNormal As Object
    Public LangGood As Object
    Public LangVeryGood As Object
    Public LangEnClass As Object
    Public LangEnClassRem As Object
    Public LangLanguage As Object
    Public LangPCLevel As Object
    Public LangEduLevel As Object
    Public LangEdu1 As Object
    Public LangEdu2 As Object
    Public LangEdu3 As Object
    Public LangEdu4 As Object
    Public LangEdu5 As Object
    Public LangEdu6 As Object
    Public LangEduIntro As Object
    Public LangWorkIntro As Object
    Public LangSpecial As Object
    Public LangJobFunction As Object
    Public LangSalary As Object
    Public LangSalaryRem As Object
    Public LangAvaliDay As Object
    Public LangAvaliDay1 As Object
    Public LangAvaliDay2 As Object
    Public LangAvaliDay3 As Object
    Public LangAvaliDay4 As Object
    Public LangAvaliDay5 As Object
    Public LangAvaliDay6 As Object
    Public LangSelfIntro As Object
    Public LangMale As Object
    Public LangFemale As Object
    Public LangAge As Object
    Public LangMobile As Object
    Public LangTel As Object
    ''' <summary>
    ''' LangEmail is entry 1 of labels, matching "Email" at entry 1 of names. Reorder both lists
    ''' together.
    ''' </summary>
    Public LangEmail As Object
    Public LangQQ As Object
    Public LangMSN As Object
    Public LangIndustry As Object
    Public LangPosition As Object
    Public LangCompany As Object
    Public LangAddress As Object
    Public LangPostCode As Object
    Public LangHttp As Object
    Public LangTitle As Object
    Public LangContent As Object
    Public LangIsMasterShow As Object
    Public LangYes As Object
    Public LangNo As Object
    Public LangReset As Object
    Public LangSubmit As Object
    Public LangVoteSubmit As Object
    Public LangVoteView As Object
    Public LangVoteViewBtn As Object
    Public LangCodeID As Object
    Public LangPrice As Object
    Public LangMPrice As Object
    Public LangDetail As Object
    Public LangOrder As Object
    Public LangSPrice As Object
    Public LangRMB As Object
    Public LangPageFirst As Object
    Public LangPagePrev As Object
    Public LangPageNext As Object
    Public LangPageLast As Object
    Public LangPageTotal As Object
    Public LangPageUnit As Object
    Public LangPageCount As Object
    Public LangJobSalary As Object
    Public LangJobDetail As Object
    Public LangJobName As Object
    Public LangJobNum As Object
    Public LangJobZone As Object
    Public LangJobEnd As Object
    Public LangJobStart As Object
    Public LangJobManage As Object
    Public LangApplyName As Object
    Public LangApply As Object
    Public LangdownNum As Object
    Public LangdownFile As Object
    Public LangProCode As Object
    Public LangClickSelect As Object
    Public LangNavHome As Object
    Public LangMailSubmit As Object
    Public LangMailCancel As Object
    Public LangMailValue As Object
    Public LangVCodeName As Object
    Public LangVCode As Object
    Public LangVCodeTitle As Object
    Public LangFeedProName As Object
    Public LangFeedProNum As Object
    Public LangFeedBoxMsg As Object
#End Region

#Region "Page Load"

    ''' <summary>
    ''' The constructor does nothing, so every module field stays Nothing until Page_Load has run
    ''' Sytavex_Net_InitIncludeFiles. Until then, every forwarding member below throws
    ''' NullReferenceException.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Creates the modules in a fixed order, Conn first and Footer last. Each module gets the host
    ''' object before its own Sytavex_Net_InitIncludeFiles is called, so that call can already reach
    ''' this page. Keep that pairing if a module is added or moved.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles() 'include files sub 
        ' Conn is created and initialised first. By the time any later module runs its init, the
        ' page's Conn, ConnStr and DB properties already have a module to forward to.
        ASPX_Conn = New _Conn()
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ' Admin comes straight after Conn. Its UserID is the value Sytavex_Net_Page_Init binds
        ' into the profile query.
        ASPX_MemberCENTER_Admin = New _MemberCENTER_Admin()
        ASPX_MemberCENTER_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_MemberCENTER_Admin.Sytavex_Net_InitIncludeFiles()
        ' ASPX_Function backs the MD5, message box, mail and formatting helpers below, which reach
        ' further into its ASPX_Inc_MD5, ASPX_Inc_Function and ASPX_Inc_Language members. None of
        ' those helpers can forward until this line has run.
        ASPX_Function = New _Function()
        ASPX_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Function.Sytavex_Net_InitIncludeFiles()
        ' ASPX_Inc_ConfigSetting is created fourth. While Conn, Admin and Function run their init,
        ' the page's settings properties such as SiteName or PerPageInfo still point at Nothing
        ' and throw if read through the host. If an earlier module comes to need them, this block
        ' has to move above it.
        ASPX_Inc_ConfigSetting = New _Inc_ConfigSetting()
        ASPX_Inc_ConfigSetting.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Inc_ConfigSetting.Sytavex_Net_InitIncludeFiles()
        ' Header, Left and Footer are created here, but their page set-up is not run with the
        ' others. Sytavex_Net_Page_Init calls it at points that place them around the profile
        ' output.
        ASPX_MemberCENTER_Header = New _MemberCENTER_Header()
        ASPX_MemberCENTER_Header.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_MemberCENTER_Header.Sytavex_Net_InitIncludeFiles()
        ASPX_MemberCENTER_Left = New _MemberCENTER_Left()
        ASPX_MemberCENTER_Left.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_MemberCENTER_Left.Sytavex_Net_InitIncludeFiles()
        ASPX_MemberCENTER_Footer = New _MemberCENTER_Footer()
        ASPX_MemberCENTER_Footer.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_MemberCENTER_Footer.Sytavex_Net_InitIncludeFiles()
    End Sub
    ''' <summary>
    ''' Releases the modules in the same order they were created. Each module's unload runs before
    ''' its reference is dropped. Calling this before Sytavex_Net_InitIncludeFiles, or calling it
    ''' twice, throws a NullReferenceException on the first field that is Nothing.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles() 'unload include files sub
        ' Once ASPX_Conn is Nothing, the page's Conn, ConnStr, DB, CloseConn and CloseRs members
        ' throw. The unload routines of the later modules therefore cannot reach the connection
        ' through the host.
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_MemberCENTER_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_MemberCENTER_Admin = Nothing
        ASPX_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Function = Nothing
        ASPX_Inc_ConfigSetting.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Inc_ConfigSetting = Nothing
        ASPX_MemberCENTER_Header.Sytavex_Net_UnloadIncludeFiles()
        ASPX_MemberCENTER_Header = Nothing
        ASPX_MemberCENTER_Left.Sytavex_Net_UnloadIncludeFiles()
        ASPX_MemberCENTER_Left = Nothing
        ASPX_MemberCENTER_Footer.Sytavex_Net_UnloadIncludeFiles()
        ASPX_MemberCENTER_Footer = Nothing
    End Sub
    '会员资料: 登录会员的资料及等级
    Public Sub Sytavex_Net_Page_Init()
        ' The query below reads Conn and ASPX_MemberCENTER_Admin.UserID, so these four modules run
        ' their page set-up before it. Header and Left wait until after the query, and Footer
        ' until after rs is closed.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_MemberCENTER_Admin.Sytavex_Net_Page_Init()
        ASPX_Function.Sytavex_Net_Page_Init()
        ASPX_Inc_ConfigSetting.Sytavex_Net_Page_Init()
        ' All four locals are untyped. cmd is a late-bound ADO Command created through COM, so its
        ' member names are resolved only at run time, and a misspelt one fails when the line runs,
        ' not at compile time.
        Dim cmd = CreateObject("ADODB.Command"), names, labels, i
        cmd.ActiveConnection = Conn
        ' The left join keeps a member whose LevelID matches no level row, with LevelName then
        ' Null. The ? placeholder is filled by the parameter appended next, so UserID travels as a
        ' value and never as part of the SQL text.
        cmd.CommandText = "select m.*,l.LevelName from Sytavex_Member m left join Sytavex_MemberLevel l on m.LevelID=l.ID where m.ID=?"
        ' The parameter is appended once, matching the single ? above. Adding another ? to the
        ' query needs another Append in the same position, because ADO fills positional
        ' placeholders in order.
        cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, ASPX_MemberCENTER_Admin.UserID))
        ' rs is the page's shared field, not a local, so it stays reachable through the host. The
        ' lines below read its current row with no EOF check, so they expect UserID to match a
        ' member.
        rs = cmd.Execute()
        ' Header and Left run after the query but before any of the table is written. Whatever
        ' they write goes ahead of the profile, and they find rs already open.
        ASPX_MemberCENTER_Header.Sytavex_Net_Page_Init()
        ASPX_MemberCENTER_Left.Sytavex_Net_Page_Init()
        ' The opening table tag is written here and closed only at the end of the Registered row,
        ' so every Write in between must emit whole rows.
        Response.Write("<h2>My profile</h2><table id=""profile"">")
        ' Each value cell goes through Server.HtmlEncode, so a stored name such as a<b is written
        ' as a&lt;b. The Lang* captions are written as stored.
        Response.Write("<tr><td>" & LangUserName & "</td><td>" & Server.HtmlEncode(rs("UserName") & "") & "</td></tr>")
        ' Level, Sign-ins, Last sign-in and Registered are fixed English captions, not Lang*
        ' fields, so setting the Lang* fields does not change them.
        Response.Write("<tr><td>Level</td><td>" & Server.HtmlEncode(rs("LevelName") & "") & "</td></tr>")
        ' The Gender cell holds whatever CheckIsNo returns for the column value, with LangMale and
        ' LangFemale as the two candidate texts. Which one appears is decided in
        ' ASPX_Inc_Function.
        Response.Write("<tr><td>" & LangGender & "</td><td>" & CheckIsNo(rs("Gender"), LangMale, LangFemale) & "</td></tr>")
        ' names and labels are parallel: entry i of names is the column read and entry i of labels
        ' is its caption. UBound(names) is 9, so the loop writes ten rows; for example, i = 3
        ' reads rs("Mobile") under LangMobile. If names gains an entry that labels lacks,
        ' labels(i) goes out of range.
        names = Split("TrueName,Email,Tel,Mobile,QQ,MSN,Company,Address,PostCode,Http", ",")
        labels = New Object() {LangTrueName, LangEmail, LangTel, LangMobile, LangQQ, LangMSN, LangCompany, LangAddress, LangPostCode, LangHttp}
        ' i is untyped, so the loop counter is a late-bound Object. The end value UBound(names) is
        ' evaluated once, when the For starts.
        For i = 0 To UBound(names)
            Response.Write("<tr><td>" & labels(i) & "</td><td>" & Server.HtmlEncode(rs(names(i)) & "") & "</td></tr>")
        Next
        ' The extra parentheses around each rs(...) argument make VB pass a copy, so FormatDate's
        ' ByRef parameter cannot write back into the field. The 1 goes unchanged to FormatDate's
        ' Types parameter.
        Response.Write("<tr><td>Sign-ins</td><td>" & rs("LoginTimes") & "</td></tr><tr><td>Last sign-in</td><td>" & FormatDate((rs("LastLoginTime")), 1) & "</td></tr>")
        Response.Write("<tr><td>Registered</td><td>" & FormatDate((rs("AddTime")), 1) & "</td></tr></table>")
        ' Both links are relative, so they resolve against this page's folder.
        Response.Write("<p><a href=""Edit.aspx"">Edit profile</a> <a href=""EditPW.aspx"">Change password</a></p>")
        ' Only the recordset is closed here, so Footer's page set-up finds rs closed while Conn is
        ' left as it was.
        rs.Close()
        ' Footer's set-up runs last, after the table and the two links have been written.
        ASPX_MemberCENTER_Footer.Sytavex_Net_Page_Init()
    End Sub
    ''' <summary>
    ''' Handles Me.Load ties this to the page's Load event. There is no postback test, so the whole
    ''' sequence repeats on every request to the page.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The page must become its own host before the modules are created, because
        ' Sytavex_Net_InitIncludeFiles copies this field into every module. If it ran first, each
        ' module would receive Nothing.
        Me.Sytavex_Net_Host_Class_Object = Me
        Me.Sytavex_Net_InitIncludeFiles()
        ' Page set-up runs only after every module has been created and initialised, so the
        ' forwarding members below can reach them.
        Sytavex_Net_Page_Init()
    End Sub

#End Region

#Region "Connect Class"
    'ASPX_Conn
    Public ASPX_Conn As _Conn
    ''' <summary>
    ''' Each of these fields is filled by Sytavex_Net_InitIncludeFiles and set back to Nothing by
    ''' Sytavex_Net_UnloadIncludeFiles. The forwarding members in the regions below read them on
    ''' every call and hold no copy of their own.
    ''' </summary>
    Public ASPX_MemberCENTER_Admin As _MemberCENTER_Admin
    Public ASPX_Function As _Function
    Public ASPX_Inc_ConfigSetting As _Inc_ConfigSetting
    Public ASPX_MemberCENTER_Header As _MemberCENTER_Header
    Public ASPX_MemberCENTER_Left As _MemberCENTER_Left
    Public ASPX_MemberCENTER_Footer As _MemberCENTER_Footer
#End Region

#Region "Connect Data Base"
    'Connect Data Base Class
    Public Property Conn()
        Get
            ' Conn, ConnStr and DB have no As clause and are Object. The getter reads
            ' ASPX_Conn.Conn on each call, so a connection replaced inside the module is seen at
            ' once.
            Conn = ASPX_Conn.Conn
        End Get
        Set(ByVal Value)
            ' The setter writes straight into ASPX_Conn. Assigning Conn on the page therefore
            ' changes the connection the module holds, and with it the one the profile query takes
            ' through cmd.ActiveConnection.
            ASPX_Conn.Conn = Value
        End Set
    End Property
    Public Property ConnStr()
        Get
            ConnStr = ASPX_Conn.ConnStr
        End Get
        Set(ByVal Value)
            ASPX_Conn.ConnStr = Value
        End Set
    End Property
    Public Property DB()
        Get
            DB = ASPX_Conn.DB
        End Get
        Set(ByVal Value)
            ASPX_Conn.DB = Value
        End Set
    End Property
    ''' <summary>
    ''' Returns whatever ASPX_Conn.CloseConn returns. The result is untyped.
    ''' </summary>
    Public Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn
    End Function
    Public Function CloseRs()
        ' CloseRs returns what ASPX_Conn.CloseRs returns. Sytavex_Net_Page_Init does not call it
        ' and closes its own rs field directly.
        CloseRs = ASPX_Conn.CloseRs
    End Function
#End Region

#Region "Undefined Property Or Sub"
    ''' <summary>
    ''' The CE_* and Charsetutf8 members are shared and always return an empty string. Any check
    ''' against them compares with "".
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn
        Get
            ' Being Shared, the CE_* members can be read as _MemberCENTER_Member.CE_Conn without a
            ' page instance and do not depend on any module being loaded.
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
            ' Unlike m_lOnBits and m_l2Power, these numeric members do not forward to the MD5
            ' module, so they can be read before any module exists.
            BITS_TO_A_BYTE = 8
        End Get
    End Property
    Public Shared ReadOnly Property BYTES_TO_A_WORD
        Get
            BYTES_TO_A_WORD = 4
        End Get
    End Property
    ''' <summary>
    ''' Kept consistent with the two members above: 8 bits per byte times 4 bytes per word gives 32.
    ''' Change all three together.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_WORD
        Get
            BITS_TO_A_WORD = 32
        End Get

    End Property

#End Region

#Region "Inc_Md5.aspx.vb"


    ''' <summary>
    ''' Reads and writes the state held by ASPX_Function.ASPX_Inc_MD5. A value set here is the one
    ''' that module's own routines see, and the page keeps no copy.
    ''' </summary>
    Public Property m_lOnBits As Object
        Get
            ' The getter goes through two references, ASPX_Function and its ASPX_Inc_MD5 member.
            ' If either is Nothing, the read throws NullReferenceException.
            m_lOnBits = ASPX_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal Value As Object)
            ASPX_Function.ASPX_Inc_MD5.m_lOnBits = Value
        End Set
    End Property
    Public Property m_l2Power As Object
        Get
            ' m_l2Power follows the same path as m_lOnBits, so a value written here replaces the
            ' one inside the MD5 module for every later call into it.
            m_l2Power = ASPX_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal Value As Object)
            ASPX_Function.ASPX_Inc_MD5.m_l2Power = Value
        End Set
    End Property

#End Region

#Region "Language.aspx.vb"
    'Language.aspx.vb
    Public Property SytavexLangText
        Get
            ' The language text lives in ASPX_Function.ASPX_Inc_Language. Reading or writing it
            ' here acts on that module's value, reached through ASPX_Function.
            SytavexLangText = ASPX_Function.ASPX_Inc_Language.SytavexLangText
        End Get
        Set(ByVal Value)
            ASPX_Function.ASPX_Inc_Language.SytavexLangText = Value
        End Set
    End Property
#End Region

#Region "Function.aspx.vb"

    ''' <summary>
    ''' The parameters are ByRef, so any change the inner routine makes to message or gourl is seen
    ''' by the caller's variables.
    ''' </summary>
    Public Sub ReturnMsgBox(ByRef message, ByRef gourl) 'page msg
        ' The message and target URL go to ASPX_Function.ReturnMsgBox unchanged, and what happens
        ' with them is decided there.
        ASPX_Function.ReturnMsgBox(message, gourl)
    End Sub
    Public Sub ReturnMsgBoxB2(ByRef message) 'page msg
        ' The B2, B3 and B4 variants take only a message, with no target URL, and forward it ByRef
        ' in the same way.
        ASPX_Function.ReturnMsgBoxB2(message)
    End Sub
    Public Sub ReturnMsgBoxB3(ByRef message) 'page msg
        ASPX_Function.ReturnMsgBoxB3(message)
    End Sub
    Public Sub ReturnMsgBoxB4(ByRef message) 'page msg
        ASPX_Function.ReturnMsgBoxB4(message)
    End Sub
    ''' <summary>
    ''' All arguments are passed ByRef to the MD5 module. Changes it makes to a, b, c, d and the
    ''' other arguments come back to the caller, which the round routines may rely on.
    ''' </summary>
    Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ' md5_GG, md5_HH and md5_II forward like md5_FF, with the same seven ByRef arguments in
        ' the same order.
        ASPX_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)

    End Sub
    ''' <summary>
    ''' Returns the untyped result of ASPX_Function.SendMyMail unchanged. This wrapper adds no check
    ''' of its own on the addresses or content.
    ''' </summary>
    Public Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)

        SendMyMail = ASPX_Function.SendMyMail(mailsend, tomail, title, content)
    End Function
    ''' <summary>
    ''' Shift and add helpers go straight to the MD5 module. The ByRef arguments mean the caller
    ''' sees any change the module makes to lValue, iShiftBits, lX or lY.
    ''' </summary>
    Public Function LShift(ByRef lValue, ByRef iShiftBits)

        LShift = ASPX_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
    End Function
    Public Function RShift(ByRef lValue, ByRef iShiftBits)

        RShift = ASPX_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
    End Function
    Public Function RotateLeft(ByRef lValue, ByRef iShiftBits)

        RotateLeft = ASPX_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
    End Function
    Public Function AddUnsigned(ByRef lX, ByRef lY)

        ' AddUnsigned returns the module's result as Object, with no conversion here.
        AddUnsigned = ASPX_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function
    Public Function md5_F(ByRef x, ByRef y, ByRef z)

        ' md5_F to md5_I each take three ByRef values and return the module's result, with nothing
        ' added between caller and module.
        md5_F = ASPX_Function.ASPX_Inc_MD5.md5_F(x, y, z)
    End Function
    Public Function md5_G(ByRef x, ByRef y, ByRef z)

        md5_G = ASPX_Function.ASPX_Inc_MD5.md5_G(x, y, z)
    End Function
    Public Function md5_H(ByRef x, ByRef y, ByRef z)

        md5_H = ASPX_Function.ASPX_Inc_MD5.md5_H(x, y, z)
    End Function
    Public Function md5_I(ByRef x, ByRef y, ByRef z)

        md5_I = ASPX_Function.ASPX_Inc_MD5.md5_I(x, y, z)
    End Function
    Public Function ConvertToWordArray(ByRef sMessage)

        ' ConvertToWordArray receives sMessage ByRef, so any change the module makes to the string
        ' is seen by the caller.
        ConvertToWordArray = ASPX_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    Public Function WordToHex(ByRef lValue)

        ' WordToHex hands lValue ByRef to the module and returns its result untyped.
        WordToHex = ASPX_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function
    ''' <summary>
    ''' The hash is computed by ASPX_Inc_MD5.MD5. Both arguments go through ByRef and untouched by
    ''' this page.
    ''' </summary>
    Public Function MD5(ByRef sMessage, ByRef stype)

        MD5 = ASPX_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function
    ''' <summary>
    ''' From here the helpers take ByVal arguments, so the caller's variables are never changed
    ''' through these wrappers.
    ''' </summary>
    Public Function InStrCheck(ByVal cValue, ByVal iValue)

        InStrCheck = ASPX_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function
    Public Function CheckRadio(ByVal sValue, ByVal cValue)

        ' CheckRadio, MCheckRadio and CheckSelect each take two values ByVal and return what
        ' ASPX_Inc_Function returns for that pair.
        CheckRadio = ASPX_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function
    Public Function MCheckRadio(ByVal sValue, ByVal cValue)

        MCheckRadio = ASPX_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function
    Public Function CheckSelect(ByVal sValue, ByVal cValue)

        CheckSelect = ASPX_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function
    Public Function CheckNull(ByVal sValue, ByVal cValue)

        CheckNull = ASPX_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function
    Public Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue)

        ' CheckIsNo is the helper the profile table uses for the Gender cell. Its three arguments
        ' go by value, so the recordset field passed in cannot be changed through it.
        CheckIsNo = ASPX_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function

    Public Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue)

        ' CheckIsValue passes cValue, tValue and isValue ByVal, in that order.
        CheckIsValue = ASPX_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function
    ''' <summary>
    ''' FormatDate and DateToStr pass their arguments ByRef, unlike the ByVal helpers above them.
    ''' </summary>
    Public Function FormatDate(ByRef sTime, ByRef Types)

        FormatDate = ASPX_Function.ASPX_Inc_Function.FormatDate(sTime, Types)
    End Function
    Public Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)

        ' DateToStr's ByRef arguments let the module change the caller's Sytavex_Net_DateTime and
        ' ShowType variables. Wrapping an argument in parentheses passes a copy instead, as
        ' Sytavex_Net_Page_Init does for FormatDate.
        DateToStr = ASPX_Function.ASPX_Inc_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function
    Public Function TitleSignIcon(ByVal tValue)

        ' TitleSignIcon takes its argument ByVal, unlike the date helpers around it.
        TitleSignIcon = ASPX_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function
    Public Function DiffDay(ByRef sTime)

        ' DiffDay takes sTime ByRef and returns the module's result.
        DiffDay = ASPX_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function
    Public Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)

        ' IsNewIcon passes all three arguments ByRef in the order sTime, sShow, sDay. Nothing here
        ' reorders or names them, so callers must keep that order.
        IsNewIcon = ASPX_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function
    Public Function MyState(ByRef s)

        ' MyState forwards s ByRef and returns the module's result as Object.
        MyState = ASPX_Function.ASPX_Inc_Function.MyState(s)
    End Function
    ''' <summary>
    ''' FilterBadWord, StopBadWord and StopReg pass c and b ByRef. What each returns comes from
    ''' ASPX_Inc_Function unchanged.
    ''' </summary>
    Public Function FilterBadWord(ByRef c, ByRef b)

        FilterBadWord = ASPX_Function.ASPX_Inc_Function.FilterBadWord(c, b)
    End Function
    Public Function StopBadWord(ByRef c, ByRef b)

        ' StopBadWord and StopReg take the same c and b pair as FilterBadWord and forward it in
        ' the same order.
        StopBadWord = ASPX_Function.ASPX_Inc_Function.StopBadWord(c, b)
    End Function
    Public Function StopReg(ByRef c, ByRef b)

        StopReg = ASPX_Function.ASPX_Inc_Function.StopReg(c, b)
    End Function
    ''' <summary>
    ''' ByRef input, so the caller's string is exposed to any change the inner routine makes.
    ''' </summary>
    Public Function htmlencode2(ByRef Sytavex_Net_Str)

        htmlencode2 = ASPX_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function
    Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)

        ' cutStr passes the string and strlen ByRef. strlen is not checked here, so any value,
        ' including zero or a negative number, reaches ASPX_Inc_Function as given.
        cutStr = ASPX_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function

#End Region

#Region "Inc_Function.aspx.vb"
    'Inc_Function.aspx.vb
    Public Property sqlsetting
        Get
            ' Every property in this region forwards to ASPX_Inc_ConfigSetting and keeps no copy.
            ' That module is the fourth one created, so reading any of these properties before
            ' that point in Sytavex_Net_InitIncludeFiles throws NullReferenceException.
            sqlsetting = ASPX_Inc_ConfigSetting.sqlsetting
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.sqlsetting = Value
        End Set
    End Property
    Public Property rssetting
        Get
            rssetting = ASPX_Inc_ConfigSetting.rssetting
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.rssetting = Value
        End Set
    End Property
    Public Property cachesysdata
        Get
            ' cachesysdata is forwarded both ways with no conversion, so a value set here is the
            ' one the config module holds from then on.
            cachesysdata = ASPX_Inc_ConfigSetting.cachesysdata
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.cachesysdata = Value
        End Set
    End Property
    Public Property TemplateHtml
        Get
            TemplateHtml = ASPX_Inc_ConfigSetting.TemplateHtml
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.TemplateHtml = Value
        End Set
    End Property
    Public Property FName
        Get
            FName = ASPX_Inc_ConfigSetting.FName
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.FName = Value
        End Set
    End Property
    Public Property MainMenuID
        Get
            MainMenuID = ASPX_Inc_ConfigSetting.MainMenuID
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.MainMenuID = Value
        End Set
    End Property
    Public Property SiteName
        Get
            SiteName = ASPX_Inc_ConfigSetting.SiteName
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.SiteName = Value
        End Set
    End Property
    ''' <summary>
    ''' SiteIsClose is passed through as Object. The page neither reads nor tests it in its own
    ''' code.
    ''' </summary>
    Public Property SiteIsClose
        Get
            SiteIsClose = ASPX_Inc_ConfigSetting.SiteIsClose
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.SiteIsClose = Value
        End Set
    End Property
    Public Property CloseIntro
        Get
            CloseIntro = ASPX_Inc_ConfigSetting.CloseIntro
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.CloseIntro = Value
        End Set
    End Property
    Public Property CompanyName
        Get
            CompanyName = ASPX_Inc_ConfigSetting.CompanyName
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.CompanyName = Value
        End Set
    End Property
    Public Property CreatTime
        Get
            CreatTime = ASPX_Inc_ConfigSetting.CreatTime
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.CreatTime = Value
        End Set
    End Property
    Public Property SiteICP
        Get
            SiteICP = ASPX_Inc_ConfigSetting.SiteICP
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.SiteICP = Value
        End Set
    End Property
    Public Property AdminMail
        Get
            AdminMail = ASPX_Inc_ConfigSetting.AdminMail
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.AdminMail = Value
        End Set
    End Property
    Public Property HtmlPath
        Get
            HtmlPath = ASPX_Inc_ConfigSetting.HtmlPath
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.HtmlPath = Value
        End Set
    End Property
    ''' <summary>
    ''' The setter only forwards the value, the same as the other settings in this region.
    ''' </summary>
    Public Property FNExtName
        Get
            FNExtName = ASPX_Inc_ConfigSetting.FNExtName
        End Get
        Set(ByVal Value)


            ASPX_Inc_ConfigSetting.FNExtName = Value
        End Set
    End Property
    Public Property FNType
        Get
            FNType = ASPX_Inc_ConfigSetting.FNType
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.FNType = Value
        End Set
    End Property
    Public Property ProFNType
        Get
            ProFNType = ASPX_Inc_ConfigSetting.ProFNType
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.ProFNType = Value
        End Set
    End Property
    ''' <summary>
    ''' The PerPage* values are forwarded as untyped Object. This page does no conversion or range
    ''' check, so zero or text reaches the config module unchanged.
    ''' </summary>
    Public Property PerPageInfo
        Get
            PerPageInfo = ASPX_Inc_ConfigSetting.PerPageInfo
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.PerPageInfo = Value
        End Set
    End Property
    Public Property PerPagePic
        Get
            PerPagePic = ASPX_Inc_ConfigSetting.PerPagePic
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.PerPagePic = Value
        End Set
    End Property

    Public Property PerPagePro
        Get
            PerPagePro = ASPX_Inc_ConfigSetting.PerPagePro
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.PerPagePro = Value
        End Set
    End Property
    Public Property PerPageShop
        Get
            PerPageShop = ASPX_Inc_ConfigSetting.PerPageShop
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.PerPageShop = Value
        End Set
    End Property
    Public Property PerPageDown
        Get
            PerPageDown = ASPX_Inc_ConfigSetting.PerPageDown
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.PerPageDown = Value
        End Set
    End Property
    Public Property PerPageJob
        Get
            PerPageJob = ASPX_Inc_ConfigSetting.PerPageJob
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.PerPageJob = Value
        End Set
    End Property
    Public Property NewIsClose
        Get
            NewIsClose = ASPX_Inc_ConfigSetting.NewIsClose
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.NewIsClose = Value
        End Set
    End Property
    ''' <summary>
    ''' NewDays is forwarded as untyped Object like the PerPage* settings. Nothing on this page
    ''' converts it or checks its range.
    ''' </summary>
    Public Property NewDays
        Get
            NewDays = ASPX_Inc_ConfigSetting.NewDays
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.NewDays = Value
        End Set
    End Property

    Public Property SysSkinID
        Get
            SysSkinID = ASPX_Inc_ConfigSetting.SysSkinID
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.SysSkinID = Value
        End Set
    End Property
    Public Property CateJobID
        Get
            CateJobID = ASPX_Inc_ConfigSetting.CateJobID
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.CateJobID = Value
        End Set
    End Property

    Public Property IndexTitle
        Get
            IndexTitle = ASPX_Inc_ConfigSetting.IndexTitle
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.IndexTitle = Value
        End Set
    End Property
    Public Property IndexFileName
        Get
            IndexFileName = ASPX_Inc_ConfigSetting.IndexFileName
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.IndexFileName = Value
        End Set
    End Property
    Public Property IndexKeywords
        Get
            IndexKeywords = ASPX_Inc_ConfigSetting.IndexKeywords
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.IndexKeywords = Value
        End Set
    End Property
    Public Property IndexDescription
        Get
            IndexDescription = ASPX_Inc_ConfigSetting.IndexDescription
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.IndexDescription = Value
        End Set
    End Property
    Public Property SplitText
        Get
            SplitText = ASPX_Inc_ConfigSetting.SplitText
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.SplitText = Value
        End Set
    End Property
    ''' <summary>
    ''' rsskin and sqlskin are forwarded to ASPX_Inc_ConfigSetting like the other settings, with no
    ''' processing on this page.
    ''' </summary>
    Public Property rsskin
        Get
            rsskin = ASPX_Inc_ConfigSetting.rsskin
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.rsskin = Value
        End Set
    End Property
    Public Property sqlskin
        Get
            sqlskin = ASPX_Inc_ConfigSetting.sqlskin
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.sqlskin = Value
        End Set
    End Property
    ''' <summary>
    ''' The six show_* properties each forward to the member of the same name on
    ''' ASPX_Inc_ConfigSetting, in both directions.
    ''' </summary>
    Public Property show_indextemplate
        Get
            show_indextemplate = ASPX_Inc_ConfigSetting.show_indextemplate
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.show_indextemplate = Value
        End Set
    End Property
    Public Property show_cssjs
        Get
            show_cssjs = ASPX_Inc_ConfigSetting.show_cssjs
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.show_cssjs = Value
        End Set
    End Property
    Public Property show_header
        Get
            show_header = ASPX_Inc_ConfigSetting.show_header
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.show_header = Value
        End Set
    End Property
    Public Property show_bottom
        Get
            show_bottom = ASPX_Inc_ConfigSetting.show_bottom
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.show_bottom = Value
        End Set
    End Property
    Public Property show_searchtemplate
        Get
            show_searchtemplate = ASPX_Inc_ConfigSetting.show_searchtemplate
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.show_searchtemplate = Value
        End Set
    End Property

    Public Property show_sitemaptemplate
        Get
            show_sitemaptemplate = ASPX_Inc_ConfigSetting.show_sitemaptemplate
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.show_sitemaptemplate = Value
        End Set
    End Property
    Public Property dataskin
        Get
            dataskin = ASPX_Inc_ConfigSetting.dataskin
        End Get
        Set(ByVal Value)
            ' dataskin, like every setting above it, reads and writes the module's member on each
            ' access, so the page never holds a stale value.
            ASPX_Inc_ConfigSetting.dataskin = Value
        End Set
    End Property

#End Region

End Class
