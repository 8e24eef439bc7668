' Builds the member-centre home page and serves as the host that every include module can reach.
' On load it sets itself as the host object, then creates seven modules in a fixed order:
' connection, functions, site settings, member settings, header, left column and footer. It then
' runs each module's page init around its own output. Nearly all other members are pass-throughs
' that forward reads, writes and calls to a module field or to one of its sub-objects, so code
' holding the page can reach module state directly. Those fields are filled only by
' Sytavex_Net_InitIncludeFiles, so any pass-through used before that call throws
' NullReferenceException.
Partial Public Class _MemberCENTER_Index
    Inherits System.Web.UI.Page

#Region "配置文件"

    ''' <summary>
    ''' This page is the host object for every included module. Each module gets this field's value
    ''' before its own init runs, so it has to point at the page before Sytavex_Net_InitIncludeFiles
    ''' is called. Otherwise every module is handed Nothing.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object

    '// 全局变量
    Public IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig
    ''' <summary>
    ''' These fields are declared without an As clause, so each is an Object that holds Nothing
    ''' until something assigns it. They are public, so any code holding this page can read and set
    ''' them, including the modules that receive it as host.
    ''' </summary>
    Public DataBaseName, ExtName, SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword

    '// 数据库类
    Public sql, rs

    '// 页面变量
    Public SytavexLanguage
    ''' <summary>
    ''' The Lang fields are untyped Object fields like the globals above. They stay Nothing until
    ''' assigned, and none of them is given a value by the page itself.
    ''' </summary>
    Public LangSkinResult, LangSkinMessage, LangRunSubErr, LangBarMessage
    Public LangSource, LangAuthor, LangPreNextNo
    Public LangInfoPre, LangInfoNext, LangProPre, LangProNext, LangNothing
    Public LangUserName, LangPassword, LangMemberReg
    Public LangSearchHigh, LangSearchLow, LangSearchNumber, LangSelectDefault, LangSelectClass
    Public LangSearchInfo, LangSearchPro, LangSInfoDefault, LangSProDefault, LangSearchErr, LangSearchAdv, LangSAdvIntro
    Public LangSystemErr, LangSystemMsg
    ''' <summary>
    ''' The numbered groups, such as LangEdu1 to LangEdu6 and LangAvaliDay1 to LangAvaliDay6, are
    ''' separate fields rather than arrays, so code that fills or reads them has to name each one; a
    ''' loop index cannot reach them.
    ''' </summary>
    Public LangTrueName, LangGender, LangBirthday, LangIDNum, LangMarry, LangMarryNo, LangMarryYes, LangHeight, LangHeightUnit, LangLocation, LangWorkYear, LangEnLevel, LangNormal, LangGood, LangVeryGood, LangEnClass, LangEnClassRem, LangLanguage, LangPCLevel, LangEduLevel, LangEdu1, LangEdu2, LangEdu3, LangEdu4, LangEdu5, LangEdu6, LangEduIntro, LangWorkIntro, LangSpecial, LangJobFunction, LangSalary, LangSalaryRem, LangAvaliDay, LangAvaliDay1, LangAvaliDay2, LangAvaliDay3, LangAvaliDay4, LangAvaliDay5, LangAvaliDay6, LangSelfIntro, LangMale, LangFemale, LangAge, LangMobile, LangTel, LangEmail, LangQQ, LangMSN, LangIndustry, LangPosition, LangCompany, LangAddress, LangPostCode, LangHttp, LangTitle, LangContent, LangIsMasterShow, LangYes, LangNo
    Public LangReset, LangSubmit, LangVoteSubmit, LangVoteView, LangVoteViewBtn, LangCodeID, LangPrice, LangMPrice, LangDetail, LangOrder, LangSPrice, LangRMB
    Public LangPageFirst, LangPagePrev, LangPageNext, LangPageLast, LangPageTotal, LangPageUnit, LangPageCount, LangJobSalary, LangJobDetail, LangJobName, LangJobNum, LangJobZone, LangJobEnd, LangJobStart, LangJobManage, LangApplyName, LangApply
    Public LangdownNum, LangdownFile
    Public LangProCode, LangClickSelect, LangNavHome
    Public LangMailSubmit, LangMailCancel, LangMailValue
    Public LangVCodeName, LangVCode, LangVCodeTitle, LangFeedProName, LangFeedProNum, LangFeedBoxMsg

    '// 包含文件函数开始
    Public Sub Sytavex_Net_InitIncludeFiles()
        ' Modules are built one at a time in this fixed order. When a later module's init runs,
        ' every module above it is already stored in its page field and can be reached through the
        ' host. Reordering these blocks changes what each init can see.
        ASPX_Conn = New _Conn
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()

        ' The pass-throughs below reach three sub-objects of this module: ASPX_Inc_MD5,
        ' ASPX_Inc_Language and ASPX_Inc_Function. Each of those must be non-Nothing by the time a
        ' wrapper that uses it is called, or that wrapper throws.
        ASPX_Function = New _Function
        ASPX_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Function.Sytavex_Net_InitIncludeFiles()

        ASPX_Inc_ConfigSetting = New _Inc_ConfigSetting
        ASPX_Inc_ConfigSetting.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Inc_ConfigSetting.Sytavex_Net_InitIncludeFiles()

        ASPX_Inc_ConfigMember = New _Inc_ConfigMember
        ASPX_Inc_ConfigMember.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Inc_ConfigMember.Sytavex_Net_InitIncludeFiles()

        ' The three layout modules are created last, in header, left, footer order.
        ' Sytavex_Net_Page_Init repeats that order when it runs their page inits.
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
    ''' Each module's unload runs before its field is cleared. This has to follow
    ''' Sytavex_Net_InitIncludeFiles: if it runs first, the first call hits a Nothing field and
    ''' throws NullReferenceException. Modules are released in the same order they were created, not
    ''' reversed.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ' Each field is cleared right after its module unloads. A second call to this method
        ' therefore fails on its first line with NullReferenceException, so it can run only once
        ' for each run of Sytavex_Net_InitIncludeFiles.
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
    End Sub
    '//END 包含文件函数

    '//调用模板
    Public ASPX_Conn As _Conn
    ''' <summary>
    ''' Conn, ConnStr and DB have no backing field on the page. Every read goes to ASPX_Conn's
    ''' member at that moment and every assignment is written straight into it, so the page and the
    ''' module never hold different values.
    ''' </summary>
    Public Property Conn
        Get
            Conn = ASPX_Conn.Conn
        End Get
        Set(ByVal AspNetValue)
            ASPX_Conn.Conn = AspNetValue
        End Set
    End Property
    Public Property ConnStr
        Get
            ConnStr = ASPX_Conn.ConnStr
        End Get
        Set(ByVal AspNetValue)
            ASPX_Conn.ConnStr = AspNetValue
        End Set
    End Property
    Public Property DB
        Get
            DB = ASPX_Conn.DB
        End Get
        Set(ByVal AspNetValue)
            ASPX_Conn.DB = AspNetValue
        End Set
    End Property
    ''' <summary>
    ''' Both functions run the connection module's method and hand its return value back unchanged.
    ''' With no As clause, the result is typed Object.
    ''' </summary>
    Public Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn
    End Function
    Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs
    End Function
    ''' <summary>
    ''' CE_Conn, CE_RS, CE_FSO, CE_HTTP and Charsetutf8 are Shared and return a fixed literal. They
    ''' can be read through the class name, with no page instance and before any module exists,
    ''' unlike the instance pass-throughs.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn
        Get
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
    '// MD5获取
    Public ASPX_Function As _Function
    ''' <summary>
    ''' m_lOnBits and m_l2Power reach two levels down, into ASPX_Function and then ASPX_Inc_MD5. A
    ''' read or write throws NullReferenceException if either level is still Nothing.
    ''' </summary>
    Public Property m_lOnBits As Object
        Get
            m_lOnBits = ASPX_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Function.ASPX_Inc_MD5.m_lOnBits = AspNetValue
        End Set
    End Property
    Public Property m_l2Power As Object
        Get
            m_l2Power = ASPX_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Function.ASPX_Inc_MD5.m_l2Power = AspNetValue
        End Set
    End Property
    ''' <summary>
    ''' SytavexLangText forwards to the language sub-object of ASPX_Function rather than to a module
    ''' field, so it depends on that sub-object being set.
    ''' </summary>
    Public Property SytavexLangText As Object
        Get
            SytavexLangText = ASPX_Function.ASPX_Inc_Language.SytavexLangText
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Function.ASPX_Inc_Language.SytavexLangText = AspNetValue
        End Set
    End Property
    ''' <summary>
    ''' These are fixed Shared constants: 8 bits per byte times 4 bytes per word gives the 32 bits
    ''' per word returned by BITS_TO_A_WORD. CInt makes each getter return an Integer inside the
    ''' untyped Object property.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_BYTE
        Get
            BITS_TO_A_BYTE = CInt(8)
        End Get
    End Property
    Public Shared ReadOnly Property BYTES_TO_A_WORD
        Get
            BYTES_TO_A_WORD = CInt(4)
        End Get
    End Property
    Public Shared ReadOnly Property BITS_TO_A_WORD
        Get
            BITS_TO_A_WORD = CInt(32)
        End Get
    End Property
    '//SYTAVEX 通用内嵌函数
    Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
        ' The message-box helpers all forward to ASPX_Function. Only ReturnMsgBox takes a target
        ' URL; the B2 to B4 variants take the message alone.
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
    ''' The four round steps pass all seven arguments on ByRef. If the MD5 module's matching
    ''' parameters are ByRef as well, any change it makes to them reaches the caller's own variables
    ''' through this wrapper.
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
    ''' The sender, recipient, title and content are passed through unchanged, and whatever the
    ''' module returns is returned here as an untyped Object.
    ''' </summary>
    Public Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
        SendMyMail = ASPX_Function.SendMyMail(mailsend, tomail, title, content)
    End Function
    ''' <summary>
    ''' LShift, RShift, RotateLeft and AddUnsigned wrap the bit helpers of the MD5 sub-object. Their
    ''' ByRef parameters are passed on as they stand.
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
    ''' md5_F to md5_I forward their three arguments to the MD5 sub-object and return its result
    ''' unchanged.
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
    ''' ConvertToWordArray, WordToHex and MD5 complete the MD5 pass-throughs. MD5 hands both
    ''' sMessage and stype to the module, and the module alone decides how stype shapes the result.
    ''' </summary>
    Public Function ConvertToWordArray(ByRef sMessage)
        ConvertToWordArray = ASPX_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    Public Function WordToHex(ByRef lValue)
        WordToHex = ASPX_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function
    Public Function MD5(ByRef sMessage, ByRef stype)
        MD5 = ASPX_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function
    ''' <summary>
    ''' This group takes its parameters ByVal, unlike the MD5 and message wrappers. Whatever the
    ''' module does, it cannot rebind the caller's variables through these calls.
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
    ''' FormatDate and DateToStr return to ByRef parameters and forward them to the general helper
    ''' sub-object, as do DiffDay and IsNewIcon below.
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
    ''' <summary>
    ''' IsNewIcon passes its time, show and day arguments through in the same order it receives
    ''' them.
    ''' </summary>
    Public Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
        IsNewIcon = ASPX_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function
    Public Function MyState(ByRef s)
        MyState = ASPX_Function.ASPX_Inc_Function.MyState(s)
    End Function
    ''' <summary>
    ''' FilterBadWord, StopBadWord and StopReg all take the same pair (c, b) and forward it in that
    ''' order to the general helper sub-object.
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
    ''' htmlencode2 and cutStr forward to the general helper sub-object. cutStr passes its length
    ''' argument as given, so any bounds on it are checked, if at all, by the module.
    ''' </summary>
    Public Function htmlencode2(ByRef Sytavex_Net_Str)
        htmlencode2 = ASPX_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function
    Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        cutStr = ASPX_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function

    '// 核心参数设置项
    Public ASPX_Inc_ConfigSetting As _Inc_ConfigSetting
    ''' <summary>
    ''' The site-setting properties all follow one pattern: each getter reads the settings module's
    ''' current value and each setter writes into it. A value the module changes after init is
    ''' therefore seen here on the next read.
    ''' </summary>
    Public Property sqlsetting As Object
        Get
            sqlsetting = ASPX_Inc_ConfigSetting.sqlsetting
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.sqlsetting = AspNetValue
        End Set
    End Property
    Public Property rssetting As Object
        Get
            rssetting = ASPX_Inc_ConfigSetting.rssetting
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.rssetting = AspNetValue
        End Set
    End Property
    Public Property cachesysdata As Object
        Get
            cachesysdata = ASPX_Inc_ConfigSetting.cachesysdata
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.cachesysdata = AspNetValue
        End Set
    End Property
    Public Property TemplateHtml As Object
        Get
            TemplateHtml = ASPX_Inc_ConfigSetting.TemplateHtml
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.TemplateHtml = AspNetValue
        End Set
    End Property
    Public Property FName As Object
        Get
            FName = ASPX_Inc_ConfigSetting.FName
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.FName = AspNetValue
        End Set
    End Property
    Public Property MainMenuID As Object
        Get
            MainMenuID = ASPX_Inc_ConfigSetting.MainMenuID
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.MainMenuID = AspNetValue
        End Set
    End Property
    Public Property SiteName As Object
        Get
            SiteName = ASPX_Inc_ConfigSetting.SiteName
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.SiteName = AspNetValue
        End Set
    End Property
    Public Property SiteIsClose As Object
        Get
            SiteIsClose = ASPX_Inc_ConfigSetting.SiteIsClose
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.SiteIsClose = AspNetValue
        End Set
    End Property
    Public Property CloseIntro As Object
        Get
            CloseIntro = ASPX_Inc_ConfigSetting.CloseIntro
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.CloseIntro = AspNetValue
        End Set
    End Property
    Public Property CompanyName As Object
        Get
            CompanyName = ASPX_Inc_ConfigSetting.CompanyName
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.CompanyName = AspNetValue
        End Set
    End Property
    Public Property CreatTime As Object
        Get
            CreatTime = ASPX_Inc_ConfigSetting.CreatTime
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.CreatTime = AspNetValue
        End Set
    End Property
    Public Property SiteICP As Object
        Get
            SiteICP = ASPX_Inc_ConfigSetting.SiteICP
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.SiteICP = AspNetValue
        End Set
    End Property
    Public Property AdminMail As Object
        Get
            AdminMail = ASPX_Inc_ConfigSetting.AdminMail
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.AdminMail = AspNetValue
        End Set
    End Property
    Public Property HtmlPath As Object
        Get
            HtmlPath = ASPX_Inc_ConfigSetting.HtmlPath
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.HtmlPath = AspNetValue
        End Set
    End Property
    Public Property FNExtName As Object
        Get
            FNExtName = ASPX_Inc_ConfigSetting.FNExtName
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.FNExtName = AspNetValue
        End Set
    End Property
    Public Property FNType As Object
        Get
            FNType = ASPX_Inc_ConfigSetting.FNType
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.FNType = AspNetValue
        End Set
    End Property
    Public Property ProFNType As Object
        Get
            ProFNType = ASPX_Inc_ConfigSetting.ProFNType
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.ProFNType = AspNetValue
        End Set
    End Property
    ''' <summary>
    ''' The PerPage properties forward to the settings module like the rest. The page adds no
    ''' defaults or range checks, so what a caller reads is whatever the module holds.
    ''' </summary>
    Public Property PerPageInfo As Object
        Get
            PerPageInfo = ASPX_Inc_ConfigSetting.PerPageInfo
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.PerPageInfo = AspNetValue
        End Set
    End Property
    Public Property PerPagePic As Object
        Get
            PerPagePic = ASPX_Inc_ConfigSetting.PerPagePic
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.PerPagePic = AspNetValue
        End Set
    End Property
    Public Property PerPagePro As Object
        Get
            PerPagePro = ASPX_Inc_ConfigSetting.PerPagePro
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.PerPagePro = AspNetValue
        End Set
    End Property
    Public Property PerPageShop As Object
        Get
            PerPageShop = ASPX_Inc_ConfigSetting.PerPageShop
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.PerPageShop = AspNetValue
        End Set
    End Property
    Public Property PerPageDown As Object
        Get
            PerPageDown = ASPX_Inc_ConfigSetting.PerPageDown
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.PerPageDown = AspNetValue
        End Set
    End Property
    Public Property PerPageJob As Object
        Get
            PerPageJob = ASPX_Inc_ConfigSetting.PerPageJob
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.PerPageJob = AspNetValue
        End Set
    End Property
    ''' <summary>
    ''' NewIsClose and NewDays are plain forwards. Any link between them and IsNewIcon's arguments
    ''' is made by the callers, not by this page.
    ''' </summary>
    Public Property NewIsClose As Object
        Get
            NewIsClose = ASPX_Inc_ConfigSetting.NewIsClose
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.NewIsClose = AspNetValue
        End Set
    End Property
    Public Property NewDays As Object
        Get
            NewDays = ASPX_Inc_ConfigSetting.NewDays
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.NewDays = AspNetValue
        End Set
    End Property
    Public Property SysSkinID As Object
        Get
            SysSkinID = ASPX_Inc_ConfigSetting.SysSkinID
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.SysSkinID = AspNetValue
        End Set
    End Property
    Public Property CateJobID As Object
        Get
            CateJobID = ASPX_Inc_ConfigSetting.CateJobID
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.CateJobID = AspNetValue
        End Set
    End Property
    Public Property IndexTitle As Object
        Get
            IndexTitle = ASPX_Inc_ConfigSetting.IndexTitle
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.IndexTitle = AspNetValue
        End Set
    End Property
    Public Property IndexFileName As Object
        Get
            IndexFileName = ASPX_Inc_ConfigSetting.IndexFileName
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.IndexFileName = AspNetValue
        End Set
    End Property
    Public Property IndexKeywords As Object
        Get
            IndexKeywords = ASPX_Inc_ConfigSetting.IndexKeywords
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.IndexKeywords = AspNetValue
        End Set
    End Property
    Public Property IndexDescription As Object
        Get
            IndexDescription = ASPX_Inc_ConfigSetting.IndexDescription
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.IndexDescription = AspNetValue
        End Set
    End Property
    Public Property SplitText As Object
        Get
            SplitText = ASPX_Inc_ConfigSetting.SplitText
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.SplitText = AspNetValue
        End Set
    End Property
    ''' <summary>
    ''' rsskin and sqlskin forward to the settings module in the same way as rssetting and
    ''' sqlsetting.
    ''' </summary>
    Public Property rsskin As Object
        Get
            rsskin = ASPX_Inc_ConfigSetting.rsskin
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.rsskin = AspNetValue
        End Set
    End Property
    Public Property sqlskin As Object
        Get
            sqlskin = ASPX_Inc_ConfigSetting.sqlskin
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.sqlskin = AspNetValue
        End Set
    End Property
    ''' <summary>
    ''' The show_ properties forward to the settings module. Reading one before init throws rather
    ''' than returning an empty value.
    ''' </summary>
    Public Property show_indextemplate As Object
        Get
            show_indextemplate = ASPX_Inc_ConfigSetting.show_indextemplate
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.show_indextemplate = AspNetValue
        End Set
    End Property
    Public Property show_cssjs As Object
        Get
            show_cssjs = ASPX_Inc_ConfigSetting.show_cssjs
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.show_cssjs = AspNetValue
        End Set
    End Property
    Public Property show_header As Object
        Get
            show_header = ASPX_Inc_ConfigSetting.show_header
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.show_header = AspNetValue
        End Set
    End Property
    Public Property show_bottom As Object
        Get
            show_bottom = ASPX_Inc_ConfigSetting.show_bottom
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.show_bottom = AspNetValue
        End Set
    End Property
    Public Property show_searchtemplate As Object
        Get
            show_searchtemplate = ASPX_Inc_ConfigSetting.show_searchtemplate
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.show_searchtemplate = AspNetValue
        End Set
    End Property
    Public Property show_sitemaptemplate As Object
        Get
            show_sitemaptemplate = ASPX_Inc_ConfigSetting.show_sitemaptemplate
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.show_sitemaptemplate = AspNetValue
        End Set
    End Property
    ''' <summary>
    ''' dataskin is the last site-setting pass-through. The member-setting block below follows the
    ''' same get and set pattern against ASPX_Inc_ConfigMember.
    ''' </summary>
    Public Property dataskin As Object
        Get
            dataskin = ASPX_Inc_ConfigSetting.dataskin
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigSetting.dataskin = AspNetValue
        End Set
    End Property
    '// 会员设置参数开始
    Public ASPX_Inc_ConfigMember As _Inc_ConfigMember
    ''' <summary>
    ''' Member settings come from ASPX_Inc_ConfigMember, which is initialized after
    ''' ASPX_Inc_ConfigSetting. These members throw if read before Sytavex_Net_InitIncludeFiles has
    ''' run.
    ''' </summary>
    Public Property sqlmember As Object
        Get
            sqlmember = ASPX_Inc_ConfigMember.sqlmember
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigMember.sqlmember = AspNetValue
        End Set
    End Property
    ''' <summary>
    ''' rsmember and cachememberdata forward to the member-settings module, just as rssetting and
    ''' cachesysdata forward to the site-settings module.
    ''' </summary>
    Public Property rsmember As Object
        Get
            rsmember = ASPX_Inc_ConfigMember.rsmember
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigMember.rsmember = AspNetValue
        End Set
    End Property
    Public Property cachememberdata As Object
        Get
            cachememberdata = ASPX_Inc_ConfigMember.cachememberdata
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigMember.cachememberdata = AspNetValue
        End Set
    End Property
    Public Property TermTitle As Object
        Get
            TermTitle = ASPX_Inc_ConfigMember.TermTitle
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigMember.TermTitle = AspNetValue
        End Set
    End Property
    Public Property WelcomeInfo As Object
        Get
            WelcomeInfo = ASPX_Inc_ConfigMember.WelcomeInfo
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigMember.WelcomeInfo = AspNetValue
        End Set
    End Property
    Public Property TermContent As Object
        Get
            TermContent = ASPX_Inc_ConfigMember.TermContent
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigMember.TermContent = AspNetValue
        End Set
    End Property
    ''' <summary>
    ''' IsReg, RegMail, IsLock and IsLogin are plain forwards. The page applies none of these flags
    ''' itself; the page body reads only WelcomeInfo from this module.
    ''' </summary>
    Public Property IsReg As Object
        Get
            IsReg = ASPX_Inc_ConfigMember.IsReg
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigMember.IsReg = AspNetValue
        End Set
    End Property
    Public Property RegMail As Object
        Get
            RegMail = ASPX_Inc_ConfigMember.RegMail
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigMember.RegMail = AspNetValue
        End Set
    End Property
    Public Property IsLock As Object
        Get
            IsLock = ASPX_Inc_ConfigMember.IsLock
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigMember.IsLock = AspNetValue
        End Set
    End Property
    Public Property IsLogin As Object
        Get
            IsLogin = ASPX_Inc_ConfigMember.IsLogin
        End Get
        Set(ByVal AspNetValue As Object)
            ASPX_Inc_ConfigMember.IsLogin = AspNetValue
        End Set
    End Property
    '/END 会员设置参数
    '/END 核心参数设置项
    Public ASPX_MemberCENTER_Header As _MemberCENTER_Header
    ''' <summary>
    ''' The layout modules have no pass-through members. Code reaches them only through these three
    ''' fields, which stay Nothing until the init method creates them.
    ''' </summary>
    Public ASPX_MemberCENTER_Left As _MemberCENTER_Left
    Public ASPX_MemberCENTER_Footer As _MemberCENTER_Footer
#End Region

    '会员中心首页: 会员设置的欢迎信息; 已登录时问候会员
    Public Sub Sytavex_Net_Page_Init()
        ' Module page inits run in creation order, except the footer's, which is held back until
        ' after the page writes its body.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Function.Sytavex_Net_Page_Init()
        ASPX_Inc_ConfigSetting.Sytavex_Net_Page_Init()
        ASPX_Inc_ConfigMember.Sytavex_Net_Page_Init()
        ASPX_MemberCENTER_Header.Sytavex_Net_Page_Init()
        ASPX_MemberCENTER_Left.Sytavex_Net_Page_Init()
        ' The cookie name is built by appending "_Member" to cookiepublicname, and the UserName
        ' item is read from it.
        Dim name = Sytavex_Net_SysPara.cookieaccess_item(Sytavex_Net_SysPara.cookiepublicname & "_Member", "UserName")
        Response.Write("<h2>Member centre</h2>")
        ' The name comes from a client cookie, so it is HTML-encoded before being written. A
        ' cookie value of A<b> is written as A&lt;b&gt; and shows as plain text. The greeting is
        ' skipped when the name is empty.
        If name <> "" Then Response.Write("<p>Welcome, " & Server.HtmlEncode(name) & ".</p>")
        ' WelcomeInfo is read through the member-settings pass-through and inserted as stored, so
        ' markup in that setting is rendered as HTML. The div is written even when the setting is
        ' empty.
        Response.Write("<div id=""welcome"">" & WelcomeInfo & "</div>")
        ' The footer runs after the body, so anything it writes to the response follows the
        ' welcome block.
        ASPX_MemberCENTER_Footer.Sytavex_Net_Page_Init()
    End Sub
    ''' <summary>
    ''' The steps must run in this order: host assignment, then module creation, then page init.
    ''' Page init calls into every module field, so running it first would throw
    ''' NullReferenceException at ASPX_Conn.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '// 内嵌包含文件模块开始 ====================================================
        Sytavex_Net_Host_Class_Object = Me
        ' Module creation reads the host field just set above, so these two lines cannot swap.
        Sytavex_Net_InitIncludeFiles()
        '// 内嵌包含文件模块完

        Sytavex_Net_Page_Init()
    End Sub
End Class
