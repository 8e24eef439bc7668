' Lists, one page at a time, the messages stored for the signed-in member, as an HTML table.
' Page_Load makes the page its own host, builds the helper objects through
' Sytavex_Net_InitIncludeFiles, then runs Sytavex_Net_Page_Init, which does the query, paging and
' output. The class's own state is the recordset, the page counters and the helper references.
' Most other members are thin wrappers that forward to those helpers, so they throw
' NullReferenceException if used before the helpers are built.
Imports System
Imports System.IO.StringWriter
Imports Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Web.HttpContext
Imports System.Web
Imports System.Web.UI
Imports System.Math
Imports System.Web.HttpUtility
Imports System.Web.UI.Page

Public Class _MemberCENTER_Message
Inherits System.Web.UI.Page
	''' <summary>
	''' Holds the page object itself, set in Page_Load. Sytavex_Net_InitIncludeFiles hands this same
	''' reference to every helper, so it must be assigned before that call.
	''' </summary>
	Public Sytavex_Net_Host_Class_Object As Object
'/*---------------------------------------------------------*/
    	Public Const Max  =  12
		''' <summary>
		''' These fields are untyped, so they are Object and late-bound. rs is the message
		''' recordset, P the requested page, Total the record count, Num the page count ShowPage can
		''' hand back through its ByRef parameter, and i the per-page row counter.
		''' </summary>
		Public rs, i, P, Total, Num, sqlcon
		Public UserID, LevelID, IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig, DataBaseName, ExtName, SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword, sql
		Public SytavexLanguage, LangSkinResult, LangSkinMessage, LangRunSubErr, LangBarMessage, LangSource, LangAuthor, LangPreNextNo, LangInfoPre, LangInfoNext, LangProPre, LangProNext
		Public LangNothing, LangUserName, LangPassword, LangMemberReg, LangSearchHigh, LangSearchLow, LangSearchNumber, LangSelectDefault, LangSelectClass, LangSearchInfo, LangSearchPro, LangSInfoDefault, LangSProDefault, LangSearchErr, LangSearchAdv, LangSAdvIntro, LangSystemErr, LangSystemMsg, LangTrueName, LangGender, LangBirthday, LangIDNum, LangMarry, LangMarryNo, LangMarryYes, LangHeight, LangHeightUnit, LangLocation, LangWorkYear, LangEnLevel, LangNormal, LangGood, LangVeryGood, LangEnClass, LangEnClassRem, LangLanguage, LangPCLevel, LangEduLevel, LangEdu1, LangEdu2, LangEdu3, LangEdu4, LangEdu5, LangEdu6, LangEduIntro, LangWorkIntro, LangSpecial, LangJobFunction, LangSalary, LangSalaryRem, LangAvaliDay, LangAvaliDay1, LangAvaliDay2, LangAvaliDay3, LangAvaliDay4, LangAvaliDay5, LangAvaliDay6, LangSelfIntro, LangMale, LangFemale, LangAge, LangMobile, LangTel, LangEmail, LangQQ, LangMSN, LangIndustry, LangPosition, LangCompany, LangAddress, LangPostCode, LangHttp, LangTitle, LangContent, LangIsMasterShow, LangYes, LangNo, LangReset, LangSubmit, LangVoteSubmit, LangVoteView, LangVoteViewBtn, LangCodeID, LangPrice, LangMPrice, LangDetail, LangOrder, LangSPrice, LangRMB, LangPageFirst, LangPagePrev, LangPageNext, LangPageLast, LangPageTotal, LangPageUnit, LangPageCount
		Public LangJobSalary, LangJobDetail, LangJobName, LangJobNum, LangJobZone, LangJobEnd, LangJobStart, LangJobManage, LangApplyName, LangApply, LangdownNum, LangdownFile
		Public LangProCode, LangClickSelect, LangNavHome, LangMailSubmit, LangMailCancel, LangMailValue, LangVCodeName, LangVCode, LangVCodeTitle, LangFeedProName, LangFeedProNum, LangFeedBoxMsg
		''' <summary>
		''' One reference per helper class. They stay Nothing until Sytavex_Net_InitIncludeFiles
		''' runs, and every forwarding member below reads through them.
		''' </summary>
		Public ASPX_Conn As _Conn
Public ASPX_MemberCENTER_Admin As _MemberCENTER_Admin
Public ASPX_Function As _Function
Public ASPX_Inc_ConfigSetting As _Inc_ConfigSetting
Public ASPX_MemberCENTER_Page As _MemberCENTER_Page

Public ASPX_MemberCENTER_Header As _MemberCENTER_Header
Public ASPX_MemberCENTER_Left As _MemberCENTER_Left
Public ASPX_MemberCENTER_Footer As _MemberCENTER_Footer

'/*---------------------------------------------------------*/
Public Sub Sytavex_Net_InitIncludeFiles()
	' The helpers are created in a fixed order: connection first, then admin, functions, settings,
	' paging and the layout pieces. Each one is given the host before its own
	' Sytavex_Net_InitIncludeFiles call, so that call already sees the page.
	ASPX_Conn = New _Conn
	ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
	ASPX_Conn.Sytavex_Net_InitIncludeFiles()
	ASPX_MemberCENTER_Admin = New _MemberCENTER_Admin
	ASPX_MemberCENTER_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
	ASPX_MemberCENTER_Admin.Sytavex_Net_InitIncludeFiles()
	ASPX_Function = new _Function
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
'/*---------------------------------------------------------*/
Public Sub Sytavex_Net_UnloadIncludeFiles()
	' This is only valid after Sytavex_Net_InitIncludeFiles. If a helper field is still Nothing,
	' the first call here throws NullReferenceException. Each helper is unloaded before its field
	' is cleared, in the same order used at start-up, not in reverse.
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
'会员短消息: 管理员发给登录会员的消息, 分页列出, 标题链接到 MessageShow.aspx
Public Sub Sytavex_Net_Page_Init()
	' The first four helpers are initialised before the query. UserID is copied from the admin
	' helper only after that helper's Page_Init has run, so the copy takes whatever value its
	' Page_Init leaves.
	ASPX_Conn.Sytavex_Net_Page_Init()
	ASPX_MemberCENTER_Admin.Sytavex_Net_Page_Init()
	ASPX_Function.Sytavex_Net_Page_Init()
	ASPX_Inc_ConfigSetting.Sytavex_Net_Page_Init()
	UserID = ASPX_MemberCENTER_Admin.UserID
	' Late-bound ADO Command. Conn comes through the Conn property, so it is whatever connection
	' the connection helper currently holds.
	Dim cmd = CreateObject("ADODB.Command"), bar
	cmd.ActiveConnection = Conn
	' Newest messages come first because of the ID descending order. The member is matched by a
	' positional ? placeholder rather than by text pasted into the SQL.
	cmd.CommandText = "select ID,Title,IsRead,AddTime from Sytavex_Message where MemberID=? order by ID desc"
	' Type 3 is adInteger and direction 1 is adParamInput, with size 4 bytes. UserID is bound as
	' an integer input for the single ? in the query.
	cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, UserID))
	rs = cmd.Execute()
	' With PageSize 12, setting AbsolutePage later jumps to record (P-1)*12+1. For example, P = 3
	' starts at record 25.
	rs.PageSize = Max
	' Total is the count ADO reports for this recordset. It is passed to ShowPage to build the
	' page bar.
	Total = rs.RecordCount
	' Appending "" turns a missing query value into "", and Val("") gives 0. Val reads only the
	' leading number, so "page=abc" gives 0 and "page=2x" gives 2.
	P = Val(Request.QueryString("page") & "")
	' ShowPage gets the raw, unclamped P. Every argument is ByRef, so it can write Num back. Max
	' is a constant here, so VB passes a temporary copy and any change to it is dropped. The
	' returned page-bar markup is kept in bar and written after the table.
	bar = ShowPage(Total, Max, P, Num)
	' The clamp runs after ShowPage. It first raises P to at least 1 and then caps it at Num, so
	' "page=0" becomes 1 and a page past the end becomes the last page.
	If P < 1 Then P = 1
	If P > Num Then P = Num
	' Header and left-panel initialisation run only after the query and paging are done, and
	' before any table markup is written.
	ASPX_MemberCENTER_Header.Sytavex_Net_Page_Init()
	ASPX_MemberCENTER_Left.Sytavex_Net_Page_Init()
	' The column headings mix a language field (LangTitle) with fixed English text for the other
	' two columns.
	Response.Write("<h2>Messages</h2><table id=""messages""><tr><th>" & LangTitle & "</th><th>Sent</th><th>Read</th></tr>")
	' On an empty result, one row spanning all 3 columns shows LangNothing, and AbsolutePage is
	' never set. Otherwise the cursor jumps to the first record of page P.
	If rs.EOF Then Response.Write("<tr><td colspan=""3"">" & LangNothing & "</td></tr>") Else rs.AbsolutePage = P
	' i counts rows written on this page. It must be reset here because it is a class field, not a
	' local.
	i = 0
	' The loop stops at whichever comes first: end of data or 12 rows. With 30 records and P = 3
	' it writes records 25–30, six rows, and then ends on EOF. VB's And evaluates both sides, but
	' i < Max involves no recordset access.
	Do While Not rs.EOF And i < Max
		' The title is passed through Server.HtmlEncode, and & "" first turns a database null into
		' "", so characters like < show as text. The ID goes into the link unencoded. The extra
		' parentheses around rs("AddTime") pass a copy to the ByRef FormatDate parameter. The read
		' flag becomes LangYes or LangNo through CheckIsNo.
		Response.Write("<tr><td><a href=""MessageShow.aspx?ID=" & rs("ID") & """>" & Server.HtmlEncode(rs("Title") & "") & "</a></td><td>" & FormatDate((rs("AddTime")), 1) & "</td><td>" & CheckIsNo(rs("IsRead"), LangYes, LangNo) & "</td></tr>")
		i = i + 1
		rs.MoveNext()
	Loop
	' The page bar built before any rows were written is placed under the table.
	Response.Write("</table><p>" & bar & "</p>")
	' Only the recordset is closed here. The connection it used belongs to the connection helper
	' and is left open by this method.
	rs.Close()
	' The footer's initialisation is the last step, after the table and page bar are written and
	' the recordset is closed.
	ASPX_MemberCENTER_Footer.Sytavex_Net_Page_Init()
End Sub
'/*---------------------------------------------------------*/
Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
	' Order matters: the host must be Me before the helpers are built, and the helpers must exist
	' before Sytavex_Net_Page_Init dereferences them.
	Sytavex_Net_Host_Class_Object = Me
	Sytavex_Net_InitIncludeFiles()
    Sytavex_Net_Page_Init()
End Sub
'/*---------------------------------------------------------*/
Public Property Conn() As Object
        Get
            ' There is no local copy; reads and writes go straight to ASPX_Conn. Until
            ' Sytavex_Net_InitIncludeFiles has run, ASPX_Conn is Nothing and this throws.
            Return ASPX_Conn.Conn
        End Get
        Set(ByVal value As Object)
            ASPX_Conn.Conn = value
        End Set
    End Property
''' <summary>
''' Like Conn, ConnStr and DB keep no local value. They read and write the connection helper's
''' members, so a change made here is seen by that helper too.
''' </summary>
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
''' Returns whatever the connection helper's CloseConn returns. CloseRs below works the same way,
''' with nothing done on this page.
''' </summary>
Public Function CloseConn()
    CloseConn = ASPX_Conn.CloseConn()
End Function
Public Function CloseRs()
    CloseRs = ASPX_Conn.CloseRs()
End Function
''' <summary>
''' Returns the text of a classic ASP statement, not a live object. Chr(34) supplies the double
''' quotes around the ProgID. The other CE_ properties build their strings the same way.
''' </summary>
Public Shared ReadOnly Property CE_Conn() As Object
   Get
            Return "set Conn=Server.CreateObject(" & Chr(34) & "ADODB.CONNECTION" & Chr(34) & ")"
   End Get
End Property
Public Shared ReadOnly Property CE_RS() As Object
   Get
            Return "Set RS=Server.CreateObject(" & Chr(34) & "ADODB.RECORDSET" & Chr(34) & ")"
   End Get
End Property
Public Shared ReadOnly Property CE_FSO() As Object
   Get
            Return "Server.CreateObject(" & Chr(34) & "Scripting.FileSystemObject" & Chr(34) & ")"
   End Get
End Property
Public Shared ReadOnly Property CE_HTTP() As Object
   Get
            Return "Server.CreateObject(" & Chr(34) & "MSXML2.XMLHTTP" & Chr(34) & ")"
   End Get
End Property
Public Shared ReadOnly Property Charsetutf8() As Object
   Get
            Return "charset=utf-8"
   End Get
End Property

	''' <summary>
	''' These three constants agree with each other: 4 bytes per word times 8 bits per byte gives
	''' the 32 bits per word.
	''' </summary>
	Public Shared ReadOnly Property BITS_TO_A_BYTE() As Object
       Get
           Return 8
       End Get
    End Property
	Public Shared ReadOnly Property BYTES_TO_A_WORD() As Object
        Get
            Return 4
        End Get
    End Property
	Public Shared ReadOnly Property BITS_TO_A_WORD() As Object
        Get
            Return 32
        End Get
    End Property
	''' <summary>
	''' m_lOnBits and m_l2Power have no local storage. They reach two levels down, through
	''' ASPX_Function into its ASPX_Inc_MD5 member, so ASPX_Function must already be built.
	''' </summary>
	Public Property m_lOnBits() As Object
        Get
            Return ASPX_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal value As Object)
            ASPX_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property
	Public Property m_l2Power() As Object
        Get
            Return ASPX_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal value As Object)
            ASPX_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property

	''' <summary>
	''' The language text lives on the function helper's language member. Reads and writes here go
	''' straight to it.
	''' </summary>
	Public Property SytavexLangText() As Object
        Get
            Return ASPX_Function.ASPX_Inc_Language.SytavexLangText
        End Get
        Set(ByVal value As Object)
            ASPX_Function.ASPX_Inc_Language.SytavexLangText = value
        End Set
    End Property

	''' <summary>
	''' Arguments are taken ByRef and passed on as variables. If the helper's parameters are also
	''' ByRef, its writes reach the original caller; the same holds for the other message-box
	''' wrappers.
	''' </summary>
	Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
    Call ASPX_Function.ReturnMsgBox(message , gourl)
    End Sub
	Public Sub ReturnMsgBoxB2(ByRef message)
    Call ASPX_Function.ReturnMsgBoxB2(message)
    End Sub
	Public Sub ReturnMsgBoxB3(ByRef message)
    Call ASPX_Function.ReturnMsgBoxB3(message)
    End Sub
	Public Sub ReturnMsgBoxB4(ByRef message)
    Call ASPX_Function.ReturnMsgBoxB4(message)
    End Sub

	''' <summary>
	''' The four md5_ round wrappers take all seven arguments ByRef and pass the variables through.
	''' If the MD5 helper's parameters are ByRef, its changes to a, b, c and d reach this caller.
	''' </summary>
	Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
    Call ASPX_Function.ASPX_Inc_MD5.md5_FF(a , b , c , d , x , s , ac)
    End Sub
	Public Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
    Call ASPX_Function.ASPX_Inc_MD5.md5_GG(a , b , c , d , x , s , ac)
    End Sub
	Public Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
    Call ASPX_Function.ASPX_Inc_MD5.md5_HH(a , b , c , d , x , s , ac)
    End Sub
	Public Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
    Call ASPX_Function.ASPX_Inc_MD5.md5_II(a , b , c , d , x , s , ac)
    End Sub

	Public Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
    SendMyMail = ASPX_Function.SendMyMail(mailsend , tomail , title , content)
    End Function
	''' <summary>
	''' The shift, rotate and add helpers return the MD5 member's result unchanged. This page adds
	''' no masking or range checks of its own.
	''' </summary>
	Public Function LShift(ByRef lValue, ByRef iShiftBits)
    LShift = ASPX_Function.ASPX_Inc_MD5.LShift(lValue , iShiftBits)
    End Function
	Public Function RShift(ByRef lValue, ByRef iShiftBits)
    RShift = ASPX_Function.ASPX_Inc_MD5.RShift(lValue , iShiftBits)
    End Function
	Public Function RotateLeft(ByRef lValue, ByRef iShiftBits)
    RotateLeft = ASPX_Function.ASPX_Inc_MD5.RotateLeft(lValue , iShiftBits)
    End Function
	Public Function AddUnsigned(ByRef lX, ByRef lY)
    AddUnsigned = ASPX_Function.ASPX_Inc_MD5.AddUnsigned(lX , lY)
    End Function
	Public Function md5_F(ByRef x, ByRef y, ByRef z)
    md5_F = ASPX_Function.ASPX_Inc_MD5.md5_F(x , y , z)
    End Function
	Public Function md5_G(ByRef x, ByRef y, ByRef z)
    md5_G = ASPX_Function.ASPX_Inc_MD5.md5_G(x , y , z)
    End Function
	Public Function md5_H(ByRef x, ByRef y, ByRef z)
    md5_H = ASPX_Function.ASPX_Inc_MD5.md5_H(x , y , z)
    End Function
	Public Function md5_I(ByRef x, ByRef y, ByRef z)
    md5_I = ASPX_Function.ASPX_Inc_MD5.md5_I(x , y , z)
    End Function
	Public Function ConvertToWordArray(ByRef sMessage)
    ConvertToWordArray = ASPX_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
	Public Function WordToHex(ByRef lValue)
    WordToHex = ASPX_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function
	Public Function MD5(ByRef sMessage, ByRef stype)
    MD5 = ASPX_Function.ASPX_Inc_MD5.MD5(sMessage , stype)
    End Function
	
    ''' <summary>
    ''' From here the check, format and filter functions forward to ASPX_Function.ASPX_Inc_Function
    ''' with the same arguments. Each returns that helper's result as is.
    ''' </summary>
    Public Function InStrCheck(cValue, iValue)
        InStrCheck = ASPX_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function

    Public Function CheckRadio(sValue, cValue)
        CheckRadio = ASPX_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function

    Public Function MCheckRadio(sValue, cValue)
        MCheckRadio = ASPX_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function

    Public Function CheckSelect(sValue, cValue)
        CheckSelect = ASPX_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function

    Public Function CheckNull(sValue, cValue)
        CheckNull = ASPX_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function

    Public Function CheckIsNo(sValue, isValue, noValue)
        CheckIsNo = ASPX_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function

    Public Function CheckIsValue(cValue, tValue, isValue)
        CheckIsValue = ASPX_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function

    ''' <summary>
    ''' FormatDate takes sTime ByRef. The row loop in Sytavex_Net_Page_Init wraps its argument in
    ''' parentheses, so the helper only ever receives a copy of the field value.
    ''' </summary>
    Public Function FormatDate(ByRef sTime, ByRef Types)
        FormatDate = ASPX_Function.ASPX_Inc_Function.FormatDate(sTime, Types)
    End Function

    Public Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
        DateToStr = ASPX_Function.ASPX_Inc_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function
	Public Function TitleSignIcon(tValue)
        TitleSignIcon = ASPX_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function
	
	Public Function DiffDay(ByRef sTime)
    DiffDay = ASPX_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function
	
    Public Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
        IsNewIcon = ASPX_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function

    Public Function MyState(ByRef s)
        MyState = ASPX_Function.ASPX_Inc_Function.MyState(s)
    End Function

    Public Function FilterBadWord(ByRef c, ByRef b)
        FilterBadWord = ASPX_Function.ASPX_Inc_Function.FilterBadWord(c, b)
    End Function

    Public Function StopBadWord(ByRef c, ByRef b)
        StopBadWord = ASPX_Function.ASPX_Inc_Function.StopBadWord(c, b)
    End Function

    Public Function StopReg(ByRef c, ByRef b)
        StopReg = ASPX_Function.ASPX_Inc_Function.StopReg(c, b)
    End Function

    Public Function htmlencode2(ByRef Sytavex_Net_Str)
        htmlencode2 = ASPX_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function

    Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        cutStr = ASPX_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function
	
    ''' <summary>
    ''' Starting with sqlsetting, each of these settings properties reads and writes a member of
    ''' ASPX_Inc_ConfigSetting directly. Using any of them before Sytavex_Net_InitIncludeFiles
    ''' throws NullReferenceException.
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

    ''' <summary>
    ''' TemplateHtml, like the show_ template properties further down, only passes through to the
    ''' settings helper. Assigning it here changes the helper's copy, since this page stores no
    ''' value of its own.
    ''' </summary>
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

	''' <summary>
	''' The PerPage settings are only forwarded. The message list does not read them for its page
	''' size and uses the Max constant (12) instead.
	''' </summary>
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
	''' rsskin and sqlskin pass straight through to the settings helper, like the properties above.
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
''' The parameter named Max shadows the class constant inside this function. The call from
''' Sytavex_Net_Page_Init passes the constant, so the helper gets a copy, while P and Num can be
''' written back to the caller's fields.
''' </summary>
Public Function ShowPage(ByRef Total, ByRef Max, ByRef P, ByRef Num)
    ShowPage = ASPX_MemberCENTER_Page.ShowPage(Total,Max,P,Num)
End Function

'/*---------------------------------------------------------*/
End Class
