' Shows the result of a member registration: the page builds its helper objects, runs them, and
' writes a short message saying whether the new account can sign in now or must wait for approval.
' On Load the page stores itself in Sytavex_Net_Host_Class_Object, Sytavex_Net_InitIncludeFiles
' creates seven helpers and hands each that host before running its own init, and
' Sytavex_Net_Page_Init then runs the helpers and writes the message. Most members are
' pass-throughs that read or write state held by the helpers, so they work only while the helper
' fields are set. The untyped public fields keep page-level values that start as Nothing.
Partial Public Class _MemberCENTER_RegOK
Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds the helpers in a fixed order: connection, functions, site settings, member settings,
    ''' then the three layout parts. For each one the host is assigned before its init runs, so that
    ''' init already sees the page. Calling this a second time replaces every helper with a new one
    ''' without running the old one's unload.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()
#Region "Class Init Area"
        '************************************************
        ' Class Init Area
        '************************************************
        ASPX_Conn = New _Conn
        ' The host is set before Sytavex_Net_InitIncludeFiles is called on the helper, so the
        ' helper's init runs with the page already attached rather than Nothing.
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ' The _Function helper is the parent of the MD5, language and string helpers reached
        ' further down (ASPX_Function.ASPX_Inc_MD5 and so on), so all of those members depend on
        ' this one being built.
        ASPX_Function = New _Function
        ASPX_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Function.Sytavex_Net_InitIncludeFiles()
        ASPX_Inc_ConfigSetting = New _Inc_ConfigSetting
        ASPX_Inc_ConfigSetting.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Inc_ConfigSetting.Sytavex_Net_InitIncludeFiles()
        ASPX_Inc_ConfigMember = New _Inc_ConfigMember
        ASPX_Inc_ConfigMember.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Inc_ConfigMember.Sytavex_Net_InitIncludeFiles()

        ' The layout parts are built only after the four data and settings helpers, so by the time
        ' their init runs the page already holds live connection, function and config objects.
        ASPX_MemberCENTER_Header = New _MemberCENTER_Header
        ASPX_MemberCENTER_Header.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_MemberCENTER_Header.Sytavex_Net_InitIncludeFiles()

        ASPX_MemberCENTER_Left = New _MemberCENTER_Left
        ASPX_MemberCENTER_Left.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_MemberCENTER_Left.Sytavex_Net_InitIncludeFiles()

        ASPX_MemberCENTER_Footer = New _MemberCENTER_Footer
        ASPX_MemberCENTER_Footer.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_MemberCENTER_Footer.Sytavex_Net_InitIncludeFiles()
#End Region
    End Sub

    ''' <summary>
    ''' Releases the helpers in the same order they were built. Each field is set to Nothing right
    ''' after its own unload call, so this may run only once and only after
    ''' Sytavex_Net_InitIncludeFiles. A second call, or a call before init, throws a
    ''' NullReferenceException on the first line. Clearing the fields also drops the page's side of
    ''' the page-to-helper references set up through Sytavex_Net_Host_Class_Object.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
#Region "Class Unload Area"
        '************************************************
        ' Class Unload Area
        '************************************************
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Function = Nothing
        ASPX_Inc_ConfigSetting.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Inc_ConfigSetting = Nothing
        ASPX_Inc_ConfigMember.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Inc_ConfigMember = Nothing
        ASPX_MemberCENTER_Header.Sytavex_Net_UnloadIncludeFiles()
        ASPX_MemberCENTER_Header = Nothing
        ASPX_MemberCENTER_Left.Sytavex_Net_UnloadIncludeFiles()
        ASPX_MemberCENTER_Left = Nothing
        ASPX_MemberCENTER_Footer.Sytavex_Net_UnloadIncludeFiles()
        ASPX_MemberCENTER_Footer = Nothing
#End Region
    End Sub

    '************************************************
    '**  Define Page Global Variable Begin
    '************************************************
    Public Sytavex_Net_Host_Class_Object
    ''' <summary>
    ''' These fields are declared without a type, so they are Object, and any member access on them
    ''' is resolved at run time. Each starts as Nothing.
    ''' </summary>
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
    Public sql
    Public rs
    ''' <summary>
    ''' The Lang fields hold display text. In this file only LangMemberReg is read, in
    ''' Sytavex_Net_Page_Init. Because VB's &amp; treats Nothing as an empty string, an unset value
    ''' yields an empty heading rather than an error.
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
    ''' Unlike the page variables above, these fields are typed, so calls on them are bound at
    ''' compile time. They hold Nothing outside the span between Sytavex_Net_InitIncludeFiles and
    ''' Sytavex_Net_UnloadIncludeFiles.
    ''' </summary>
    Public ASPX_Conn As _Conn
    Public ASPX_Function As _Function
    Public ASPX_Inc_ConfigSetting As _Inc_ConfigSetting
    Public ASPX_Inc_ConfigMember As _Inc_ConfigMember

    Public ASPX_MemberCENTER_Header As _MemberCENTER_Header
    Public ASPX_MemberCENTER_Left As _MemberCENTER_Left
    Public ASPX_MemberCENTER_Footer As _MemberCENTER_Footer

    '************************************************
    '**  Define Page Global Variable End
    '************************************************


    '************************************************
    '** Define _Conn Class Functions / Property Begin
    '************************************************
    '**  Property / Functions
    '************************************************
    Public Property Conn
        Get
            Conn = ASPX_Conn.Conn
        End Get
        Set(ByVal value)
            ASPX_Conn.Conn = value
        End Set
    End Property
    Public Property ConnStr
        Get
            ConnStr = ASPX_Conn.ConnStr
        End Get
        Set(ByVal value)
            ASPX_Conn.ConnStr = value
        End Set
    End Property
    Public Property DB
        Get
            DB = ASPX_Conn.DB
        End Get
        Set(ByVal value)
            ASPX_Conn.DB = value
        End Set
    End Property
    ''' <summary>
    ''' Returns whatever _Conn.CloseConn returns, unchanged; the page adds no handling of its own.
    ''' </summary>
    Public Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn()
    End Function
    Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs()
    End Function
    '************************************************
    '** Define _conn Class Functions / Property End
    '************************************************


    '************************************************
    '** Define _Function Class Functions / Property Begin
    '************************************************
    '**  Const 
    '************************************************
    Public Shared ReadOnly Property CE_Conn()
        Get
            ' These are Shared and read Shared members of the _Function type, not the
            ' ASPX_Function instance. They therefore work at any time, even before init or after
            ' unload, unlike the instance pass-throughs.
            CE_Conn = _Function.CE_Conn
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS()
        Get
            CE_RS = _Function.CE_RS
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO()
        Get
            CE_FSO = _Function.CE_FSO
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP()
        Get
            CE_HTTP = _Function.CE_HTTP
        End Get
    End Property
    Public Shared ReadOnly Property Charsetutf8()
        Get
            Charsetutf8 = _Function.Charsetutf8
        End Get
    End Property
    '************************************************
    '**  MD5
    '************************************************
    Public Shared ReadOnly Property BITS_TO_A_BYTE()
        Get
            ' Fixed values held on the page itself rather than taken from the MD5 helper. They are
            ' consistent: BITS_TO_A_BYTE times BYTES_TO_A_WORD is 8 × 4 = 32, which equals
            ' BITS_TO_A_WORD.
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
    ' properties
    Public Property m_lOnBits
        Get
            ' This goes two levels deep, through ASPX_Function and then its ASPX_Inc_MD5 member,
            ' so both must be non-Nothing. The setter changes the MD5 helper's own field directly.
            m_lOnBits = ASPX_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal value)
            ASPX_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property
    Public Property m_l2Power
        Get
            m_l2Power = ASPX_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal value)
            ASPX_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property
    '************************************************
    '**  Language
    '************************************************
    Public Property SytavexLangText
        Get
            ' Reads and writes the language helper that hangs off ASPX_Function, so it has the
            ' same two-level dependency as the MD5 members.
            SytavexLangText = ASPX_Function.ASPX_Inc_Language.SytavexLangText
        End Get
        Set(ByVal value)
            ASPX_Function.ASPX_Inc_Language.SytavexLangText = value
        End Set
    End Property
    '************************************************
    '**  Functions
    '************************************************
    Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
        ' The parameters are ByRef and are passed straight on. If the helper also takes them ByRef
        ' and writes to them, the change reaches the caller's own variables.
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
    '**  MD5
    Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ' These four are Subs with no return value. Any result they produce can come back only
        ' through their ByRef arguments, which are handed on to the MD5 helper untouched.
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
    '**  send mail 
    Public Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
        ' Returns the helper's result as is; nothing is sent or checked on the page itself.
        SendMyMail = ASPX_Function.SendMyMail(mailsend, tomail, title, content)
    End Function
    '**  MD5
    Public Function LShift(ByRef lValue, ByRef iShiftBits)
        ' The shift, rotate and add wrappers return the MD5 helper's value directly. They are
        ' Functions, so unlike md5_FF and the rest, they give their result as a return value.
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
    ''' <summary>
    ''' Passes the message through to the MD5 helper and returns its word array unchanged.
    ''' </summary>
    Public Function ConvertToWordArray(ByRef sMessage)
        ConvertToWordArray = ASPX_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    Public Function WordToHex(ByRef lValue)
        WordToHex = ASPX_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function
    ''' <summary>
    ''' The full hash is computed by the MD5 helper. stype is passed along untouched, and the page
    ''' does not look at it.
    ''' </summary>
    Public Function MD5(ByRef sMessage, ByRef stype)
        MD5 = ASPX_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function
    '**  checkstr
    Public Function InStrCheck(ByVal cValue, ByVal iValue)
        ' Unlike the ByRef wrappers above, these take ByVal. The helper receives the page's local
        ' copy, so even if the helper changes its parameters, the caller's variables stay as they
        ' were.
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
    '**  String
    Public Function FormatDate(ByRef sTime, ByRef Types)
        ' These go back to ByRef, so a change the helper makes to sTime or Types can reach the
        ' caller.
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
    ''' The bad-word and registration checks return the string-helper's result as is. c and b are
    ''' handed on ByRef in the same order they arrive.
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
    ''' The encoding and the cutting to strlen are both done by the string helper. The page only
    ''' returns its result.
    ''' </summary>
    Public Function htmlencode2(ByRef Sytavex_Net_Str)
        htmlencode2 = ASPX_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function
    Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        cutStr = ASPX_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function
    '************************************************
    '** Define _Function End
    '************************************************

    '************************************************
    '** Define _Inc_ConfigSetting Functions Begin
    '************************************************
    Public Property sqlsetting
        Get
            ' The settings properties from here down forward to ASPX_Inc_ConfigSetting in both
            ' directions. Setting one on the page changes the helper's value for any later reader
            ' of that helper during this request.
            sqlsetting = ASPX_Inc_ConfigSetting.sqlsetting
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.sqlsetting = value
        End Set
    End Property

    Public Property rssetting
        Get
            rssetting = ASPX_Inc_ConfigSetting.rssetting
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.rssetting = value
        End Set
    End Property
    Public Property cachesysdata
        Get
            cachesysdata = ASPX_Inc_ConfigSetting.cachesysdata
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.cachesysdata = value
        End Set
    End Property
    Public Property TemplateHtml
        Get
            TemplateHtml = ASPX_Inc_ConfigSetting.TemplateHtml
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.TemplateHtml = value
        End Set
    End Property
    Public Property FName
        Get
            FName = ASPX_Inc_ConfigSetting.FName
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.FName = value
        End Set
    End Property
    Public Property MainMenuID
        Get
            MainMenuID = ASPX_Inc_ConfigSetting.MainMenuID
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.MainMenuID = value
        End Set
    End Property
    Public Property SiteName
        Get
            SiteName = ASPX_Inc_ConfigSetting.SiteName
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.SiteName = value
        End Set
    End Property
    ''' <summary>
    ''' The page itself never reads SiteIsClose. Whatever a closed site should do is left to other
    ''' code that reads this value.
    ''' </summary>
    Public Property SiteIsClose
        Get
            SiteIsClose = ASPX_Inc_ConfigSetting.SiteIsClose
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.SiteIsClose = value
        End Set
    End Property
    Public Property CloseIntro
        Get
            CloseIntro = ASPX_Inc_ConfigSetting.CloseIntro
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.CloseIntro = value
        End Set
    End Property
    Public Property CompanyName
        Get
            CompanyName = ASPX_Inc_ConfigSetting.CompanyName
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.CompanyName = value
        End Set
    End Property
    Public Property CreatTime
        Get
            CreatTime = ASPX_Inc_ConfigSetting.CreatTime
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.CreatTime = value
        End Set
    End Property
    Public Property SiteICP
        Get
            SiteICP = ASPX_Inc_ConfigSetting.SiteICP
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.SiteICP = value
        End Set
    End Property
    Public Property AdminMail
        Get
            AdminMail = ASPX_Inc_ConfigSetting.AdminMail
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.AdminMail = value
        End Set
    End Property
    Public Property HtmlPath
        Get
            HtmlPath = ASPX_Inc_ConfigSetting.HtmlPath
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.HtmlPath = value
        End Set
    End Property
    Public Property FNExtName
        Get
            FNExtName = ASPX_Inc_ConfigSetting.FNExtName
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.FNExtName = value
        End Set
    End Property
    Public Property FNType
        Get
            FNType = ASPX_Inc_ConfigSetting.FNType
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.FNType = value
        End Set
    End Property
    Public Property ProFNType
        Get
            ProFNType = ASPX_Inc_ConfigSetting.ProFNType
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.ProFNType = value
        End Set
    End Property
    ''' <summary>
    ''' The PerPage values are stored and returned as given. No check on zero or negative numbers is
    ''' made here.
    ''' </summary>
    Public Property PerPageInfo
        Get
            PerPageInfo = ASPX_Inc_ConfigSetting.PerPageInfo
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.PerPageInfo = value
        End Set
    End Property
    Public Property PerPagePic
        Get
            PerPagePic = ASPX_Inc_ConfigSetting.PerPagePic
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.PerPagePic = value
        End Set
    End Property
    Public Property PerPagePro
        Get
            PerPagePro = ASPX_Inc_ConfigSetting.PerPagePro
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.PerPagePro = value
        End Set
    End Property
    Public Property PerPageShop
        Get
            PerPageShop = ASPX_Inc_ConfigSetting.PerPageShop
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.PerPageShop = value
        End Set
    End Property
    Public Property PerPageDown
        Get
            PerPageDown = ASPX_Inc_ConfigSetting.PerPageDown
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.PerPageDown = value
        End Set
    End Property
    Public Property PerPageJob
        Get
            PerPageJob = ASPX_Inc_ConfigSetting.PerPageJob
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.PerPageJob = value
        End Set
    End Property
    Public Property NewIsClose
        Get
            NewIsClose = ASPX_Inc_ConfigSetting.NewIsClose
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.NewIsClose = value
        End Set
    End Property
    Public Property NewDays
        Get
            NewDays = ASPX_Inc_ConfigSetting.NewDays
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.NewDays = value
        End Set
    End Property
    Public Property SysSkinID
        Get
            SysSkinID = ASPX_Inc_ConfigSetting.SysSkinID
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.SysSkinID = value
        End Set
    End Property
    Public Property CateJobID
        Get
            CateJobID = ASPX_Inc_ConfigSetting.CateJobID
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.CateJobID = value
        End Set
    End Property
    Public Property IndexTitle
        Get
            IndexTitle = ASPX_Inc_ConfigSetting.IndexTitle
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.IndexTitle = value
        End Set
    End Property
    Public Property IndexFileName
        Get
            IndexFileName = ASPX_Inc_ConfigSetting.IndexFileName
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.IndexFileName = value
        End Set
    End Property
    Public Property IndexKeywords
        Get
            IndexKeywords = ASPX_Inc_ConfigSetting.IndexKeywords
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.IndexKeywords = value
        End Set
    End Property
    Public Property IndexDescription
        Get
            IndexDescription = ASPX_Inc_ConfigSetting.IndexDescription
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.IndexDescription = value
        End Set
    End Property
    Public Property SplitText
        Get
            SplitText = ASPX_Inc_ConfigSetting.SplitText
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.SplitText = value
        End Set
    End Property
    ''' <summary>
    ''' rsskin and sqlskin go to the settings helper like the rest. Their values are whatever that
    ''' helper holds, untyped.
    ''' </summary>
    Public Property rsskin
        Get
            rsskin = ASPX_Inc_ConfigSetting.rsskin
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.rsskin = value
        End Set
    End Property
    Public Property sqlskin
        Get
            sqlskin = ASPX_Inc_ConfigSetting.sqlskin
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.sqlskin = value
        End Set
    End Property

    ''' <summary>
    ''' The show_ template properties are plain pass-throughs as well, with no defaults supplied by
    ''' the page.
    ''' </summary>
    Public Property show_indextemplate
        Get
            show_indextemplate = ASPX_Inc_ConfigSetting.show_indextemplate
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.show_indextemplate = value
        End Set
    End Property

    Public Property show_cssjs
        Get
            show_cssjs = ASPX_Inc_ConfigSetting.show_cssjs
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.show_cssjs = value
        End Set
    End Property
    Public Property show_header
        Get
            show_header = ASPX_Inc_ConfigSetting.show_header
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.show_header = value
        End Set
    End Property

    Public Property show_bottom
        Get
            show_bottom = ASPX_Inc_ConfigSetting.show_bottom
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.show_bottom = value
        End Set
    End Property

    Public Property show_searchtemplate
        Get
            show_searchtemplate = ASPX_Inc_ConfigSetting.show_searchtemplate
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.show_searchtemplate = value
        End Set
    End Property

    Public Property show_sitemaptemplate
        Get
            show_sitemaptemplate = ASPX_Inc_ConfigSetting.show_sitemaptemplate
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.show_sitemaptemplate = value
        End Set
    End Property

    Public Property dataskin
        Get
            dataskin = ASPX_Inc_ConfigSetting.dataskin
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.dataskin = value
        End Set
    End Property

    '************************************************
    '** Define _Inc_ConfigSetting Functions End
    '************************************************

    '************************************************
    '** Define _Inc_ConfigMember Functions Begin
    '************************************************

    Property sqlmember
        Get
            ' These properties have no access modifier. In a VB class a Property without one is
            ' Public, so they are reachable just like the Public ones above. They forward to
            ' ASPX_Inc_ConfigMember.
            sqlmember = ASPX_Inc_ConfigMember.sqlmember
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigMember.sqlmember = value
        End Set
    End Property

    Property rsmember
        Get
            rsmember = ASPX_Inc_ConfigMember.rsmember
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigMember.rsmember = value
        End Set
    End Property

    Property cachememberdata
        Get
            cachememberdata = ASPX_Inc_ConfigMember.cachememberdata
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigMember.cachememberdata = value
        End Set
    End Property

    Property TermTitle
        Get
            TermTitle = ASPX_Inc_ConfigMember.TermTitle
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigMember.TermTitle = value
        End Set
    End Property

    Property WelcomeInfo
        Get
            WelcomeInfo = ASPX_Inc_ConfigMember.WelcomeInfo
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigMember.WelcomeInfo = value
        End Set
    End Property

    Property TermContent
        Get
            TermContent = ASPX_Inc_ConfigMember.TermContent
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigMember.TermContent = value
        End Set
    End Property

    ''' <summary>
    ''' IsReg and RegMail are exposed but not read in this file. Only IsLogin affects what the page
    ''' writes.
    ''' </summary>
    Property IsReg
        Get
            IsReg = ASPX_Inc_ConfigMember.IsReg
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigMember.IsReg = value
        End Set
    End Property

    Property RegMail
        Get
            RegMail = ASPX_Inc_ConfigMember.RegMail
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigMember.RegMail = value
        End Set
    End Property

    Property IsLock
        Get
            IsLock = ASPX_Inc_ConfigMember.IsLock
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigMember.IsLock = value
        End Set
    End Property

    Property IsLogin
        Get
            ' Sytavex_Net_Page_Init reads IsLogin through this getter, so the message depends on
            ' the member helper's value at that moment.
            IsLogin = ASPX_Inc_ConfigMember.IsLogin
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigMember.IsLogin = value
        End Set
    End Property

    '************************************************
    '** Define _Inc_ConfigMember Functions End
    '************************************************


    '*-----------------------------------------------
    '**  Page Load Bein
    '*-----------------------------------------------

    '注册完成: 会员设置 IsLogin 为 0 时帐号待审核, 否则可以登录
    Public Sub Sytavex_Net_Page_Init()
        ' The helpers run in the same order they were built. Response.Write appends in call order,
        ' so anything the header and left parts write comes before the message below, and anything
        ' the footer writes comes after it.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Function.Sytavex_Net_Page_Init()
        ASPX_Inc_ConfigSetting.Sytavex_Net_Page_Init()
        ASPX_Inc_ConfigMember.Sytavex_Net_Page_Init()
        ASPX_MemberCENTER_Header.Sytavex_Net_Page_Init()
        ASPX_MemberCENTER_Left.Sytavex_Net_Page_Init()
        ' LangMemberReg is written into the heading as it stands, with no encoding applied by the
        ' page.
        Response.Write("<h2>" & LangMemberReg & "</h2><p>Thank you, your registration is saved.</p>")
        ' The & "" turns Nothing into an empty string before Val. Val then reads only the leading
        ' digits: "" and "abc" give 0 and show the pending text, "0" gives 0, while "1" and "-1"
        ' give nonzero values and show the sign-in link.
        If Val(IsLogin & "") = 0 Then
            Response.Write("<p>Your account waits for the administrator's approval.</p>")
        Else
            ' The doubled quotes give a literal quote in the output. The relative link resolves
            ' against this page's own folder.
            Response.Write("<p>You can <a href=""Login.aspx"">sign in</a> now.</p>")
        End If
        ' The footer runs last so that its output closes the page after the message.
        ASPX_MemberCENTER_Footer.Sytavex_Net_Page_Init()
    End Sub
    ''' <summary>
    ''' Everything runs in Load, with no check for postback, so each request, postbacks included,
    ''' builds new helpers and writes the message again.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' This must come first. Sytavex_Net_InitIncludeFiles copies this field into each helper,
        ' and while it is still Nothing every helper would receive Nothing as its host.
        Sytavex_Net_Host_Class_Object = Me
        ' The helpers must exist before Sytavex_Net_Page_Init, because that method calls each of
        ' them and reads IsLogin through ASPX_Inc_ConfigMember.
        Sytavex_Net_InitIncludeFiles()
        Sytavex_Net_Page_Init()

    End Sub
    '*--------------------------------------------- 
    '**  Page Load End
    '*-----------------------------------------------

End Class
