' Serves the site search page: Page_Load makes the page its own host, sets up the connection,
' function and config modules, and then runs a keyword search that writes a paged list of links.
' Most of the class is a forwarding layer. Its properties and methods read, write or call straight
' through to those module instances, so code that holds the page as its host reaches module state
' through it. The search depends on this order: the modules are built and run their own Page_Init
' before any config value such as HtmlPath or PerPageInfo is read. On the search path the
' connection is closed only after the response has been written.
Imports System
Imports System.Data
Imports System.Web
Imports System.Web.Security
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.WebControls.WebParts
Imports System.Web.UI.HtmlControls

Partial Public Class _Search
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Untyped, so it is an Object field. Each module gets it as its host. Page_Load sets it to the
    ''' page itself, and Sytavex_Net_Page_Init hands Me to its extra _Admin_SysCode instance
    ''' directly.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    ''' <summary>
    ''' Builds the modules in a fixed order (connection, functions, config), and each gets the host
    ''' before its own setup runs. On the first call, while _Conn is being set up, the ASPX_Function
    ''' and ASPX_Inc_ConfigSetting fields are still Nothing.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()
        ASPX_Conn = New _Conn
        ' The host must be assigned before Sytavex_Net_InitIncludeFiles. Otherwise the module's
        ' setup sees an empty host reference.
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ASPX_Function = New _Function
        ASPX_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Function.Sytavex_Net_InitIncludeFiles()
        ' Created last, so its setup runs only after both _Conn and _Function have finished
        ' theirs.
        ASPX_Inc_ConfigSetting = New _Inc_ConfigSetting
        ASPX_Inc_ConfigSetting.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Inc_ConfigSetting.Sytavex_Net_InitIncludeFiles()
    End Sub
    ''' <summary>
    ''' This is only valid after Sytavex_Net_InitIncludeFiles. Each module reference is cleared once
    ''' it is unloaded, so a second call, or a call before setup, fails on Nothing.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ' Unloads in the same order as setup. If one module's unload throws, the modules after it
        ' keep their references and are never unloaded.
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Function = Nothing
        ASPX_Inc_ConfigSetting.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Inc_ConfigSetting = Nothing
    End Sub

    ''' <summary>
    ''' Runs on each request. ASP.NET creates a new page object per request, so the modules are
    ''' built fresh every time.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Set before Sytavex_Net_InitIncludeFiles copies this field into every module. If it were
        ' set later, the modules would hold Nothing.
        Sytavex_Net_Host_Class_Object = Me
        Call Sytavex_Net_InitIncludeFiles()
        ' Called after the modules exist, because the first lines of Page_Init call into all three
        ' of them.
        Call Sytavex_Net_Page_Init()
    End Sub

    ''' <summary>
    ''' Searches articles (SType 1) or products (SType 2) whose title or text holds Keyword, in
    ''' catalog ParentID when given, newest first, PerPageInfo/PerPagePro to a page (P), each linked
    ''' to its generated page; an empty Keyword is refused with LangSearchErr.
    ''' </summary>
    Public Sub Sytavex_Net_Page_Init()
        ' gen is a separate _Admin_SysCode used only to build result paths and the outer frame.
        ' cmd, perpage, types and url are late-bound Object locals.
        Dim gen As New _Admin_SysCode, cmd, perpage, types, url
        ' Each module runs its own page-time setup before any config value is read below through
        ' the forwarding properties.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Function.Sytavex_Net_Page_Init()
        ASPX_Inc_ConfigSetting.Sytavex_Net_Page_Init()
        ' Appending an empty string turns a missing Keyword (Nothing) into "" before Trim. A
        ' request without the parameter therefore takes the same refusal path as one holding only
        ' spaces.
        keyword = Trim(Request("Keyword") & "")
        If keyword = "" Then
            ' Exit Sub here skips the query, the gen setup and CloseConn, so none of the code
            ' below runs on this path.
            Call ReturnMsgBox(LangSearchErr, "")
            Exit Sub
        End If
        ' Val reads leading digits, so "2" and "2x" give products. "3", "abc" or a missing SType
        ' all fall back to 1, which means articles.
        SID = IIf(Val(Request("SType") & "") = 2, 2, 1)
        ' Val gives 0 for a missing or non-numeric ParentID. Zero or a negative value turns off
        ' the catalog filter at every CID > 0 check below.
        CID = Val(Request("ParentID") & "")
        ' Only these two fixed table names can reach the SQL text, so the concatenation in
        ' CommandText never carries request text.
        DataTable = IIf(SID = 2, "Sytavex_Product", "Sytavex_Info")
        ' Example: an empty or "0" setting gives Val 0, raised to 1 row per page. That floor also
        ' keeps the page-count division below from dividing by zero.
        perpage = Math.Max(1, Val(IIf(SID = 2, PerPagePro, PerPageInfo) & ""))
        ' Picks the naming scheme passed to gen.makefntype, which builds each result's path.
        types = IIf(SID = 2, ProFNType, FNType)
        ' The keyword and catalog reach the query only as ? parameters. ADO binds them by
        ' position, so they must be appended in the same order as the ? marks.
        cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        ' Example: CID 0 gives "where (Title like ? or Content like ?) order by ..." with two
        ' parameters. CID 5 adds " and ParentID=?" and needs a third. The ID desc tie-break orders
        ' rows that share one AddTime.
        cmd.CommandText = "select ID,ParentID,Title,AddTime from " & DataTable & " where (Title like ? or Content like ?)" & IIf(CID > 0, " and ParentID=?", "") & " order by AddTime desc,ID desc"
        ' In ADO, 200 is adVarChar and 1 is adParamInput, with a size of 255. The keyword is
        ' wrapped in %, so LIKE matches it anywhere: "tea" becomes "%tea%". Title and Content get
        ' the same pattern.
        cmd.Parameters.Append(cmd.CreateParameter("t", 200, 1, 255, "%" & keyword & "%"))
        cmd.Parameters.Append(cmd.CreateParameter("c", 200, 1, 255, "%" & keyword & "%"))
        ' 3 is ADO's adInteger. This parameter is appended only when CommandText holds the third
        ' ?.
        If CID > 0 Then cmd.Parameters.Append(cmd.CreateParameter("p", 3, 1, 0, CID))
        Rs = cmd.Execute()
        ' Total drives both the page count and the no-results item.
        Total = Rs.RecordCount
        ' Example: Total 25 with perpage 10 gives Ceiling(2.5) = 3 pages. Total 0 gives 0, which
        ' is raised to 1, so the pager reads 1/1.
        Num = Math.Max(1, CInt(Math.Ceiling(Total / perpage)))
        ' Clamps P to 1..Num. A missing or "0" P gives 1, and "7" with Num 3 gives 3, so a link
        ' past the end shows the last page.
        P = Math.Min(Math.Max(1, Val(Request("P") & "")), Num)
        ' gen gets the page as its host and runs its setup only here, after the query. It is
        ' unloaded after the response is written.
        gen.Sytavex_Net_Host_Class_Object = Me
        gen.Sytavex_Net_InitIncludeFiles()
        ' The keyword is echoed from the request, so it is HTML-encoded here and URL-encoded in
        ' the pager links.
        showstr = "<h2>" & IIf(SID = 2, LangSearchPro, LangSearchInfo) & ": " & HttpUtility.HtmlEncode(keyword) & "</h2><p>" & LangSearchNumber & ": " & Total & "</p><ul class=""list"">"
        If Total > 0 Then
            ' PageSize must be set before AbsolutePage so that page P counts perpage-row pages: P
            ' 3 with perpage 10 starts at row 21. Both are skipped when there are no rows, and the
            ' loop then meets EOF at once.
            Rs.PageSize = perpage
            Rs.AbsolutePage = P
        End If
        ' Emits at most perpage rows from the current position, and the EOF check ends a short
        ' last page early. Example: 25 rows, P 3 and perpage 10 give 5 items.
        For i = 1 To perpage
            If Rs.EOF Then Exit For
            ' Wrapping each Rs(...) argument in parentheses passes a value instead of the field,
            ' so a ByRef parameter in makefntype cannot write back into it. The link is "/" +
            ' HtmlPath + generated path + "." + FNExtName.
            url = "/" & HtmlPath & gen.makefntype((Rs("AddTime")), types, (Rs("ParentID")), (Rs("ID"))) & "." & FNExtName
            ' The title is database text, so it is HTML-encoded. FormatDate gets the row's AddTime
            ' with style 2 and passes both on to ASPX_Inc_Function.
            showstr = showstr & "<li><a href=""" & url & """>" & HttpUtility.HtmlEncode(Rs("Title") & "") & "</a> " & FormatDate((Rs("AddTime")), 2) & "</li>"
            ' MoveNext is what advances through the rows; the For counter only caps how many are
            ' shown.
            Rs.MoveNext()
        Next
        ' With no matches the list still gets one item, so the ul is never empty.
        If Total = 0 Then showstr = showstr & "<li>" & LangNothing & "</li>"
        showstr = showstr & "</ul><div class=""pages"">"
        ' The base link ends in "P=", so each pager link only appends a page number. The
        ' separators are written as &amp; because the link sits inside an HTML attribute. CID is
        ' echoed so later pages keep the catalog filter, and a CID of 0 reads back as no filter.
        url = "?Keyword=" & HttpUtility.UrlEncode(keyword) & "&amp;SType=" & SID & "&amp;ParentID=" & CID & "&amp;P="
        ' Example: P 1 with Num 3 shows only Next and Last, P 3 with Num 3 shows only First and
        ' Prev, and Num 1 shows neither pair.
        If P > 1 Then showstr = showstr & "<a href=""" & url & "1"">" & LangPageFirst & "</a> <a href=""" & url & (P - 1) & """>" & LangPagePrev & "</a> "
        If P < Num Then showstr = showstr & "<a href=""" & url & (P + 1) & """>" & LangPageNext & "</a> <a href=""" & url & Num & """>" & LangPageLast & "</a>"
        ' The counter is always written, for example " 2/3".
        showstr = showstr & " " & P & "/" & Num & "</div>"
        ' gen's Frame wraps the whole list with the LangSearchInfo heading, which is used for
        ' product searches as well.
        Response.Write(gen.ASPX_Admin_SysCodeEncode.Frame(LangSearchInfo, showstr))
        gen.Sytavex_Net_UnloadIncludeFiles()
        ' CloseConn runs last, after the rows have been read and the response written.
        Call CloseConn()
    End Sub

#Region "回调对象"
    ''' <summary>
    ''' These members store nothing on the page. Each reads or writes straight through to a module,
    ''' so the page and the module always see the same value. Before Page_Load has run
    ''' Sytavex_Net_InitIncludeFiles, the module fields are Nothing and any access throws.
    ''' </summary>
    Public Property Conn()
        Get
            ' Conn is the connection that the ADODB.Command in Sytavex_Net_Page_Init binds to.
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
    ''' CloseConn and CloseRs return whatever ASPX_Conn returns. Page_Init calls CloseConn as its
    ''' final step.
    ''' </summary>
    Public Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn()
    End Function
    Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs()
    End Function
    ''' <summary>
    ''' The CE_ properties are Shared and return fixed strings without touching any module, so
    ''' unlike the rest of this region they work before Page_Load.
    ''' </summary>
    Public Shared ReadOnly Property [CE_Conn]()
        Get
            [CE_Conn] = "Conn"
        End Get
    End Property
    Public Shared ReadOnly Property [CE_RS]()
        Get
            [CE_RS] = "recordset"
        End Get
    End Property
    Public Shared ReadOnly Property [CE_FSO]()
        Get
            [CE_FSO] = "Adodb"
        End Get
    End Property
    Public Shared ReadOnly Property [CE_HTTP]()
        Get
            [CE_HTTP] = "Msxml2.ServerXMLHTTP"
        End Get
    End Property
    Public Shared ReadOnly Property [Charsetutf8]()
        Get
            [Charsetutf8] = "UTF-8"
        End Get
    End Property
    Public Shared ReadOnly Property [BITS_TO_A_BYTE]()
        Get
            [BITS_TO_A_BYTE] = 8
        End Get
    End Property
    Public Shared ReadOnly Property [BYTES_TO_A_WORD]()
        Get
            [BYTES_TO_A_WORD] = 4
        End Get
    End Property
    ''' <summary>
    ''' Equals BYTES_TO_A_WORD times BITS_TO_A_BYTE: 4 × 8 = 32.
    ''' </summary>
    Public Shared ReadOnly Property [BITS_TO_A_WORD]()
        Get
            [BITS_TO_A_WORD] = 32
        End Get
    End Property
    ''' <summary>
    ''' m_lOnBits and m_l2Power reach two levels down, through ASPX_Function into its ASPX_Inc_MD5
    ''' member, so both references must be set for a read or write to work.
    ''' </summary>
    Public Property [m_lOnBits]()
        Get
            m_lOnBits = ASPX_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(Value)
            ASPX_Function.ASPX_Inc_MD5.m_lOnBits = Value
        End Set
    End Property
    Public Property [m_l2Power]()
        Get
            m_l2Power = ASPX_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(Value)
            ASPX_Function.ASPX_Inc_MD5.m_l2Power = Value
        End Set
    End Property
    ''' <summary>
    ''' Goes through ASPX_Function into its ASPX_Inc_Language member, so it needs both set, just
    ''' like the MD5 fields.
    ''' </summary>
    Public Property [SytavexLangText]()
        Get
            SytavexLangText = ASPX_Function.ASPX_Inc_Language.SytavexLangText
        End Get
        Set(Value)
            ASPX_Function.ASPX_Inc_Language.SytavexLangText = Value
        End Set
    End Property
    ''' <summary>
    ''' Page_Init calls this with LangSearchErr and an empty gourl when the keyword is blank. The
    ''' arguments are ByRef and passed on as given, so any write the module makes to them reaches
    ''' the caller's variables.
    ''' </summary>
    Public Sub ReturnMsgBox(ByRef [message], ByRef [gourl])
        Call ASPX_Function.ReturnMsgBox([message], [gourl])
    End Sub
    Public Sub ReturnMsgBoxB2(ByRef [message])
        Call ASPX_Function.ReturnMsgBoxB2([message])
    End Sub
    Public Sub ReturnMsgBoxB3(ByRef [message])
        Call ASPX_Function.ReturnMsgBoxB3([message])
    End Sub
    Public Sub ReturnMsgBoxB4(ByRef [message])
        Call ASPX_Function.ReturnMsgBoxB4([message])
    End Sub
    ''' <summary>
    ''' md5_FF and the MD5 helpers below all forward to ASPX_Function.ASPX_Inc_MD5 with their ByRef
    ''' arguments as given. Any change the module makes to a, b, c or d is therefore seen by the
    ''' caller.
    ''' </summary>
    Public Sub md5_FF(ByRef [a], ByRef [b], ByRef [c], ByRef [d], ByRef [x], ByRef [s], ByRef [ac])
        Call ASPX_Function.ASPX_Inc_MD5.md5_FF([a], [b], [c], [d], [x], [s], [ac])
    End Sub
    Public Sub md5_GG(ByRef [a], ByRef [b], ByRef [c], ByRef [d], ByRef [x], ByRef [s], ByRef [ac])
        Call ASPX_Function.ASPX_Inc_MD5.md5_GG([a], [b], [c], [d], [x], [s], [ac])
    End Sub
    Public Sub md5_HH(ByRef [a], ByRef [b], ByRef [c], ByRef [d], ByRef [x], ByRef [s], ByRef [ac])
        Call ASPX_Function.ASPX_Inc_MD5.md5_HH([a], [b], [c], [d], [x], [s], [ac])
    End Sub
    Public Sub md5_II(ByRef [a], ByRef [b], ByRef [c], ByRef [d], ByRef [x], ByRef [s], ByRef [ac])
        Call ASPX_Function.ASPX_Inc_MD5.md5_II([a], [b], [c], [d], [x], [s], [ac])
    End Sub
    Public Function SendMyMail(ByRef [mailsend], ByRef [tomail], ByRef [title], ByRef [content])
        SendMyMail = ASPX_Function.SendMyMail([mailsend], [tomail], [title], [content])
    End Function
    Public Function LShift(ByRef [lValue], ByRef [iShiftBits])
        LShift = ASPX_Function.ASPX_Inc_MD5.LShift([lValue], [iShiftBits])
    End Function
    Public Function RShift(ByRef [lValue], ByRef [iShiftBits])
        RShift = ASPX_Function.ASPX_Inc_MD5.RShift([lValue], [iShiftBits])
    End Function
    Public Function RotateLeft(ByRef [lValue], ByRef [iShiftBits])
        RotateLeft = ASPX_Function.ASPX_Inc_MD5.RotateLeft([lValue], [iShiftBits])
    End Function
    Public Function AddUnsigned(ByRef [lX], ByRef [lY])
        AddUnsigned = ASPX_Function.ASPX_Inc_MD5.AddUnsigned([lX], [lY])
    End Function
    Public Function md5_F(ByRef [x], ByRef [y], ByRef [z])
        md5_F = ASPX_Function.ASPX_Inc_MD5.md5_F([x], [y], [z])
    End Function
    Public Function md5_G(ByRef [x], ByRef [y], ByRef [z])
        md5_G = ASPX_Function.ASPX_Inc_MD5.md5_G([x], [y], [z])
    End Function
    Public Function md5_H(ByRef [x], ByRef [y], ByRef [z])
        md5_H = ASPX_Function.ASPX_Inc_MD5.md5_H([x], [y], [z])
    End Function
    Public Function md5_I(ByRef [x], ByRef [y], ByRef [z])
        md5_I = ASPX_Function.ASPX_Inc_MD5.md5_I([x], [y], [z])
    End Function
    Public Function ConvertToWordArray(ByRef [sMessage])
        ConvertToWordArray = ASPX_Function.ASPX_Inc_MD5.ConvertToWordArray([sMessage])
    End Function
    Public Function WordToHex(ByRef [lValue])
        WordToHex = ASPX_Function.ASPX_Inc_MD5.WordToHex([lValue])
    End Function
    ''' <summary>
    ''' Returns exactly what ASPX_Inc_MD5.MD5 returns for sMessage and stype.
    ''' </summary>
    Public Function MD5(ByRef [sMessage], ByRef [stype])
        MD5 = ASPX_Function.ASPX_Inc_MD5.MD5([sMessage], [stype])
    End Function
    ''' <summary>
    ''' InStrCheck through CheckIsValue, and TitleSignIcon, take ByVal arguments, so unlike the MD5
    ''' forwarders they cannot change the caller's variables.
    ''' </summary>
    Public Function InStrCheck(ByVal [cValue], ByVal [iValue])
        InStrCheck = ASPX_Function.ASPX_Inc_Function.InStrCheck([cValue], [iValue])
    End Function
    Public Function CheckRadio(ByVal [sValue], ByVal [cValue])
        CheckRadio = ASPX_Function.ASPX_Inc_Function.CheckRadio([sValue], [cValue])
    End Function
    Public Function MCheckRadio(ByVal [sValue], ByVal [cValue])
        MCheckRadio = ASPX_Function.ASPX_Inc_Function.MCheckRadio([sValue], [cValue])
    End Function
    Public Function CheckSelect(ByVal [sValue], ByVal [cValue])
        CheckSelect = ASPX_Function.ASPX_Inc_Function.CheckSelect([sValue], [cValue])
    End Function
    Public Function CheckNull(ByVal [sValue], ByVal [cValue])
        CheckNull = ASPX_Function.ASPX_Inc_Function.CheckNull([sValue], [cValue])
    End Function
    Public Function CheckIsNo(ByVal [sValue], ByVal [isValue], ByVal [noValue])
        CheckIsNo = ASPX_Function.ASPX_Inc_Function.CheckIsNo([sValue], [isValue], [noValue])
    End Function
    Public Function CheckIsValue(ByVal [cValue], ByVal [tValue], ByVal [isValue])
        CheckIsValue = ASPX_Function.ASPX_Inc_Function.CheckIsValue([cValue], [tValue], [isValue])
    End Function
    ''' <summary>
    ''' The only helper here that Page_Init uses, once per result row.
    ''' </summary>
    Public Function FormatDate(ByRef [sTime], ByRef [Types])
        FormatDate = ASPX_Function.ASPX_Inc_Function.FormatDate([sTime], [Types])
    End Function
    Public Function DateToStr(ByRef [Sytavex_Net_DateTime], ByRef [ShowType])
        DateToStr = ASPX_Function.ASPX_Inc_Function.DateToStr([Sytavex_Net_DateTime], [ShowType])
    End Function
    Public Function TitleSignIcon(ByVal [tValue])
        TitleSignIcon = ASPX_Function.ASPX_Inc_Function.TitleSignIcon([tValue])
    End Function
    Public Function DiffDay(ByRef [sTime])
        DiffDay = ASPX_Function.ASPX_Inc_Function.DiffDay([sTime])
    End Function
    Public Function IsNewIcon(ByRef [sTime], ByRef [sShow], ByRef [sDay])
        IsNewIcon = ASPX_Function.ASPX_Inc_Function.IsNewIcon([sTime], [sShow], [sDay])
    End Function
    Public Function MyState(ByRef [s])
        MyState = ASPX_Function.ASPX_Inc_Function.MyState([s])
    End Function
    Public Function FilterBadWord(ByRef [c], ByRef [b])
        FilterBadWord = ASPX_Function.ASPX_Inc_Function.FilterBadWord([c], [b])
    End Function
    Public Function StopBadWord(ByRef [c], ByRef [b])
        StopBadWord = ASPX_Function.ASPX_Inc_Function.StopBadWord([c], [b])
    End Function
    Public Function StopReg(ByRef [c], ByRef [b])
        StopReg = ASPX_Function.ASPX_Inc_Function.StopReg([c], [b])
    End Function
    Public Function htmlencode2(ByRef [Sytavex_Net_Str])
        htmlencode2 = ASPX_Function.ASPX_Inc_Function.htmlencode2([Sytavex_Net_Str])
    End Function
    Public Function cutStr(ByRef [Sytavex_Net_Str], ByRef [strlen])
        cutStr = ASPX_Function.ASPX_Inc_Function.cutStr([Sytavex_Net_Str], [strlen])
    End Function
    Public Const [Max] = 12
    Public Recorderi
    ''' <summary>
    ''' Per-request search state written by Sytavex_Net_Page_Init. SID is 1 or 2, DataTable one of
    ''' two table names, Rs the result rows, and showstr the HTML built up before a single
    ''' Response.Write.
    ''' </summary>
    Public sqlcon, keyword, DataTable, SID, showstr, CID, ECID, Rs
    ''' <summary>
    ''' P is the clamped page, Total the row count, Num the page count (at least 1), and i the row
    ''' loop counter.
    ''' </summary>
    Public P, Total, Num, i
    Public IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig
    Public DataBaseName, ExtName, SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword
    Public sql
    Public SytavexLanguage, LangSkinResult, LangSkinMessage, LangRunSubErr
    ''' <summary>
    ''' LangNothing and the LangSearch and LangPage fields below supply the visible text of the
    ''' search output. Page_Init only reads them and nothing here assigns them, so an unset field
    ''' concatenates as empty text.
    ''' </summary>
    Public LangBarMessage, LangSource, LangAuthor, LangPreNextNo, LangInfoPre, LangInfoNext, LangProPre, LangProNext, LangNothing
    Public LangUserName, LangPassword, LangMemberReg, LangSearchHigh, LangSearchLow, LangSearchNumber, LangSelectDefault, LangSelectClass
    ''' <summary>
    ''' LangSearchErr is the blank-keyword message. LangSearchInfo or LangSearchPro heads the list
    ''' for SType 1 or 2.
    ''' </summary>
    Public LangSearchInfo, LangSearchPro, LangSInfoDefault, LangSProDefault, LangSearchErr
    Public LangSearchAdv, LangSAdvIntro
    Public LangSystemErr, LangSystemMsg
    Public LangTrueName, LangGender, LangBirthday, LangIDNum, LangMarry, LangMarryNo, LangMarryYes, LangHeight
    Public LangHeightUnit, LangLocation, LangWorkYear, LangEnLevel, LangNormal, LangGood, LangVeryGood, LangEnClass, LangEnClassRem
    Public LangLanguage, LangPCLevel, LangEduLevel, LangEdu1, LangEdu2, LangEdu3, LangEdu4, LangEdu5, LangEdu6
    Public LangEduIntro, LangWorkIntro, LangSpecial, LangJobFunction, LangSalary, LangSalaryRem, LangAvaliDay, LangAvaliDay1, LangAvaliDay2, LangAvaliDay3
    Public LangAvaliDay4, LangAvaliDay5, LangAvaliDay6
    Public LangSelfIntro, LangMale, LangFemale, LangAge, LangMobile, LangTel, LangEmail, LangQQ, LangMSN
    Public LangIndustry, LangPosition, LangCompany, LangAddress, LangPostCode, LangHttp, LangTitle, LangContent, LangIsMasterShow, LangYes, LangNo
    Public LangReset, LangSubmit, LangVoteSubmit, LangVoteView, LangVoteViewBtn
    Public LangCodeID, LangPrice, LangMPrice, LangDetail, LangOrder, LangSPrice, LangRMB
    ''' <summary>
    ''' Only LangPageFirst, LangPagePrev, LangPageNext and LangPageLast appear in the search pager.
    ''' </summary>
    Public LangPageFirst, LangPagePrev, LangPageNext, LangPageLast, LangPageTotal, LangPageUnit, LangPageCount
    Public LangJobSalary, LangJobDetail, LangJobName, LangJobNum, LangJobZone, LangJobEnd, LangJobStart, LangJobManage, LangApplyName, LangApply
    Public LangdownNum, LangdownFile, LangProCode, LangClickSelect
    Public LangNavHome
    Public LangMailSubmit, LangMailCancel, LangMailValue
    Public LangVCodeName, LangVCode, LangVCodeTitle
    Public LangFeedProName, LangFeedProNum, LangFeedBoxMsg
    ''' <summary>
    ''' These are set in Sytavex_Net_InitIncludeFiles and reset to Nothing in
    ''' Sytavex_Net_UnloadIncludeFiles. Every forwarding member depends on them being set in between.
    ''' </summary>
    Public ASPX_Conn As _Conn
    Public ASPX_Function As _Function
    Public ASPX_Inc_ConfigSetting As _Inc_ConfigSetting
    ''' <summary>
    ''' Each property from here forwards to ASPX_Inc_ConfigSetting. Page_Init reads HtmlPath,
    ''' FNExtName, FNType, ProFNType, PerPageInfo and PerPagePro through them.
    ''' </summary>
    Public Property sqlsetting()
        Get
            sqlsetting = ASPX_Inc_ConfigSetting.sqlsetting
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.sqlsetting = Value
        End Set
    End Property
    Public Property rssetting()
        Get
            rssetting = ASPX_Inc_ConfigSetting.rssetting
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.rssetting = Value
        End Set
    End Property
    Public Property cachesysdata()
        Get
            cachesysdata = ASPX_Inc_ConfigSetting.cachesysdata
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.cachesysdata = Value
        End Set
    End Property
    Public Property TemplateHtml()
        Get
            TemplateHtml = ASPX_Inc_ConfigSetting.TemplateHtml
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.TemplateHtml = Value
        End Set
    End Property
    Public Property FName()
        Get
            FName = ASPX_Inc_ConfigSetting.FName
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.FName = Value
        End Set
    End Property
    Public Property MainMenuID()
        Get
            MainMenuID = ASPX_Inc_ConfigSetting.MainMenuID
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.MainMenuID = Value
        End Set
    End Property
    Public Property SiteName()
        Get
            SiteName = ASPX_Inc_ConfigSetting.SiteName
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.SiteName = Value
        End Set
    End Property
    Public Property SiteIsClose()
        Get
            SiteIsClose = ASPX_Inc_ConfigSetting.SiteIsClose
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.SiteIsClose = Value
        End Set
    End Property
    Public Property CloseIntro()
        Get
            CloseIntro = ASPX_Inc_ConfigSetting.CloseIntro
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.CloseIntro = Value
        End Set
    End Property
    Public Property CompanyName()
        Get
            CompanyName = ASPX_Inc_ConfigSetting.CompanyName
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.CompanyName = Value
        End Set
    End Property
    Public Property CreatTime()
        Get
            CreatTime = ASPX_Inc_ConfigSetting.CreatTime
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.CreatTime = Value
        End Set
    End Property
    Public Property SiteICP()
        Get
            SiteICP = ASPX_Inc_ConfigSetting.SiteICP
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.SiteICP = Value
        End Set
    End Property
    Public Property AdminMail()
        Get
            AdminMail = ASPX_Inc_ConfigSetting.AdminMail
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.AdminMail = Value
        End Set
    End Property
    ''' <summary>
    ''' Concatenated with nothing added between it and the generated path ("/" &amp; HtmlPath &amp;
    ''' path), so any slash between the two must come from one of them.
    ''' </summary>
    Public Property HtmlPath()
        Get
            HtmlPath = ASPX_Inc_ConfigSetting.HtmlPath
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.HtmlPath = Value
        End Set
    End Property
    ''' <summary>
    ''' Follows a literal ".", so a value without a dot, such as "html", gives ".html", and a value
    ''' with a leading dot gives two dots.
    ''' </summary>
    Public Property FNExtName()
        Get
            FNExtName = ASPX_Inc_ConfigSetting.FNExtName
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.FNExtName = Value
        End Set
    End Property
    ''' <summary>
    ''' FNType is the article link scheme and ProFNType the product one. Page_Init passes one of
    ''' them to gen.makefntype according to SType.
    ''' </summary>
    Public Property FNType()
        Get
            FNType = ASPX_Inc_ConfigSetting.FNType
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.FNType = Value
        End Set
    End Property
    Public Property ProFNType()
        Get
            ProFNType = ASPX_Inc_ConfigSetting.ProFNType
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.ProFNType = Value
        End Set
    End Property
    ''' <summary>
    ''' PerPageInfo and PerPagePro set the search page size for articles and products. In Page_Init,
    ''' Val and the floor of 1 turn an empty or zero value into one row per page.
    ''' </summary>
    Public Property PerPageInfo()
        Get
            PerPageInfo = ASPX_Inc_ConfigSetting.PerPageInfo
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.PerPageInfo = Value
        End Set
    End Property
    Public Property PerPagePic()
        Get
            PerPagePic = ASPX_Inc_ConfigSetting.PerPagePic
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.PerPagePic = Value
        End Set
    End Property
    Public Property PerPagePro()
        Get
            PerPagePro = ASPX_Inc_ConfigSetting.PerPagePro
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.PerPagePro = Value
        End Set
    End Property
    Public Property PerPageShop()
        Get
            PerPageShop = ASPX_Inc_ConfigSetting.PerPageShop
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.PerPageShop = Value
        End Set
    End Property
    Public Property PerPageDown()
        Get
            PerPageDown = ASPX_Inc_ConfigSetting.PerPageDown
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.PerPageDown = Value
        End Set
    End Property
    Public Property PerPageJob()
        Get
            PerPageJob = ASPX_Inc_ConfigSetting.PerPageJob
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.PerPageJob = Value
        End Set
    End Property
    Public Property NewIsClose()
        Get
            NewIsClose = ASPX_Inc_ConfigSetting.NewIsClose
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.NewIsClose = Value
        End Set
    End Property
    Public Property NewDays()
        Get
            NewDays = ASPX_Inc_ConfigSetting.NewDays
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.NewDays = Value
        End Set
    End Property
    Public Property SysSkinID()
        Get
            SysSkinID = ASPX_Inc_ConfigSetting.SysSkinID
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.SysSkinID = Value
        End Set
    End Property
    Public Property CateJobID()
        Get
            CateJobID = ASPX_Inc_ConfigSetting.CateJobID
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.CateJobID = Value
        End Set
    End Property
    Public Property IndexTitle()
        Get
            IndexTitle = ASPX_Inc_ConfigSetting.IndexTitle
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.IndexTitle = Value
        End Set
    End Property
    Public Property IndexFileName()
        Get
            IndexFileName = ASPX_Inc_ConfigSetting.IndexFileName
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.IndexFileName = Value
        End Set
    End Property
    Public Property IndexKeywords()
        Get
            IndexKeywords = ASPX_Inc_ConfigSetting.IndexKeywords
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.IndexKeywords = Value
        End Set
    End Property
    Public Property IndexDescription()
        Get
            IndexDescription = ASPX_Inc_ConfigSetting.IndexDescription
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.IndexDescription = Value
        End Set
    End Property
    Public Property SplitText()
        Get
            SplitText = ASPX_Inc_ConfigSetting.SplitText
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.SplitText = Value
        End Set
    End Property
    Public Property rsskin()
        Get
            rsskin = ASPX_Inc_ConfigSetting.rsskin
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.rsskin = Value
        End Set
    End Property
    Public Property sqlskin()
        Get
            sqlskin = ASPX_Inc_ConfigSetting.sqlskin
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.sqlskin = Value
        End Set
    End Property
    ''' <summary>
    ''' The show_ template properties are forwarded like the rest. The search builds its own markup
    ''' and wraps it with gen's Frame rather than reading them.
    ''' </summary>
    Public Property show_indextemplate()
        Get
            show_indextemplate = ASPX_Inc_ConfigSetting.show_indextemplate
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.show_indextemplate = Value
        End Set
    End Property
    Public Property show_cssjs()
        Get
            show_cssjs = ASPX_Inc_ConfigSetting.show_cssjs
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.show_cssjs = Value
        End Set
    End Property
    Public Property show_header()
        Get
            show_header = ASPX_Inc_ConfigSetting.show_header
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.show_header = Value
        End Set
    End Property
    Public Property show_bottom()
        Get
            show_bottom = ASPX_Inc_ConfigSetting.show_bottom
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.show_bottom = Value
        End Set
    End Property
    Public Property show_searchtemplate()
        Get
            show_searchtemplate = ASPX_Inc_ConfigSetting.show_searchtemplate
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.show_searchtemplate = Value
        End Set
    End Property
    Public Property show_sitemaptemplate()
        Get
            show_sitemaptemplate = ASPX_Inc_ConfigSetting.show_sitemaptemplate
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.show_sitemaptemplate = Value
        End Set
    End Property
    Public Property dataskin()
        Get
            dataskin = ASPX_Inc_ConfigSetting.dataskin
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.dataskin = Value
        End Set
    End Property

#End Region

End Class
