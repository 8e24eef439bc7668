' Renders the logged-in member's orders as an HTML table, twelve rows per page, with a paging bar
' below it. Page_Load puts this page into the host field and builds eight helper modules, handing
' each that reference. It then runs the listing routine. That routine initialises four of the
' modules, takes the member ID from the admin module and queries that member's orders newest first
' through an ADO command. It then writes one page of rows, with the header and left modules
' running before the table and the footer module after it. Nearly all the remaining members
' forward to fields or functions of those modules.
Imports System.Web.UI.Page
Partial Public Class _MemberCENTER_MyOrder
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Set to this page in Page_Load and copied into each module by Sytavex_Net_InitIncludeFiles;
    ''' later changes to it do not reach modules already built.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object As Object
    ''' <summary>
    ''' Rows per page. It becomes the recordset's PageSize, caps the row loop and is passed to
    ''' ShowPage. With 30 orders this gives pages of 12, 12 and 6.
    ''' </summary>
    Public Const Max As Integer = 12
    ''' <summary>
    ''' Holds the order recordset only while Sytavex_Net_Page_Init runs; that routine closes it
    ''' before returning.
    ''' </summary>
    Public rs As Object
    ''' <summary>
    ''' Counts the rows written for the current page, so the loop stops at Max even when more
    ''' records follow.
    ''' </summary>
    Public i As Object
    ''' <summary>
    ''' Requested page number. It comes from the "page" query value, goes to ShowPage as read, and
    ''' is then clamped to 1..Num before it positions the recordset.
    ''' </summary>
    Public P As Object
    ''' <summary>
    ''' Record count from the order query, handed to ShowPage.
    ''' </summary>
    Public Total As Object
    ''' <summary>
    ''' Page count used as the upper clamp for P. Nothing in this class assigns it; it reaches
    ''' Sytavex_Net_Page_Init only through ShowPage's by-reference parameter.
    ''' </summary>
    Public Num As Object
    Public sqlcon As Object
    ''' <summary>
    ''' Member whose orders are listed. It is copied from the admin module and bound as the query's
    ''' only parameter.
    ''' </summary>
    Public UserID As Object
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
    ''' <summary>
    ''' The only one of the Lang fields that this page reads. It is written as the text of the
    ''' single row shown when the member has no orders.
    ''' </summary>
    Public LangNothing As Object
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
    ''' <summary>
    ''' These module fields stay Nothing until Sytavex_Net_InitIncludeFiles runs, and they are reset
    ''' to Nothing by Sytavex_Net_UnloadIncludeFiles. Every forwarding property and method below
    ''' reads through one of them. Used before init or after unload, each of those members throws a
    ''' NullReferenceException.
    ''' </summary>
    Public ASPX_Conn As _Conn
    Public ASPX_MemberCENTER_Admin As _MemberCENTER_Admin
    Public ASPX_Function As _Function
    Public ASPX_Inc_ConfigSetting As _Inc_ConfigSetting
    Public ASPX_MemberCENTER_Page As _MemberCENTER_Page
    Public ASPX_MemberCENTER_Header As _MemberCENTER_Header
    Public ASPX_MemberCENTER_Left As _MemberCENTER_Left
    Public ASPX_MemberCENTER_Footer As _MemberCENTER_Footer
''' <summary>
''' Modules are built in a fixed order, with the connection module first. Each receives the host
''' reference before its own InitIncludeFiles runs, so the reference is already set during that
''' call. Unloading walks the modules in this same order.
''' </summary>
Public Sub Sytavex_Net_InitIncludeFiles()
    ASPX_Conn = New _Conn
    ' Assigned before the next line so the module's own init already sees the host page.
    ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
    ASPX_Conn.Sytavex_Net_InitIncludeFiles()
    ASPX_MemberCENTER_Admin = New _MemberCENTER_Admin
    ASPX_MemberCENTER_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
    ASPX_MemberCENTER_Admin.Sytavex_Net_InitIncludeFiles()
ASPX_Function = New _Function
ASPX_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
ASPX_Function.Sytavex_Net_InitIncludeFiles()
    ASPX_Inc_ConfigSetting = New _Inc_ConfigSetting
    ASPX_Inc_ConfigSetting.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
    ASPX_Inc_ConfigSetting.Sytavex_Net_InitIncludeFiles()
    ASPX_MemberCENTER_Page = New _MemberCENTER_Page
    ASPX_MemberCENTER_Page.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
    ASPX_MemberCENTER_Page.Sytavex_Net_InitIncludeFiles()
ASPX_MemberCENTER_Header = New _MemberCENTER_Header
ASPX_MemberCENTER_Header.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
ASPX_MemberCENTER_Header.Sytavex_Net_InitIncludeFiles()
ASPX_MemberCENTER_Left = New _MemberCENTER_Left
ASPX_MemberCENTER_Left.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
ASPX_MemberCENTER_Left.Sytavex_Net_InitIncludeFiles()
ASPX_MemberCENTER_Footer = New _MemberCENTER_Footer
ASPX_MemberCENTER_Footer.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
ASPX_MemberCENTER_Footer.Sytavex_Net_InitIncludeFiles()
End Sub
''' <summary>
''' Requires Sytavex_Net_InitIncludeFiles to have run. If any module field is Nothing, its call
''' throws and the modules after it are never unloaded. For example, if ASPX_Conn is Nothing, none
''' of the modules are unloaded. Because each field is cleared as it goes, a second call throws at
''' the first module.
''' </summary>
Public Sub Sytavex_Net_UnloadIncludeFiles()
    ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
    ASPX_Conn = Nothing
    ASPX_MemberCENTER_Admin.Sytavex_Net_UnloadIncludeFiles()
    ASPX_MemberCENTER_Admin = Nothing
ASPX_Function.Sytavex_Net_UnloadIncludeFiles()
ASPX_Function = Nothing
    ASPX_Inc_ConfigSetting.Sytavex_Net_UnloadIncludeFiles()
    ASPX_Inc_ConfigSetting = Nothing
    ASPX_MemberCENTER_Page.Sytavex_Net_UnloadIncludeFiles()
    ASPX_MemberCENTER_Page = Nothing
ASPX_MemberCENTER_Header.Sytavex_Net_UnloadIncludeFiles()
ASPX_MemberCENTER_Header = Nothing
ASPX_MemberCENTER_Left.Sytavex_Net_UnloadIncludeFiles()
ASPX_MemberCENTER_Left = Nothing
ASPX_MemberCENTER_Footer.Sytavex_Net_UnloadIncludeFiles()
ASPX_MemberCENTER_Footer = Nothing
End Sub
    '我的订单: 登录会员的订单, 分页列出, 订单号链接到 OrderShow.aspx
    Public Sub Sytavex_Net_Page_Init()
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_MemberCENTER_Admin.Sytavex_Net_Page_Init()
        ASPX_Function.Sytavex_Net_Page_Init()
        ASPX_Inc_ConfigSetting.Sytavex_Net_Page_Init()
        ' Read only after the admin module's Page_Init has run, so it takes whatever value that
        ' module holds at that point.
        UserID = ASPX_MemberCENTER_Admin.UserID
        ' cmd and bar are late-bound Objects, so every ADO member below is resolved at run time.
        Dim cmd = CreateObject("ADODB.Command"), bar
        ' Conn forwards to the connection module, so the command uses that module's connection
        ' object rather than one owned by this page.
        cmd.ActiveConnection = Conn
        ' The ? placeholder is filled positionally by the single parameter appended next, so the
        ' member ID never becomes part of the SQL text. ID descending puts the newest orders
        ' first.
        cmd.CommandText = "select ID,OrderNo,TotalPrice,State,AddTime from Sytavex_Order where MemberID=? order by ID desc"
        ' In ADO terms 3 is an integer type, 1 is an input parameter and 4 is its size in bytes.
        ' The value is UserID as it stands.
        cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, UserID))
        rs = cmd.Execute()
        ' With PageSize set, setting AbsolutePage to P later moves to record (P-1)*12+1. For
        ' example, page 3 starts at record 25.
        rs.PageSize = Max
        Total = rs.RecordCount
        ' Appending an empty string turns a missing query value into "", and Val of that is 0. Val
        ' also reads leading digits only: "2" gives 2, "3x" gives 3 and "abc" gives 0. A 0 is then
        ' raised to 1 by the clamp.
        P = Val(Request.QueryString("page") & "")
        ' ShowPage gets P before clamping, so the bar is built from the page number exactly as
        ' requested. Num is passed by reference and is read by the clamp that follows.
        bar = ShowPage(Total, Max, P, Num)
        ' Lower clamp first, then upper. With Num = 3, a request for page 99 becomes 3 and page 0
        ' becomes 1. If Num is 0, P ends at 0, but the EOF branch below then never uses it.
        If P < 1 Then P = 1
        If P > Num Then P = Num
        ' Header and left run after the query is paged but before the table, so anything they
        ' write to the response comes before it.
        ASPX_MemberCENTER_Header.Sytavex_Net_Page_Init()
        ASPX_MemberCENTER_Left.Sytavex_Net_Page_Init()
        ' Column order here must match the four cells written per row in the loop.
        Response.Write("<h2>My orders</h2><table id=""orders""><tr><th>Order No.</th><th>Placed</th><th>Total</th><th>State</th></tr>")
        ' With no orders there is no page to move to, so AbsolutePage is set only when the
        ' recordset has rows; otherwise one spanning row replaces the list.
        If rs.EOF Then Response.Write("<tr><td colspan=""4"">" & LangNothing & "</td></tr>") Else rs.AbsolutePage = P
        i = 0
        ' VB's And evaluates both sides on every pass. The loop ends on whichever limit comes
        ' first: with 30 orders, page 1 stops at i = 12, while page 3 starts at record 25 and
        ' stops at EOF after 6 rows.
        Do While Not rs.EOF And i < Max
            ' Appending "" turns a database null into an empty string before HtmlEncode and Val,
            ' so a null price prints as 0.00. A price of 12.5 prints as 12.50. The extra
            ' parentheses around AddTime pass a copy to FormatDate's ByRef parameter. Choose is
            ' 1-based, hence the +1: state 0 shows New and state 4 shows Cancelled. A state
            ' outside 0..4 makes Choose return Nothing, which leaves the cell empty.
            Response.Write("<tr><td><a href=""OrderShow.aspx?ID=" & rs("ID") & """>" & Server.HtmlEncode(rs("OrderNo") & "") & "</a></td><td>" & FormatDate((rs("AddTime")), 1) & "</td><td>" & Format(Val(rs("TotalPrice") & ""), "0.00") & "</td><td>" & Choose(Val(rs("State") & "") + 1, "New", "Confirmed", "Shipped", "Finished", "Cancelled") & "</td></tr>")
            i = i + 1
            rs.MoveNext()
        Loop
        ' bar is the markup ShowPage returned, placed after the closed table.
        Response.Write("</table><p>" & bar & "</p>")
        ' Only the recordset is closed; the connection stays with the connection module and is
        ' left open here.
        rs.Close()
        ' Runs last, so any footer output follows the table and the paging bar.
        ASPX_MemberCENTER_Footer.Sytavex_Net_Page_Init()
    End Sub
    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This must come before Sytavex_Net_InitIncludeFiles, because each module receives a copy
        ' of whatever this field holds at that moment. If the order were reversed, every module
        ' would receive Nothing. Setting the field afterwards would not reach them, since each
        ' module keeps its own field.
        Sytavex_Net_Host_Class_Object = Me
        Sytavex_Net_InitIncludeFiles()
        ' Needs the modules built by the previous call, because its first step calls into them.
        Sytavex_Net_Page_Init()
    End Sub
    ''' <summary>
    ''' Conn, ConnStr and DB read and write the connection module's fields, so a value set here is
    ''' the one that module and the query above see.
    ''' </summary>
    Public Property Conn() As Object
        Get
            Return ASPX_Conn.Conn
        End Get
        Set(ByVal value As Object)
            ASPX_Conn.Conn = value
        End Set
    End Property
    Public Property ConnStr() As Object
        Get
            Return ASPX_Conn.ConnStr
        End Get
        Set(ByVal value As Object)
            ASPX_Conn.ConnStr = value
        End Set
    End Property
    Public Property DB() As Object
        Get
            Return ASPX_Conn.DB
        End Get
        Set(ByVal value As Object)
            ASPX_Conn.DB = value
        End Set
    End Property
    ''' <summary>
    ''' Forwards to the connection module. Sytavex_Net_Page_Init closes its own recordset directly
    ''' instead of going through CloseRs.
    ''' </summary>
    Public Function CloseConn()
        Return ASPX_Conn.CloseConn()
    End Function
    Public Function CloseRs()
        Return ASPX_Conn.CloseRs()
    End Function
    ''' <summary>
    ''' These Shared properties return fixed values and touch no module field, so unlike the
    ''' forwarders they work before init and without an instance.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn() As Object
        Get
            Return ("Conn")
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS() As Object
        Get
            Return ("RS")
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO() As Object
        Get
            Return ("FSO")
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP() As Object
        Get
            Return ("HTTP")
        End Get
    End Property
    Public Shared ReadOnly Property Charsetutf8() As Object
        Get
            Return ("utf-8")
        End Get
    End Property
    ''' <summary>
    ''' Together with the next two these are consistent: 8 bits times 4 bytes gives the 32 bits per
    ''' word.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_BYTE() As Object
        Get
            Return (8)
        End Get
    End Property
    Public Shared ReadOnly Property BYTES_TO_A_WORD() As Object
        Get
            Return (4)
        End Get
    End Property
    Public Shared ReadOnly Property BITS_TO_A_WORD() As Object
        Get
            Return (32)
        End Get
    End Property
    ''' <summary>
    ''' The getter names ASPX_Inc_MD5 and the setter ASPX_Inc_Md5. VB names are case-insensitive, so
    ''' both reach the same member.
    ''' </summary>
    Public Property m_lOnBits() As Object '得到1-32位的全1数组(具体的二进制都为1)
        Get
            Return ASPX_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal value As Object)
            ASPX_Function.ASPX_Inc_Md5.m_lOnBits = value
        End Set
    End Property
    Public Property m_l2Power() As Object '得到2的0-31次方的数组
        Get
            Return ASPX_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal value As Object)
            ASPX_Function.ASPX_Inc_Md5.m_l2Power = value
        End Set
    End Property
    ''' <summary>
    ''' Forwards to the language module held inside the function module, so it needs both of them to
    ''' be built.
    ''' </summary>
    Public Property SytavexLangText() As Object  '初始化的语言数组
        Get
            Return ASPX_Function.ASPX_Inc_Language.SytavexLangText
        End Get
        Set(ByVal value As Object)  '初始化的语言数组
            ASPX_Function.ASPX_Inc_Language.SytavexLangText = value
        End Set
    End Property
    ''' <summary>
    ''' Both arguments are ByRef and passed straight through, so any assignment the function module
    ''' makes to them reaches the caller's variables.
    ''' </summary>
    Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
        ASPX_Function.ReturnMsgBox(message, gourl)
    End Sub
    Public Sub ReturnMsgBoxB2(ByRef message)
        ASPX_Function.ReturnMsgBoxB2(message)
    End Sub
    Public Sub ReturnMsgBoxB3(ByRef message)
        ASPX_Function.ReturnMsgBoxB3(message)
    End Sub
    Public Sub ReturnMsgBoxB4(ByRef message)
        ASPX_Function.ReturnMsgBoxB4(message)
    End Sub
    ''' <summary>
    ''' Like the other three round steps, each argument is passed ByRef, so any change the MD5
    ''' module makes to a, or to any other argument, is written back to the caller's variable.
    ''' </summary>
    Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
    End Sub
    Public Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
        Return ASPX_Function.SendMyMail(mailsend, tomail, title, content)
    End Function
    ''' <summary>
    ''' These checks take ByVal arguments, so the caller's variables stay unchanged whatever the
    ''' callee does with them.
    ''' </summary>
    Public Function CheckNull(ByVal sValue, ByVal cValue)
        Return ASPX_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function
    Public Function CheckRadio(ByVal sValue, ByVal cValue)
        Return ASPX_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function
    Public Function MCheckRadio(ByVal sValue, ByVal cValue)
        Return ASPX_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function
    Public Function CheckSelect(ByVal sValue, ByVal cValue)
        Return ASPX_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function
    Public Function InStrCheck(ByVal cValue, ByVal iValue)
        Return ASPX_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function
    Public Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue)
        Return ASPX_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function
    Public Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue)
        Return ASPX_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function
    ''' <summary>
    ''' Types and sTime are ByRef. To protect a field, wrap the argument in parentheses, as the
    ''' order loop does, so only a copy is passed.
    ''' </summary>
    Public Function FormatDate(ByRef sTime, ByRef Types)
        Return ASPX_Function.ASPX_Inc_Function.FormatDate(sTime, Types)
    End Function
    Public Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
        Return ASPX_Function.ASPX_Inc_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function
    Public Function TitleSignIcon(ByVal tValue)
        Return ASPX_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function
    Public Function DiffDay(ByRef sTime)
        Return ASPX_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function
    Public Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
        Return ASPX_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function
    Public Function MyState(ByRef s)
        Return ASPX_Function.ASPX_Inc_Function.MyState(s)
    End Function
    Public Function FilterBadWord(ByRef c, ByRef b)
        Return ASPX_Function.ASPX_Inc_Function.FilterBadWord(c, b)
    End Function
    Public Function StopBadWord(ByRef c, ByRef b)
        Return ASPX_Function.ASPX_Inc_Function.StopBadWord(c, b)
    End Function
    Public Function StopReg(ByRef c, ByRef b)
        Return ASPX_Function.ASPX_Inc_Function.StopReg(c, b)
    End Function
    Public Function htmlencode2(ByRef Sytavex_Net_Str)
        Return ASPX_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function
    Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        Return ASPX_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function
    ''' <summary>
    ''' Forwards to the MD5 module inside the function module. Its ByRef arguments reach the caller
    ''' unchanged in identity.
    ''' </summary>
    Public Function MD5(ByRef sMessage, ByRef stype)
        Return ASPX_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function
    Public Function WordToHex(ByRef lValue)
        Return ASPX_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function
    Public Function ConvertToWordArray(ByRef sMessage)
        Return ASPX_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    Public Function md5_F(ByRef x, ByRef y, ByRef z)
        Return ASPX_Function.ASPX_Inc_MD5.md5_F(x, y, z)
    End Function
    Public Function md5_G(ByRef x, ByRef y, ByRef z)
        Return ASPX_Function.ASPX_Inc_MD5.md5_G(x, y, z)
    End Function
    Public Function md5_H(ByRef x, ByRef y, ByRef z)
        Return ASPX_Function.ASPX_Inc_MD5.md5_H(x, y, z)
    End Function
    Public Function md5_I(ByRef x, ByRef y, ByRef z)
        Return ASPX_Function.ASPX_Inc_MD5.md5_I(x, y, z)
    End Function
    Public Function LShift(ByRef lValue, ByRef iShiftBits)
        Return ASPX_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
    End Function
    Public Function RShift(ByRef lValue, ByRef iShiftBits)
        Return ASPX_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
    End Function
    Public Function RotateLeft(ByRef lValue, ByRef iShiftBits)
        Return ASPX_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
    End Function
    Public Function AddUnsigned(ByRef lX, ByRef lY)
        Return ASPX_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function
    ''' <summary>
    ''' All the configuration properties from here down read and write the config module's fields
    ''' directly. A value set through this page is therefore what any other code sharing that module
    ''' instance reads.
    ''' </summary>
    Public Property sqlsetting() As Object
        Get
            Return ASPX_Inc_ConfigSetting.sqlsetting
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.sqlsetting = value
        End Set
    End Property
    Public Property rssetting() As Object
        Get
            Return ASPX_Inc_ConfigSetting.rssetting
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.rssetting = value
        End Set
    End Property
    Public Property cachesysdata() As Object
        Get
            Return ASPX_Inc_ConfigSetting.cachesysdata
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.cachesysdata = value
        End Set
    End Property
    Public Property TemplateHtml() As Object
        Get
            Return ASPX_Inc_ConfigSetting.TemplateHtml
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.TemplateHtml = value
        End Set
    End Property
    Public Property FName() As Object
        Get
            Return ASPX_Inc_ConfigSetting.FName
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.FName = value
        End Set
    End Property
    Public Property MainMenuID() As Object
        Get
            Return ASPX_Inc_ConfigSetting.MainMenuID
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.MainMenuID = value
        End Set
    End Property
    Public Property SiteName() As Object
        Get
            Return ASPX_Inc_ConfigSetting.SiteName
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.SiteName = value
        End Set
    End Property
    Public Property SiteIsClose() As Object
        Get
            Return ASPX_Inc_ConfigSetting.SiteIsClose
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.SiteIsClose = value
        End Set
    End Property
    Public Property CloseIntro() As Object
        Get
            Return ASPX_Inc_ConfigSetting.CloseIntro
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.CloseIntro = value
        End Set
    End Property
    Public Property CompanyName() As Object
        Get
            Return ASPX_Inc_ConfigSetting.CompanyName
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.CompanyName = value
        End Set
    End Property
    Public Property CreatTime() As Object
        Get
            Return ASPX_Inc_ConfigSetting.CreatTime
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.CreatTime = value
        End Set
    End Property
    Public Property SiteICP() As Object
        Get
            Return ASPX_Inc_ConfigSetting.SiteICP
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.SiteICP = value
        End Set
    End Property
    Public Property AdminMail() As Object
        Get
            Return ASPX_Inc_ConfigSetting.AdminMail
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.AdminMail = value
        End Set
    End Property
    Public Property HtmlPath() As Object
        Get
            Return ASPX_Inc_ConfigSetting.HtmlPath
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.HtmlPath = value
        End Set
    End Property
    Public Property FNExtName() As Object
        Get
            Return ASPX_Inc_ConfigSetting.FNExtName
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.FNExtName = value
        End Set
    End Property
    Public Property FNType() As Object
        Get
            Return ASPX_Inc_ConfigSetting.FNType
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.FNType = value
        End Set
    End Property
    Public Property ProFNType() As Object
        Get
            Return ASPX_Inc_ConfigSetting.ProFNType
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.ProFNType = value
        End Set
    End Property
    Public Property PerPageInfo() As Object
        Get
            Return ASPX_Inc_ConfigSetting.PerPageInfo
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.PerPageInfo = value
        End Set
    End Property
    Public Property PerPagePic() As Object
        Get
            Return ASPX_Inc_ConfigSetting.PerPagePic
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.PerPagePic = value
        End Set
    End Property
    Public Property PerPagePro() As Object
        Get
            Return ASPX_Inc_ConfigSetting.PerPagePro
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.PerPagePro = value
        End Set
    End Property
    Public Property PerPageShop() As Object
        Get
            Return ASPX_Inc_ConfigSetting.PerPageShop
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.PerPageShop = value
        End Set
    End Property
    Public Property PerPageDown() As Object
        Get
            Return ASPX_Inc_ConfigSetting.PerPageDown
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.PerPageDown = value
        End Set
    End Property
    Public Property PerPageJob() As Object
        Get
            Return ASPX_Inc_ConfigSetting.PerPageJob
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.PerPageJob = value
        End Set
    End Property
    Public Property NewIsClose() As Object
        Get
            Return ASPX_Inc_ConfigSetting.NewIsClose
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.NewIsClose = value
        End Set
    End Property
    Public Property NewDays() As Object
        Get
            Return ASPX_Inc_ConfigSetting.NewDays
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.NewDays = value
        End Set
    End Property
    Public Property SysSkinID() As Object
        Get
            Return ASPX_Inc_ConfigSetting.SysSkinID
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.SysSkinID = value
        End Set
    End Property
    Public Property CateJobID() As Object
        Get
            Return ASPX_Inc_ConfigSetting.CateJobID
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.CateJobID = value
        End Set
    End Property
    Public Property IndexTitle() As Object
        Get
            Return ASPX_Inc_ConfigSetting.IndexTitle
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.IndexTitle = value
        End Set
    End Property
    Public Property IndexFileName() As Object
        Get
            Return ASPX_Inc_ConfigSetting.IndexFileName
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.IndexFileName = value
        End Set
    End Property
    Public Property IndexKeywords() As Object
        Get
            Return ASPX_Inc_ConfigSetting.IndexKeywords
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.IndexKeywords = value
        End Set
    End Property
    Public Property IndexDescription() As Object
        Get
            Return ASPX_Inc_ConfigSetting.IndexDescription
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.IndexDescription = value
        End Set
    End Property
    Public Property SplitText() As Object
        Get
            Return ASPX_Inc_ConfigSetting.SplitText
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.SplitText = value
        End Set
    End Property
    ''' <summary>
    ''' The skin recordset and its SQL text live in the config module; this page only forwards to
    ''' them.
    ''' </summary>
    Public Property rsskin() As Object
        Get
            Return ASPX_Inc_ConfigSetting.rsskin
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.rsskin = value
        End Set
    End Property
    Public Property sqlskin() As Object
        Get
            Return ASPX_Inc_ConfigSetting.sqlskin
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.sqlskin = value
        End Set
    End Property
    Public Property show_indextemplate() As Object
        Get
            Return ASPX_Inc_ConfigSetting.show_indextemplate
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.show_indextemplate = value
        End Set
    End Property
    Public Property show_cssjs() As Object
        Get
            Return ASPX_Inc_ConfigSetting.show_cssjs
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.show_cssjs = value
        End Set
    End Property
    Public Property show_header() As Object
        Get
            Return ASPX_Inc_ConfigSetting.show_header
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.show_header = value
        End Set
    End Property
    Public Property show_bottom() As Object
        Get
            Return ASPX_Inc_ConfigSetting.show_bottom
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.show_bottom = value
        End Set
    End Property
    Public Property show_searchtemplate() As Object
        Get
            Return ASPX_Inc_ConfigSetting.show_searchtemplate
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.show_searchtemplate = value
        End Set
    End Property
    Public Property show_sitemaptemplate() As Object
        Get
            Return ASPX_Inc_ConfigSetting.show_sitemaptemplate
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.show_sitemaptemplate = value
        End Set
    End Property
    Public Property dataskin() As Object
        Get
            Return ASPX_Inc_ConfigSetting.dataskin
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.dataskin = value
        End Set
    End Property
    ''' <summary>
    ''' All four parameters are ByRef, so anything ShowPage assigns to Total, P or Num lands in this
    ''' page's fields. Max is a constant, so VB passes a temporary for it and any write to it is
    ''' dropped.
    ''' </summary>
    Public Function ShowPage(ByRef Total, ByRef Max, ByRef P, ByRef Num)
        Return ASPX_MemberCENTER_Page.ShowPage(Total, Max, P, Num)
    End Function
End Class
