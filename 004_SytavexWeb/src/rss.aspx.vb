Imports System.Data

Partial Public Class _Rss
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Fields declared without As are Object and late bound. Member names on them are resolved only
    ''' at run time, so a misspelt member fails only when that line is reached.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    ''' <summary>
    ''' Holds only 1 or 2 once Sytavex_Net_Page_Init has run. The value 2 selects the product table
    ''' and naming type, and any other request value falls back to 1, the info table.
    ''' </summary>
    Public SID
    ''' <summary>
    ''' Set only to one of two fixed table names, chosen from SID. The value concatenated into the
    ''' SQL text is therefore never request text.
    ''' </summary>
    Public DataTable
    ''' <summary>
    ''' Scheme, host and port of the current request, with no path and no trailing slash. The feed
    ''' code adds "/" itself each time it builds a link.
    ''' </summary>
    Public PageUrl
    ''' <summary>
    ''' Channel title, copied from SiteName. The copy is HTML-encoded when it is written.
    ''' </summary>
    Public RssTitle
    ''' <summary>
    ''' Row limit that goes straight into the "select top" clause. With 20 the query reads "select
    ''' top 20 ID,...".
    ''' </summary>
    Public RssRows
    ''' <summary>
    ''' RS holds the late-bound recordset created in Sytavex_Net_Page_Init. It is opened, walked and
    ''' closed inside that one method.
    ''' </summary>
    Public SQL, RS
    Public i
    Public IsSqlDataBase
    Public HttpUrl
    Public SytavexCopyRight
    Public SytavexXMLConfig
    Public DataBaseName
    Public ExtName
		
    Public SqlLocalName
    Public SqlDatabaseName
    Public SqlUsername
    Public SqlPassword

    ''' <summary>
    ''' Written into the channel's language element. The &amp; "" at that point turns Nothing into
    ''' an empty string, so an unset value gives an empty element rather than an error.
    ''' </summary>
    Public SytavexLanguage
    Public LangSkinResult
    Public LangSkinMessage
    Public LangRunSubErr
    Public LangBarMessage
    Public LangSource
    Public LangAuthor

		
    Public LangPreNextNo
    Public LangInfoPre
    Public LangInfoNext
    Public LangProPre
    Public LangProNext
    Public LangNothing

    Public LangUserName
    Public LangPassword
    Public LangMemberReg

    Public LangSearchHigh
    Public LangSearchLow
    Public LangSearchNumber
    Public LangSelectDefault
    Public LangSelectClass
    Public LangSearchInfo
    Public LangSearchPro
    Public LangSInfoDefault
    Public LangSProDefault
    Public LangSearchErr
    Public LangSearchAdv
    Public LangSAdvIntro

    Public LangSystemErr
    Public LangSystemMsg

    Public LangTrueName
    Public LangGender
    Public LangBirthday
    Public LangIDNum
    Public LangMarry
    Public LangMarryNo
    Public LangMarryYes
    Public LangHeight
    Public LangHeightUnit
    Public LangLocation
    Public LangWorkYear
    Public LangEnLevel
    Public LangNormal
    Public LangGood
    Public LangVeryGood
    Public LangEnClass
    Public LangEnClassRem
    Public LangLanguage
    Public LangPCLevel
    Public LangEduLevel
    Public LangEdu1
    Public LangEdu2
    Public LangEdu3
    Public LangEdu4
    Public LangEdu5
    Public LangEdu6
    Public LangEduIntro
    Public LangWorkIntro
    Public LangSpecial
    Public LangJobFunction
    Public LangSalary
    Public LangSalaryRem
    Public LangAvaliDay
    Public LangAvaliDay1
    Public LangAvaliDay2
    Public LangAvaliDay3
    Public LangAvaliDay4
    Public LangAvaliDay5
    Public LangAvaliDay6
    Public LangSelfIntro
    Public LangMale
    Public LangFemale
    Public LangAge
    Public LangMobile
    Public LangTel
    Public LangEmail
    Public LangQQ
    Public LangMSN
    Public LangIndustry
    Public LangPosition
    Public LangCompany
    Public LangAddress
    Public LangPostCode
    Public LangHttp
    Public LangTitle

    Public LangContent			
    Public LangIsMasterShow
    Public LangYes
    Public LangNo
    Public LangReset
    Public LangSubmit
    Public LangVoteSubmit
    Public LangVoteView
    Public LangVoteViewBtn
    Public LangCodeID
    Public LangPrice
    Public LangMPrice
    Public LangDetail
    Public LangOrder
    Public LangSPrice
    Public LangRMB
    Public LangPageFirst
    Public LangPagePrev
    Public LangPageNext
    Public LangPageLast
    Public LangPageTotal
    Public LangPageUnit
    Public LangPageCount
    Public LangJobSalary
    Public LangJobDetail
    Public LangJobName
    Public LangJobNum
    Public LangJobZone
    Public LangJobEnd
    Public LangJobStart
    Public LangJobManage
    Public LangApplyName
    Public LangApply
    Public LangdownNum
    Public LangdownFile
    Public LangProCode
    Public LangClickSelect
    Public LangNavHome
    Public LangMailSubmit
    Public LangMailCancel
    Public LangMailValue
    Public LangVCodeName
    Public LangVCode
    Public LangVCodeTitle
    Public LangFeedProName
    Public LangFeedProNum
    Public LangFeedBoxMsg
    ''' <summary>
    ''' Typed helper fields. They are Nothing until Sytavex_Net_InitIncludeFiles runs and are set
    ''' back to Nothing by Sytavex_Net_UnloadIncludeFiles.
    ''' </summary>
    Public ASPX_Conn As _Conn
    Public ASPX_Function As _Function
    Public ASPX_Inc_ConfigSetting As _Inc_ConfigSetting

    '-------------------Start------------------
    Public Sub Sytavex_Net_InitIncludeFiles()
        ' Each helper is built, given the host, then initialized, in that order. The host is set
        ' first so the helper's own init already sees it. The three helpers are handled in the
        ' same sequence that Sytavex_Net_UnloadIncludeFiles later tears them down.
        ASPX_Conn = New _Conn()
        ' Copies the page's host reference into the helper. When called from Page_Load this is the
        ' page itself, so forwarding calls inside the helper can reach back to this page.
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Me.Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()

        ASPX_Function = New _Function()
        ASPX_Function.Sytavex_Net_Host_Class_Object = Me.Sytavex_Net_Host_Class_Object
        ASPX_Function.Sytavex_Net_InitIncludeFiles()

        ASPX_Inc_ConfigSetting = New _Inc_ConfigSetting()
        ASPX_Inc_ConfigSetting.Sytavex_Net_Host_Class_Object = Me.Sytavex_Net_Host_Class_Object
        ASPX_Inc_ConfigSetting.Sytavex_Net_InitIncludeFiles()
    End Sub
    ''' <summary>
    ''' Only valid after Sytavex_Net_InitIncludeFiles. Each helper field is dereferenced before it is
    ''' cleared, so calling this first, or calling it twice, throws NullReferenceException on
    ''' ASPX_Conn. Each helper's own unload runs before the page drops its reference.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        Me.ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        Me.ASPX_Conn = Nothing

        Me.ASPX_Function.Sytavex_Net_UnloadIncludeFiles()
        Me.ASPX_Function = Nothing

        Me.ASPX_Inc_ConfigSetting.Sytavex_Net_UnloadIncludeFiles()
        Me.ASPX_Inc_ConfigSetting = Nothing
    End Sub
    ''' <summary>
    ''' The RSS 2.0 feed of the newest RssRows articles (SID 2: products), each linked to its
    ''' generated page.
    ''' </summary>
    Public Sub Sytavex_Net_Page_Init()
        ' types has no As clause, so it is Object. The StringBuilder collects the whole XML
        ' document before anything is written to the response.
        Dim gen As New _Admin_SysCode, xml As New System.Text.StringBuilder, types
        ' The helpers' page setup runs before any setting is read. SiteName, HtmlPath, FNType and
        ' the rest below are all read from ASPX_Inc_ConfigSetting after its Sytavex_Net_Page_Init.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Function.Sytavex_Net_Page_Init()
        ASPX_Inc_ConfigSetting.Sytavex_Net_Page_Init()
        ' Val reads a leading number from the text, and & "" turns a missing parameter into "". So
        ' "2" or "2abc" gives SID 2, while "", "abc" or "3" gives 1.
        SID = IIf(Val(Request("SID") & "") = 2, 2, 1)
        DataTable = IIf(SID = 2, "Sytavex_Product", "Sytavex_Info")
        ' IIf evaluates both arguments before choosing one. Both the ProFNType and FNType getters
        ' therefore run on every request, and both forward to the config helper.
        types = IIf(SID = 2, ProFNType, FNType)
        RssRows = 20
        ' GetLeftPart with UriPartial.Authority drops the path and query and keeps scheme, host
        ' and any non-default port. Every link built below starts from this value.
        PageUrl = Request.Url.GetLeftPart(UriPartial.Authority)
        ' & "" makes RssTitle a string even when SiteName returns Nothing.
        RssTitle = SiteName & ""
        ' The code generator gets this page as its host rather than the field
        ' Sytavex_Net_Host_Class_Object. Both refer to the same object once Page_Load has run. Its
        ' include files are initialized here and unloaded only after the loop, because makefntype
        ' is called for every row.
        gen.Sytavex_Net_Host_Class_Object = Me
        gen.Sytavex_Net_InitIncludeFiles()
        ' Newest rows first. ID desc breaks ties between rows with the same AddTime, so the top 20
        ' are fixed even when timestamps repeat.
        SQL = "select top " & RssRows & " ID,ParentID,Title,Content,AddTime from " & DataTable & " order by AddTime desc,ID desc"
        ' The recordset is created by late binding from the class name held in _Inc_Const.CE_RS.
        ' That is a different member from this page's own CE_RS property.
        RS = CreateObject(_Inc_Const.CE_RS)
        ' Conn is read through the forwarding property, so the query runs on the connection object
        ' held by ASPX_Conn.
        RS.Open(SQL, Conn, 1, 1)
        ' The declared utf-8 encoding matches the Charset set on the response before writing. The
        ' two must stay in step or readers may misdecode non-ASCII titles.
        xml.Append("<?xml version=""1.0"" encoding=""utf-8""?>" & vbCrLf & "<rss version=""2.0""><channel>")
        ' HtmlEncode turns &, <, > and quotes into entities, so a site name or description
        ' containing markup characters cannot break the channel's element structure.
        xml.Append("<title>" & HttpUtility.HtmlEncode(RssTitle) & "</title><link>" & HttpUtility.HtmlEncode(PageUrl & "/") & "</link><description>" & HttpUtility.HtmlEncode(IndexDescription & "") & "</description><language>" & HttpUtility.HtmlEncode(SytavexLanguage & "") & "</language>")
        ' An empty table gives a valid channel with no item elements, since the loop body never
        ' runs.
        Do While Not RS.EOF
            ' The link is PageUrl & "/" & HtmlPath & generated name & "." & FNExtName. The extra
            ' parentheses around each RS field pass a copy, so makefntype cannot write back into
            ' the recordset fields even if its parameters are ByRef.
            xml.Append("<item><title>" & HttpUtility.HtmlEncode(RS("Title") & "") & "</title><link>" & HttpUtility.HtmlEncode(PageUrl & "/" & HtmlPath & gen.makefntype((RS("AddTime")), types, (RS("ParentID")), (RS("ID"))) & "." & FNExtName) & "</link>")
            ' Content is encoded as plain text. Any HTML stored in the article appears in the
            ' description as escaped markup, not as nested elements.
            xml.Append("<description>" & HttpUtility.HtmlEncode(RS("Content") & "") & "</description>")
            ' Rows whose AddTime is not a date get no pubDate instead of throwing in CDate. The
            ' "r" format does not convert time zones itself, so ToUniversalTime runs first; it
            ' treats the stored value as server-local time.
            If IsDate(RS("AddTime")) Then xml.Append("<pubDate>" & CDate(RS("AddTime")).ToUniversalTime().ToString("r") & "</pubDate>")
            xml.Append("</item>")
            ' Without MoveNext, EOF would never become true and the loop would not end.
            RS.MoveNext()
        Loop
        ' The recordset is closed before the connection is closed at CloseConn below.
        RS.Close()
        xml.Append("</channel></rss>")
        ' Unloaded only after the last makefntype call in the loop.
        gen.Sytavex_Net_UnloadIncludeFiles()
        ' Goes through ASPX_Conn.CloseConn. After this, reading Conn still works, because only the
        ' helper's connection was closed and ASPX_Conn itself has not been unloaded.
        Call CloseConn()
        ' text/xml with charset utf-8 tells feed readers to parse the body as XML in the encoding
        ' the declaration names.
        Response.ContentType = "text/xml"
        Response.Charset = "utf-8"
        ' The whole feed goes out in a single write of the finished StringBuilder.
        Response.Write(xml.ToString())
    End Sub
    '-------------------Start------------------
    '子类自动生成事件,用于初始化包含文件
    '-------------------End--------------------
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Must run before Sytavex_Net_InitIncludeFiles. That method hands this field to each
        ' helper, and until this line the field is still Nothing, so every helper would receive
        ' Nothing as its host.
        Me.Sytavex_Net_Host_Class_Object = Me
        ' The helpers are built before Sytavex_Net_Page_Init, so every forwarding member of this
        ' page has a live target when page setup starts. Reading any forwarding property before
        ' this line throws NullReferenceException.
        Me.Sytavex_Net_InitIncludeFiles()
        ' Runs last. By this point the host is set and all three helpers exist, and this call
        ' builds and writes the feed.
        Me.Sytavex_Net_Page_Init()
    End Sub
		
    ''' <summary>
    ''' Conn, ConnStr and DB hold nothing on the page. Both get and set pass straight to ASPX_Conn,
    ''' so they fail before the helpers are initialized and after they are unloaded.
    ''' </summary>
    Public Property Conn() As Object
        Get
            Conn = Me.ASPX_Conn.Conn
        End Get
        Set(ByVal Value As Object)
            Me.ASPX_Conn.Conn = Value
        End Set
    End Property
    Public Property ConnStr() As Object
        Get
            ConnStr = Me.ASPX_Conn.ConnStr
        End Get
        Set(ByVal Value As Object)
            Me.ASPX_Conn.ConnStr = Value
        End Set
    End Property
    Public Property DB() As Object
        Get
            DB = Me.ASPX_Conn.DB
        End Get
        Set(ByVal Value As Object)
            Me.ASPX_Conn.DB = Value
        End Set
    End Property
    ''' <summary>
    ''' Returns whatever the helper returns. The function has no declared type, so the result is
    ''' Object.
    ''' </summary>
    Public Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn()
    End Function

    Public Function CloseRs()
        ' Forwards to ASPX_Conn. Sytavex_Net_Page_Init closes its own recordset with RS.Close
        ' rather than through this method.
        CloseRs = ASPX_Conn.CloseRs()
    End Function

#Region ""
    '//START//转换Javascript:ASPX_Inc_UploadCode_Cn.asp
    Public Shared ReadOnly Property CE_Conn()
        Get
            ' Shared and read-only, so it can be read as _Rss.CE_Conn without a page instance.
            ' Each read returns the same fixed string.
            CE_Conn = "WW91IEZhaWwgVG8gQ29ubmVjdCBEYXRhYmFzZSE="
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS()
        Get
            CE_RS = "WW91IEZhaWwgVG8gRmluZCBUaGUgUmVjb3JkIQ=="
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO()
        Get
            CE_FSO = "UGxlYXNlIENoZWNrIEFzcCBGaWxlU3lzdGVtT2JqZWN0IENvbXBvbmVudHMh"
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP()
        Get
            CE_HTTP = "UGxlYXNlIENoZWNrIEFzcCBIdHRwT2JqZWN0IENvbXBvbmVudHMh"
        End Get
    End Property
    Public Shared ReadOnly Property Charsetutf8()
        Get
            Charsetutf8 = ""
        End Get
    End Property
    '//:END:转换Javascript:ASPX_Inc_UploadCode_Cn.asp
    '//START//转换Javascript:ASPX_Inc_MD5.asp
    Public Shared ReadOnly Property BITS_TO_A_BYTE()
        Get
            ' Shared constant. BITS_TO_A_WORD equals BITS_TO_A_BYTE times BYTES_TO_A_WORD: 8 × 4 =
            ' 32.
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
    ''' <summary>
    ''' m_lOnBits and m_l2Power keep no copy on the page. Reads and writes go to the MD5 helper's
    ''' own members, so a value set through the page is the one the helper's routines use.
    ''' </summary>
    Public Property m_lOnBits()
        Get
            ' Two hops, ASPX_Function and then its ASPX_Inc_MD5. The read fails if either is
            ' Nothing, for example after Sytavex_Net_UnloadIncludeFiles.
            m_lOnBits = ASPX_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal Value)
            ASPX_Function.ASPX_Inc_MD5.m_lOnBits = Value
        End Set
    End Property
    Public Property m_l2Power()
        Get
            m_l2Power = ASPX_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal Value)
            ASPX_Function.ASPX_Inc_MD5.m_l2Power = Value
        End Set
    End Property
    '//:END:转换Javascript:ASPX_Inc_MD5.asp
    '//START//转换Javascript:ASPX_Inc_Language.asp
    Public Property SytavexLangText()
        Get
            ' Forwards to the language helper that ASPX_Function holds, not to
            ' ASPX_Inc_ConfigSetting.
            SytavexLangText = ASPX_Function.ASPX_Inc_Language.SytavexLangText
        End Get
        Set(ByVal Value)
            ASPX_Function.ASPX_Inc_Language.SytavexLangText = Value
        End Set
    End Property
    '//:END:转换Javascript:ASPX_Inc_Language.asp
    Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
        ' Both arguments are passed ByRef to ASPX_Function, so any change the helper makes to
        ' message or gourl reaches the caller's variables.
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
    ''' The four step routines take every argument ByRef and hand the caller's own variables on. If
    ''' these were ByVal, any change the helper makes to a would stay in this wrapper's copy and
    ''' never reach the caller.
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
    '===================================================
    '过程名:SendMyMail
    '作  用:发送邮件
    '===================================================
    Public Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
        ' Returns the helper's result unchanged. The four arguments go on ByRef, like the message
        ' box wrappers above.
        SendMyMail = ASPX_Function.SendMyMail(mailsend, tomail, title, content)
    End Function
    ''' <summary>
    ''' Same forwarding pattern as md5_F: the result and any change to the ByRef arguments come from
    ''' ASPX_Function.ASPX_Inc_MD5.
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
        AddUnsigned = ASPX_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function
    ''' <summary>
    ''' md5_F to md5_I only forward, as do LShift, RShift, RotateLeft and AddUnsigned. The result
    ''' always comes from ASPX_Function.ASPX_Inc_MD5.
    ''' </summary>
    Public Function md5_F(ByRef x, ByRef y, ByRef z)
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
    ''' <summary>
    ''' Passes sMessage ByRef to the MD5 helper and returns its result as Object.
    ''' </summary>
    Public Function ConvertToWordArray(ByRef sMessage)
        ConvertToWordArray = ASPX_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    Public Function WordToHex(ByRef lValue)
        WordToHex = ASPX_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function
    ''' <summary>
    ''' Forwards both arguments ByRef and unchanged. stype is not checked here.
    ''' </summary>
    Public Function MD5(ByRef sMessage, ByRef stype)
        MD5 = ASPX_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function
    ''' <summary>
    ''' The wrappers from here to CheckIsValue take ByVal arguments, so the helper cannot change the
    ''' caller's variables. The date, text filter and cutStr wrappers below take ByRef arguments
    ''' instead.
    ''' </summary>
    Public Function InStrCheck(ByVal cValue, ByVal iValue)
        InStrCheck = ASPX_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function
    Public Function CheckRadio(ByVal sValue, ByVal cValue)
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
    ''' <summary>
    ''' Three ByVal arguments, forwarded in the same order to ASPX_Function.ASPX_Inc_Function.
    ''' </summary>
    Public Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue)
        CheckIsNo = ASPX_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function
    Public Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue)
        CheckIsValue = ASPX_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function
    ''' <summary>
    ''' ByRef: the caller's sTime and Types are handed on, so any change the helper makes to them
    ''' shows up in the caller.
    ''' </summary>
    Public Function FormatDate(ByRef sTime, ByRef Types)
        FormatDate = ASPX_Function.ASPX_Inc_Function.FormatDate(sTime, Types)
    End Function
    Public Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
        DateToStr = ASPX_Function.ASPX_Inc_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function
    ''' <summary>
    ''' ByVal, unlike the date wrappers around it, so the helper cannot change the caller's tValue.
    ''' </summary>
    Public Function TitleSignIcon(ByVal tValue)
        TitleSignIcon = ASPX_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function
    ''' <summary>
    ''' ByRef, so the caller's sTime variable itself is handed to the helper.
    ''' </summary>
    Public Function DiffDay(ByRef sTime)
        DiffDay = ASPX_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function
    Public Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
        IsNewIcon = ASPX_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function
    Public Function MyState(ByRef s)
        MyState = ASPX_Function.ASPX_Inc_Function.MyState(s)
    End Function
    ''' <summary>
    ''' c and b go on ByRef. FilterBadWord, StopBadWord and StopReg all keep the same argument order
    ''' as their helper methods.
    ''' </summary>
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
    ''' <summary>
    ''' Both arguments ByRef. The caller's string and length variables are passed to the helper as
    ''' they are.
    ''' </summary>
    Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        cutStr = ASPX_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function
    ''' <summary>
    ''' Every setting property from here on stores nothing on the page. Get and set both go to
    ''' ASPX_Inc_ConfigSetting, so code holding that helper and code using the page always see the
    ''' same value.
    ''' </summary>
    Public Property sqlsetting()
        Get
            sqlsetting = ASPX_Inc_ConfigSetting.sqlsetting
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.sqlsetting = Value
        End Set
    End Property
    Public Property rssetting()
        Get
            rssetting = ASPX_Inc_ConfigSetting.rssetting
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.rssetting = Value
        End Set
    End Property

    Public Property cachesysdata()
        Get
            cachesysdata = ASPX_Inc_ConfigSetting.cachesysdata
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.cachesysdata = Value
        End Set
    End Property
    Public Property TemplateHtml()
        Get
            TemplateHtml = ASPX_Inc_ConfigSetting.TemplateHtml
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.TemplateHtml = Value
        End Set
    End Property
    Public Property FName()
        Get
            FName = ASPX_Inc_ConfigSetting.FName
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.FName = Value
        End Set
    End Property
    Public Property MainMenuID()
        Get
            MainMenuID = ASPX_Inc_ConfigSetting.MainMenuID
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.MainMenuID = Value
        End Set
    End Property
    Public Property SiteName()
        Get
            ' Read once per request in Sytavex_Net_Page_Init to build RssTitle.
            SiteName = ASPX_Inc_ConfigSetting.SiteName
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.SiteName = Value
        End Set
    End Property
    Public Property SiteIsClose()
        Get
            SiteIsClose = ASPX_Inc_ConfigSetting.SiteIsClose
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.SiteIsClose = Value
        End Set
    End Property
    Public Property CloseIntro()
        Get
            CloseIntro = ASPX_Inc_ConfigSetting.CloseIntro
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.CloseIntro = Value
        End Set
    End Property
    Public Property CompanyName()
        Get
            CompanyName = ASPX_Inc_ConfigSetting.CompanyName
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.CompanyName = Value
        End Set
    End Property
    Public Property CreatTime()
        Get
            CreatTime = ASPX_Inc_ConfigSetting.CreatTime
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.CreatTime = Value
        End Set
    End Property
    Public Property SiteICP()
        Get
            SiteICP = ASPX_Inc_ConfigSetting.SiteICP
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.SiteICP = Value
        End Set
    End Property
    Public Property AdminMail()
        Get
            AdminMail = ASPX_Inc_ConfigSetting.AdminMail
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.AdminMail = Value
        End Set
    End Property
    Public Property HtmlPath()
        Get
            ' Path segment placed between the site root and the generated file name in every item
            ' link.
            HtmlPath = ASPX_Inc_ConfigSetting.HtmlPath
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.HtmlPath = Value
        End Set
    End Property
    Public Property FNExtName()
        Get
            ' Extension added after "." at the end of every item link.
            FNExtName = ASPX_Inc_ConfigSetting.FNExtName
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.FNExtName = Value
        End Set
    End Property
    Public Property FNType()
        Get
            ' Naming type used for info links. Sytavex_Net_Page_Init chooses it when SID is 1.
            FNType = ASPX_Inc_ConfigSetting.FNType
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.FNType = Value
        End Set
    End Property
    Public Property ProFNType()
        Get
            ' Naming type used for product links. Sytavex_Net_Page_Init chooses it when SID is 2.
            ProFNType = ASPX_Inc_ConfigSetting.ProFNType
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.ProFNType = Value
        End Set
    End Property
    Public Property PerPageInfo()
        Get
            PerPageInfo = ASPX_Inc_ConfigSetting.PerPageInfo
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.PerPageInfo = Value
        End Set
    End Property
    Public Property PerPagePic()
        Get
            PerPagePic = ASPX_Inc_ConfigSetting.PerPagePic
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.PerPagePic = Value
        End Set
    End Property
    Public Property PerPagePro()
        Get
            PerPagePro = ASPX_Inc_ConfigSetting.PerPagePro
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.PerPagePro = Value
        End Set
    End Property
    Public Property PerPageShop()
        Get
            PerPageShop = ASPX_Inc_ConfigSetting.PerPageShop
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.PerPageShop = Value
        End Set
    End Property
    Public Property PerPageDown()
        Get
            PerPageDown = ASPX_Inc_ConfigSetting.PerPageDown
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.PerPageDown = Value
        End Set
    End Property
    Public Property PerPageJob()
        Get
            PerPageJob = ASPX_Inc_ConfigSetting.PerPageJob
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.PerPageJob = Value
        End Set
    End Property
    Public Property NewIsClose()
        Get
            NewIsClose = ASPX_Inc_ConfigSetting.NewIsClose
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.NewIsClose = Value
        End Set
    End Property
    Public Property NewDays()
        Get
            NewDays = ASPX_Inc_ConfigSetting.NewDays
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.NewDays = Value
        End Set
    End Property
    Public Property SysSkinID()
        Get
            SysSkinID = ASPX_Inc_ConfigSetting.SysSkinID
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.SysSkinID = Value
        End Set
    End Property
    Public Property CateJobID()
        Get
            CateJobID = ASPX_Inc_ConfigSetting.CateJobID
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.CateJobID = Value
        End Set
    End Property
    Public Property IndexTitle()
        Get
            IndexTitle = ASPX_Inc_ConfigSetting.IndexTitle
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.IndexTitle = Value
        End Set
    End Property
    Public Property IndexFileName()
        Get
            IndexFileName = ASPX_Inc_ConfigSetting.IndexFileName
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.IndexFileName = Value
        End Set
    End Property
    Public Property IndexKeywords()
        Get
            IndexKeywords = ASPX_Inc_ConfigSetting.IndexKeywords
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.IndexKeywords = Value
        End Set
    End Property
    Public Property IndexDescription()
        Get
            ' HTML-encoded into the channel description of the feed.
            IndexDescription = ASPX_Inc_ConfigSetting.IndexDescription
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.IndexDescription = Value
        End Set
    End Property
    Public Property SplitText()
        Get
            SplitText = ASPX_Inc_ConfigSetting.SplitText
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.SplitText = Value
        End Set
    End Property

    '//START//转换Javascript:ASPX_Inc_Skin.asp
    Public Property rsskin()
        Get
            ' Although this group covers skin settings, these properties also forward to
            ' ASPX_Inc_ConfigSetting, not to a separate skin helper.
            rsskin = ASPX_Inc_ConfigSetting.rsskin
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.rsskin = Value
        End Set
    End Property
    Public Property sqlskin()
        Get
            sqlskin = ASPX_Inc_ConfigSetting.sqlskin
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.sqlskin = Value
        End Set
    End Property
    Public Property show_indextemplate()
        Get
            show_indextemplate = ASPX_Inc_ConfigSetting.show_indextemplate
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.show_indextemplate = Value
        End Set
    End Property
    Public Property show_cssjs()
        Get
            show_cssjs = ASPX_Inc_ConfigSetting.show_cssjs
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.show_cssjs = Value
        End Set
    End Property
    Public Property show_header()
        Get
            show_header = ASPX_Inc_ConfigSetting.show_header
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.show_header = Value
        End Set
    End Property
    Public Property show_bottom()
        Get
            show_bottom = ASPX_Inc_ConfigSetting.show_bottom
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.show_bottom = Value
        End Set
    End Property
    Public Property show_searchtemplate()
        Get
            show_searchtemplate = ASPX_Inc_ConfigSetting.show_searchtemplate
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.show_searchtemplate = Value
        End Set
    End Property
    Public Property show_sitemaptemplate()
        Get
            show_sitemaptemplate = ASPX_Inc_ConfigSetting.show_sitemaptemplate
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.show_sitemaptemplate = Value
        End Set
    End Property
    Public Property dataskin()
        Get
            dataskin = ASPX_Inc_ConfigSetting.dataskin
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.dataskin = Value
        End Set
    End Property
    '//:END:转换Javascript:ASPX_Inc_Skin.asp
#End Region

End Class
