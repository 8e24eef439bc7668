' Renders the list of feedback entries for the member whose user ID is held by
' ASPX_MemberCENTER_Admin. It queries the Sytavex_FeedBack table for that user's rows, highest ID
' first, and writes each entry's title, send time and content, followed by either the reply and
' its time or a not-answered note. Almost every other member forwards to one of seven helper
' objects, so connection, configuration, language and MD5 state live in those helpers rather than
' in the page. Page_Load points Sytavex_Net_Host_Class_Object at the page, builds the helpers,
' then runs Sytavex_Net_Page_Init, which calls the helpers' page inits at fixed points: four
' before the query, header and left after it, footer last.
Partial Public Class _MemberCENTER_FeedBackShow
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Holds the page itself once Page_Load runs; every helper created in
    ''' Sytavex_Net_InitIncludeFiles is handed this value, so the helpers reach the page through it.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    Public sql
    ''' <summary>
    ''' Set by cmd.Execute in Sytavex_Net_Page_Init and closed at the end of that method; declared
    ''' without an As clause, it is Object, so every call on it is late-bound.
    ''' </summary>
    Public rs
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
    Public SytavexLanguage
    ''' <summary>
    ''' Untyped language text fields; of these, only LangNothing is read in this page's code, as the
    ''' message written when the member has no feedback rows.
    ''' </summary>
    Public LangSkinResult, LangSkinMessage, LangRunSubErr, LangBarMessage, LangSource, LangAuthor
    Public LangPreNextNo, LangInfoPre, LangInfoNext, LangProPre, LangProNext, LangNothing
    Public LangUserName, LangPassword, LangMemberReg, LangSearchHigh, LangSearchLow, LangSearchNumber
    Public LangSelectDefault, LangSelectClass, LangSearchInfo, LangSearchPro, LangSInfoDefault, LangSProDefault
    Public LangSearchErr, LangSearchAdv, LangSAdvIntro, LangSystemErr, LangSystemMsg, LangTrueName
    Public LangGender, LangBirthday, LangIDNum, LangMarry, LangMarryNo, LangMarryYes
    Public LangHeight, LangHeightUnit, LangLocation, LangWorkYear, LangEnLevel, LangNormal
    Public LangGood, LangVeryGood, LangEnClass, LangEnClassRem, LangLanguage, LangPCLevel
    Public LangEduLevel, LangEdu1, LangEdu2, LangEdu3, LangEdu4, LangEdu5
    Public LangEdu6, LangEduIntro, LangWorkIntro, LangSpecial, LangJobFunction, LangSalary
    Public LangSalaryRem, LangAvaliDay, LangAvaliDay1, LangAvaliDay2, LangAvaliDay3, LangAvaliDay4
    Public LangAvaliDay5, LangAvaliDay6, LangSelfIntro, LangMale, LangFemale, LangAge
    Public LangMobile, LangTel, LangEmail, LangQQ, LangMSN, LangIndustry
    Public LangPosition, LangCompany, LangAddress, LangPostCode, LangHttp, LangTitle
    Public LangContent, LangIsMasterShow, LangYes, LangNo, LangReset, LangSubmit
    Public LangVoteSubmit, LangVoteView, LangVoteViewBtn, LangCodeID, LangPrice, LangMPrice
    Public LangDetail, LangOrder, LangSPrice, LangRMB, LangPageFirst, LangPagePrev
    Public LangPageNext, LangPageLast, LangPageTotal, LangPageUnit, LangPageCount, LangJobSalary
    Public LangJobDetail, LangJobName, LangJobNum, LangJobZone, LangJobEnd, LangJobStart
    Public LangJobManage, LangApplyName, LangApply, LangdownNum, LangdownFile, LangProCode
    Public LangClickSelect, LangNavHome, LangMailSubmit, LangMailCancel, LangMailValue, LangVCodeName
    Public LangVCode, LangVCodeTitle, LangFeedProName, LangFeedProNum, LangFeedBoxMsg
#Region "Includes Files"
    ''' <summary>
    ''' Helper objects, each created and initialised by Sytavex_Net_InitIncludeFiles and dropped by
    ''' Sytavex_Net_UnloadIncludeFiles; outside that span they are Nothing.
    ''' </summary>
    Public ASPX_Conn As _Conn
    Public ASPX_MemberCENTER_Admin As _MemberCENTER_Admin
    Public ASPX_Function As _Function
    Public ASPX_Inc_ConfigSetting As _Inc_ConfigSetting
    Public ASPX_MemberCENTER_Header As _MemberCENTER_Header
    Public ASPX_MemberCENTER_Left As _MemberCENTER_Left
    Public ASPX_MemberCENTER_Footer As _MemberCENTER_Footer
#End Region

    Public Sub New()
    End Sub

#Region "Compontent"
    ''' <summary>
    ''' Conn, ConnStr and DB read and write straight through to ASPX_Conn, so a value set here
    ''' changes what every other user of that helper sees; Sytavex_Net_Page_Init passes Conn as the
    ''' command's ActiveConnection.
    ''' </summary>
    Public Property Conn()
        Get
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
    ''' CloseConn and CloseRs only return what ASPX_Conn's methods return; Sytavex_Net_Page_Init
    ''' calls neither and closes its recordset directly with rs.Close.
    ''' </summary>
    Public Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn()
    End Function
    Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs()
    End Function

    ''' <summary>
    ''' Shared read-only properties with fixed values that need no helper, so they work even before
    ''' Sytavex_Net_InitIncludeFiles; CE_Conn through Charsetutf8 always return the same constant
    ''' string.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn()
        Get
            CE_Conn = ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS()
        Get
            CE_RS = ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO()
        Get
            CE_FSO = ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP()
        Get
            CE_HTTP = ""
        End Get
    End Property
    Public Shared ReadOnly Property Charsetutf8()
        Get
            Charsetutf8 = ""
        End Get
    End Property
    ''' <summary>
    ''' The three size constants agree with each other: BITS_TO_A_WORD (32) equals BITS_TO_A_BYTE
    ''' (8) times BYTES_TO_A_WORD (4).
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
    ''' <summary>
    ''' m_lOnBits and m_l2Power expose fields of the MD5 helper nested in ASPX_Function; reading
    ''' them needs ASPX_Function to exist, and assigning replaces the helper's value for every later
    ''' MD5 call made through it.
    ''' </summary>
    Public Property m_lOnBits()
        Get
            m_lOnBits = ASPX_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal value)
            ASPX_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property
    Public Property m_l2Power()
        Get
            m_l2Power = ASPX_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal value)
            ASPX_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property
    ''' <summary>
    ''' Forwards to the language helper nested in ASPX_Function; the value lives there, so it is
    ''' shared by all code that reaches that helper.
    ''' </summary>
    Public Property SytavexLangText()
        Get
            SytavexLangText = ASPX_Function.ASPX_Inc_Language.SytavexLangText
        End Get
        Set(ByVal value)
            ASPX_Function.ASPX_Inc_Language.SytavexLangText = value
        End Set
    End Property
    ''' <summary>
    ''' The four message-box wrappers pass their arguments on with no checks; only ReturnMsgBox also
    ''' takes a target URL besides the message.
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
    ''' The md5_* round steps and bit helpers below only delegate to ASPX_Function.ASPX_Inc_MD5;
    ''' their parameters are declared ByRef, so when the inner method also takes them ByRef, any
    ''' value it writes back to a, b, c or d reaches the caller's variable.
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
    ''' <summary>
    ''' Returns whatever ASPX_Function.SendMyMail returns; the sender, recipient, title and content
    ''' are passed on unchanged.
    ''' </summary>
    Public Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
        SendMyMail = ASPX_Function.SendMyMail(mailsend, tomail, title, content)
    End Function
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
    Public Function ConvertToWordArray(ByRef sMessage)
        ConvertToWordArray = ASPX_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    Public Function WordToHex(ByRef lValue)
        WordToHex = ASPX_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function
    ''' <summary>
    ''' Returns the MD5 helper's result for sMessage; stype is passed through unchanged, and that
    ''' helper decides what it selects.
    ''' </summary>
    Public Function MD5(ByRef sMessage, ByRef stype)
        MD5 = ASPX_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function
    ''' <summary>
    ''' Unlike the MD5 wrappers, these form helpers take ByVal parameters, so the inner method works
    ''' on copies and cannot change the caller's variables.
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
    Public Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue)
        CheckIsNo = ASPX_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function
    Public Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue)
        CheckIsValue = ASPX_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function
    ''' <summary>
    ''' Sytavex_Net_Page_Init calls FormatDate with type 1 for both the send time and the reply
    ''' time; the function helper decides the format that type yields.
    ''' </summary>
    Public Function FormatDate(ByRef sTime, ByRef Types)
        FormatDate = ASPX_Function.ASPX_Inc_Function.FormatDate(sTime, Types)
    End Function
    Public Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
        DateToStr = ASPX_Function.ASPX_Inc_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function
    Public Function TitleSignIcon(ByVal tValue)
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
    ''' <summary>
    ''' FilterBadWord, StopBadWord and StopReg each pass the same two arguments, c and b, to the
    ''' function helper and return its result unchanged.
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
    ''' <summary>
    ''' htmlencode2 is what Sytavex_Net_Page_Init applies to each feedback body before writing it.
    ''' </summary>
    Public Function htmlencode2(ByRef Sytavex_Net_Str)
        htmlencode2 = ASPX_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function
    Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        cutStr = ASPX_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function
    ''' <summary>
    ''' The config properties from here to the end of the region read and write fields of
    ''' ASPX_Inc_ConfigSetting and keep no copy of their own, so a write here is seen by every other
    ''' reader of that helper.
    ''' </summary>
    Public Property sqlsetting()
        Get
            sqlsetting = ASPX_Inc_ConfigSetting.sqlsetting
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.sqlsetting = value
        End Set
    End Property
    Public Property rssetting()
        Get
            rssetting = ASPX_Inc_ConfigSetting.rssetting
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.rssetting = value
        End Set
    End Property
    Public Property cachesysdata()
        Get
            cachesysdata = ASPX_Inc_ConfigSetting.cachesysdata
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.cachesysdata = value
        End Set
    End Property
    Public Property TemplateHtml()
        Get
            TemplateHtml = ASPX_Inc_ConfigSetting.TemplateHtml
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.TemplateHtml = value
        End Set
    End Property
    Public Property FName()
        Get
            FName = ASPX_Inc_ConfigSetting.FName
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.FName = value
        End Set
    End Property
    Public Property MainMenuID()
        Get
            MainMenuID = ASPX_Inc_ConfigSetting.MainMenuID
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.MainMenuID = value
        End Set
    End Property
    Public Property SiteName()
        Get
            SiteName = ASPX_Inc_ConfigSetting.SiteName
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.SiteName = value
        End Set
    End Property
    Public Property SiteIsClose()
        Get
            SiteIsClose = ASPX_Inc_ConfigSetting.SiteIsClose
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.SiteIsClose = value
        End Set
    End Property
    Public Property CloseIntro()
        Get
            CloseIntro = ASPX_Inc_ConfigSetting.CloseIntro
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.CloseIntro = value
        End Set
    End Property
    Public Property CompanyName()
        Get
            CompanyName = ASPX_Inc_ConfigSetting.CompanyName
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.CompanyName = value
        End Set
    End Property
    Public Property CreatTime()
        Get
            CreatTime = ASPX_Inc_ConfigSetting.CreatTime
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.CreatTime = value
        End Set
    End Property
    Public Property SiteICP()
        Get
            SiteICP = ASPX_Inc_ConfigSetting.SiteICP
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.SiteICP = value
        End Set
    End Property
    Public Property AdminMail()
        Get
            AdminMail = ASPX_Inc_ConfigSetting.AdminMail
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.AdminMail = value
        End Set
    End Property
    Public Property HtmlPath()
        Get
            HtmlPath = ASPX_Inc_ConfigSetting.HtmlPath
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.HtmlPath = value
        End Set
    End Property
    Public Property FNExtName()
        Get
            FNExtName = ASPX_Inc_ConfigSetting.FNExtName
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.FNExtName = value
        End Set
    End Property
    Public Property FNType()
        Get
            FNType = ASPX_Inc_ConfigSetting.FNType
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.FNType = value
        End Set
    End Property
    Public Property ProFNType()
        Get
            ProFNType = ASPX_Inc_ConfigSetting.ProFNType
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.ProFNType = value
        End Set
    End Property
    ''' <summary>
    ''' PerPageInfo through PerPageJob are separate per-page counts kept by the config helper; this
    ''' page reads none of them and writes every matching feedback row in one pass.
    ''' </summary>
    Public Property PerPageInfo()
        Get
            PerPageInfo = ASPX_Inc_ConfigSetting.PerPageInfo
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.PerPageInfo = value
        End Set
    End Property
    Public Property PerPagePic()
        Get
            PerPagePic = ASPX_Inc_ConfigSetting.PerPagePic
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.PerPagePic = value
        End Set
    End Property
    Public Property PerPagePro()
        Get
            PerPagePro = ASPX_Inc_ConfigSetting.PerPagePro
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.PerPagePro = value
        End Set
    End Property
    Public Property PerPageShop()
        Get
            PerPageShop = ASPX_Inc_ConfigSetting.PerPageShop
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.PerPageShop = value
        End Set
    End Property
    Public Property PerPageDown()
        Get
            PerPageDown = ASPX_Inc_ConfigSetting.PerPageDown
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.PerPageDown = value
        End Set
    End Property
    Public Property PerPageJob()
        Get
            PerPageJob = ASPX_Inc_ConfigSetting.PerPageJob
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.PerPageJob = value
        End Set
    End Property
    ''' <summary>
    ''' NewIsClose and NewDays are forwarded as they are; IsNewIcon above takes its own sShow and
    ''' sDay arguments instead of reading these.
    ''' </summary>
    Public Property NewIsClose()
        Get
            NewIsClose = ASPX_Inc_ConfigSetting.NewIsClose
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.NewIsClose = value
        End Set
    End Property
    Public Property NewDays()
        Get
            NewDays = ASPX_Inc_ConfigSetting.NewDays
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.NewDays = value
        End Set
    End Property
    Public Property SysSkinID()
        Get
            SysSkinID = ASPX_Inc_ConfigSetting.SysSkinID
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.SysSkinID = value
        End Set
    End Property
    Public Property CateJobID()
        Get
            CateJobID = ASPX_Inc_ConfigSetting.CateJobID
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.CateJobID = value
        End Set
    End Property
    Public Property IndexTitle()
        Get
            IndexTitle = ASPX_Inc_ConfigSetting.IndexTitle
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.IndexTitle = value
        End Set
    End Property
    Public Property IndexFileName()
        Get
            IndexFileName = ASPX_Inc_ConfigSetting.IndexFileName
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.IndexFileName = value
        End Set
    End Property
    Public Property IndexKeywords()
        Get
            IndexKeywords = ASPX_Inc_ConfigSetting.IndexKeywords
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.IndexKeywords = value
        End Set
    End Property
    Public Property IndexDescription()
        Get
            IndexDescription = ASPX_Inc_ConfigSetting.IndexDescription
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.IndexDescription = value
        End Set
    End Property
    Public Property SplitText()
        Get
            SplitText = ASPX_Inc_ConfigSetting.SplitText
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.SplitText = value
        End Set
    End Property
    ''' <summary>
    ''' rsskin and sqlskin are the config helper's fields, separate from this page's own rs and sql
    ''' fields; writing one does not touch the other.
    ''' </summary>
    Public Property rsskin()
        Get
            rsskin = ASPX_Inc_ConfigSetting.rsskin
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.rsskin = value
        End Set
    End Property
    Public Property sqlskin()
        Get
            sqlskin = ASPX_Inc_ConfigSetting.sqlskin
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.sqlskin = value
        End Set
    End Property
    ''' <summary>
    ''' The show_* properties and dataskin are plain pass-throughs to config helper fields; nothing
    ''' in this page reads them.
    ''' </summary>
    Public Property show_indextemplate()
        Get
            show_indextemplate = ASPX_Inc_ConfigSetting.show_indextemplate
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.show_indextemplate = value
        End Set
    End Property
    Public Property show_cssjs()
        Get
            show_cssjs = ASPX_Inc_ConfigSetting.show_cssjs
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.show_cssjs = value
        End Set
    End Property
    Public Property show_header()
        Get
            show_header = ASPX_Inc_ConfigSetting.show_header
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.show_header = value
        End Set
    End Property
    Public Property show_bottom()
        Get
            show_bottom = ASPX_Inc_ConfigSetting.show_bottom
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.show_bottom = value
        End Set
    End Property
    Public Property show_searchtemplate()
        Get
            show_searchtemplate = ASPX_Inc_ConfigSetting.show_searchtemplate
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.show_searchtemplate = value
        End Set
    End Property
    Public Property show_sitemaptemplate()
        Get
            show_sitemaptemplate = ASPX_Inc_ConfigSetting.show_sitemaptemplate
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.show_sitemaptemplate = value
        End Set
    End Property
    Public Property dataskin()
        Get
            dataskin = ASPX_Inc_ConfigSetting.dataskin
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.dataskin = value
        End Set
    End Property
#End Region
#Region "Sytavex IncludeFiles"
    ''' <summary>
    ''' Sytavex IncludeFiles
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()
        ' Each helper is created, given the host page, then asked to run its own initialisation,
        ' in the same order Sytavex_Net_UnloadIncludeFiles later releases them; the host is
        ' assigned before each helper's init call so that call can already see it.
        ASPX_Conn = New _Conn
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
    ''' Sytavex IncludeFiles
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ' This may run only after Sytavex_Net_InitIncludeFiles has completed. If any piece is still
        ' Nothing, its unload call raises NullReferenceException and the pieces after it are never
        ' released.
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ' Each field is cleared only after its helper's unload call returns, so the helper is
        ' still reachable during its own cleanup.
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
#End Region

    '我的反馈: 登录会员提交的反馈及管理员的回复
    Public Sub Sytavex_Net_Page_Init()
        ' The connection, admin, function and config helpers get their page init before the query,
        ' because the query then uses Conn and ASPX_MemberCENTER_Admin.UserID, both of which come
        ' from those helpers.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_MemberCENTER_Admin.Sytavex_Net_Page_Init()
        ASPX_Function.Sytavex_Net_Page_Init()
        ASPX_Inc_ConfigSetting.Sytavex_Net_Page_Init()
        ' Late-bound ADO command; the user ID is bound to the ? placeholder as a parameter instead
        ' of being joined into the SQL text.
        Dim cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        cmd.CommandText = "select * from Sytavex_FeedBack where UserID=? order by ID desc"
        ' In ADO terms 3 is adInteger and 1 is adParamInput, with a size of 4 bytes, so the user
        ' ID goes to the query as a 4-byte integer input parameter.
        cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, ASPX_MemberCENTER_Admin.UserID))
        ' Returns this user's rows sorted by ID descending, so the entry with the highest ID is
        ' written first; for example IDs 7, 12 and 9 come out as 12, 9, 7.
        rs = cmd.Execute()
        ' The header and left-column helpers run their page init only after the query, but before
        ' this method writes its heading.
        ASPX_MemberCENTER_Header.Sytavex_Net_Page_Init()
        ASPX_MemberCENTER_Left.Sytavex_Net_Page_Init()
        Response.Write("<h2>My feedback</h2>")
        ' With no matching rows the recordset starts at EOF, so the LangNothing text is written
        ' and the loop below runs zero times.
        If rs.EOF Then Response.Write("<p>" & LangNothing & "</p>")
        Do While Not rs.EOF
            ' Appending "" turns a Null title into an empty string before Server.HtmlEncode; the
            ' extra parentheses around rs("AddTime") and rs("Content") make each argument an
            ' expression, so the ByRef parameters of FormatDate and htmlencode2 receive a
            ' temporary value rather than the field object itself.
            Response.Write("<div class=""feedback""><h3>" & Server.HtmlEncode(rs("Title") & "") & "</h3><p>Sent: " & FormatDate((rs("AddTime")), 1) & "</p><p>" & htmlencode2((rs("Content"))) & "</p>")
            ' Concatenating with "" makes both a Null and an empty ReContent count as unanswered,
            ' so only a non-empty reply produces the answer block.
            If rs("ReContent") & "" = "" Then
                Response.Write("<p>Not answered yet.</p></div>")
            Else
                ' Each branch closes the outer feedback div itself, so both paths leave the markup
                ' for the entry balanced.
                Response.Write("<p>Answer (" & FormatDate((rs("ReTime")), 1) & "):</p><div class=""answer"">" & rs("ReContent") & "</div></div>")
            End If
            ' Advances the cursor; without it EOF never becomes true and the loop writes the same
            ' row forever.
            rs.MoveNext()
        Loop
        ' Closes the recordset once the last row is written; rs keeps the closed object until it
        ' is next assigned.
        rs.Close()
        ' The footer helper runs its page init last, after every feedback entry has been written.
        ASPX_MemberCENTER_Footer.Sytavex_Net_Page_Init()
    End Sub
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The host must be set first: each piece below copies Sytavex_Net_Host_Class_Object during
        ' init, and before this line the field is still Nothing.
        Sytavex_Net_Host_Class_Object = Me
        ' The pieces are created before Sytavex_Net_Page_Init runs, so the page code can use the
        ' Conn, config and helper pass-throughs. Before this call every one of them raises
        ' NullReferenceException.
        Sytavex_Net_InitIncludeFiles()
        Sytavex_Net_Page_Init()
    End Sub
End Class
