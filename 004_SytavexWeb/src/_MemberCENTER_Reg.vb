Partial Public Class _MemberCENTER_Reg
    Inherits System.Web.UI.Page
#Region "包含文件"
    ''' <summary>
    ''' Creates the helpers in a fixed order: connection, functions, site settings, member settings,
    ''' header, left column, footer. Each helper gets the host reference before its own
    ''' Sytavex_Net_InitIncludeFiles runs, so the host is already set during that call. Calling this
    ''' a second time replaces every helper with a new instance.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()
        ASPX_Conn = New _Conn
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ASPX_Function = New _Function
        ASPX_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Function.Sytavex_Net_InitIncludeFiles()
        ASPX_Inc_ConfigSetting = New _Inc_ConfigSetting
        ASPX_Inc_ConfigSetting.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Inc_ConfigSetting.Sytavex_Net_InitIncludeFiles()
        ASPX_Inc_ConfigMember = New _Inc_ConfigMember
        ASPX_Inc_ConfigMember.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Inc_ConfigMember.Sytavex_Net_InitIncludeFiles()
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
    ''' Public so that code holding the host object can reach the helpers directly. Each field stays
    ''' Nothing until Sytavex_Net_InitIncludeFiles assigns it.
    ''' </summary>
    Public ASPX_Conn As _Conn
    Public ASPX_Function As _Function
    Public ASPX_Inc_ConfigSetting As _Inc_ConfigSetting
    Public ASPX_Inc_ConfigMember As _Inc_ConfigMember
    Public ASPX_MemberCENTER_Header As _MemberCENTER_Header
    Public ASPX_MemberCENTER_Left As _MemberCENTER_Left
    Public ASPX_MemberCENTER_Footer As _MemberCENTER_Footer
    ''' <summary>
    ''' Unloads the helpers in the same order they were created and clears each field afterwards. A
    ''' call before initialisation, or a second call, throws NullReferenceException at the first
    ''' helper, because that field is already Nothing.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles() : ASPX_Conn = Nothing
        ASPX_Function.Sytavex_Net_UnloadIncludeFiles() : ASPX_Function = Nothing
        ASPX_Inc_ConfigSetting.Sytavex_Net_UnloadIncludeFiles() : ASPX_Inc_ConfigSetting = Nothing
        ASPX_Inc_ConfigMember.Sytavex_Net_UnloadIncludeFiles() : ASPX_Inc_ConfigMember = Nothing
        ASPX_MemberCENTER_Header.Sytavex_Net_UnloadIncludeFiles() : ASPX_MemberCENTER_Header = Nothing
        ASPX_MemberCENTER_Left.Sytavex_Net_UnloadIncludeFiles() : ASPX_MemberCENTER_Left = Nothing
        ASPX_MemberCENTER_Footer.Sytavex_Net_UnloadIncludeFiles() : ASPX_MemberCENTER_Footer = Nothing
    End Sub
#End Region
    '注册条款: 注册关闭时提示; 同意后转到注册表单 Register.aspx
    Public Sub Sytavex_Net_Page_Init()
        ' These four helpers start before the registration check. IsReg is read through
        ' ASPX_Inc_ConfigMember, so that helper's Page_Init has already run by the time the value
        ' is examined.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Function.Sytavex_Net_Page_Init()
        ASPX_Inc_ConfigSetting.Sytavex_Net_Page_Init()
        ASPX_Inc_ConfigMember.Sytavex_Net_Page_Init()
        ' Appending "" turns a Nothing IsReg into "" before Val parses it. Examples: Nothing gives
        ' Val("") = 0, so registration is treated as closed; "1" gives 1, so it is open; "abc"
        ' gives 0; "2x" gives 2, because Val stops at the first non-numeric character.
        If Val(IsReg & "") = 0 Then ReturnMsgBox("Registration is closed.", "Index.aspx")
        ' The header and left column start only after the registration check and before the terms
        ' are written, so their output comes before the terms in the response.
        ASPX_MemberCENTER_Header.Sytavex_Net_Page_Init()
        ASPX_MemberCENTER_Left.Sytavex_Net_Page_Init()
        ' Appending "" gives Server.HtmlEncode a string even when TermTitle is Nothing. The title
        ' is encoded, while TermContent is written exactly as stored inside the terms div.
        Response.Write("<h2>" & Server.HtmlEncode(TermTitle & "") & "</h2><div id=""terms"">" & TermContent & "</div>")
        ' A plain GET form whose submit button has no name attribute, so clicking it sends no
        ' query fields and simply opens Register.aspx. Nothing about the agreement is recorded by
        ' this page.
        Response.Write("<form method=""get"" action=""Register.aspx""><p><input type=""submit"" value=""I agree"" /></p></form>")
        ' The footer starts last, so its output follows the terms and the agree button.
        ASPX_MemberCENTER_Footer.Sytavex_Net_Page_Init()
    End Sub
    ''' <summary>
    ''' Runs on the page's Load event and is the only shown entry point. It fixes the sequence: set
    ''' the host, build the helpers, then render.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The host has to be assigned first, because Sytavex_Net_InitIncludeFiles copies this
        ' field into every helper. Assigned later, each helper would receive Nothing as its host.
        Sytavex_Net_Host_Class_Object = Me
        ' This must run before Sytavex_Net_Page_Init. Every forwarding member below goes through
        ' the helper fields, which stay Nothing until this call, so any earlier use throws
        ' NullReferenceException.
        Sytavex_Net_InitIncludeFiles()
        Sytavex_Net_Page_Init()
    End Sub
    ''' <summary>
    ''' Declared without a type, so it is an Object. Page_Load sets it to this page, and
    ''' Sytavex_Net_InitIncludeFiles passes it to each helper.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
#Region "Conn.vb"
    ''' <summary>
    ''' This property and the two after it are untyped and store nothing on the page. A read returns
    ''' the connection helper's current value, and a write replaces that value on the helper.
    ''' </summary>
    Public Property Conn
        Get
            Return ASPX_Conn.Conn
        End Get
        Set(ByVal value)
            ASPX_Conn.Conn = value
        End Set
    End Property
    Public Property ConnStr
        Get
            Return ASPX_Conn.ConnStr
        End Get
        Set(ByVal value)
            ASPX_Conn.ConnStr = value
        End Set
    End Property
    Public Property DB
        Get
            Return ASPX_Conn.DB
        End Get
        Set(ByVal value)
            ASPX_Conn.DB = value
        End Set
    End Property
    ''' <summary>
    ''' Returns whatever the connection helper's CloseConn returns. Like CloseRs below it, the
    ''' function has no declared type, so the result comes back as an Object.
    ''' </summary>
    Public Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn
    End Function
    Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs
    End Function
#End Region
#Region "Const.vb"
    ''' <summary>
    ''' Shared read-only constants. They do not touch any helper field, so they can be read without
    ''' a page instance and before Sytavex_Net_InitIncludeFiles has run.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn
        Get
            CE_Conn = "Conn" '数据库连接
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS
        Get
            CE_RS = "RS" '记录集
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO
        Get
            CE_FSO = "FSO" '文件系统记录集
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP
        Get
            CE_HTTP = "HTTP" 'HTTP组建引用
        End Get
    End Property
    ''' <summary>
    ''' Returns a complete meta tag that declares UTF-8 page content, ready to be written into a
    ''' page head.
    ''' </summary>
    Public Shared ReadOnly Property Charsetutf8
        Get
            Charsetutf8 = "<meta http-equiv=""Content-Type"" content=""text/html; charset=utf-8"" />"
        End Get
    End Property
#End Region
    ''' <summary>
    ''' Three related constants: BYTES_TO_A_WORD × BITS_TO_A_BYTE = 4 × 8 = 32, which equals
    ''' BITS_TO_A_WORD.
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
    '功能：设置变量
    Public Property m_lOnBits
        Get
            ' Goes through two levels, the ASPX_Function field and then its ASPX_Inc_MD5 member,
            ' so both must be non-Nothing. Values read or written here are the same ones that MD5
            ' object uses.
            m_lOnBits = ASPX_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal value)
            ASPX_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property
    Public Property m_l2Power
        Get
            ' Same two-level path as m_lOnBits. Assigning a new value replaces the one held by the
            ' MD5 object inside ASPX_Function.
            m_l2Power = ASPX_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal value)
            ASPX_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property
#Region "Language.vb"
    '语言包
    Public Property SytavexLangText
        Get
            ' Reads and writes the language text held by ASPX_Function's ASPX_Inc_Language member.
            ' The page keeps no copy of its own.
            SytavexLangText = ASPX_Function.ASPX_Inc_Language.SytavexLangText
        End Get
        Set(ByVal value)
            ASPX_Function.ASPX_Inc_Language.SytavexLangText = value
        End Set
    End Property
#End Region
    ''' <summary>
    ''' This field and all the public fields below it are declared without a type, so each is an
    ''' Object that starts as Nothing. Unlike the properties, their values are stored on this page
    ''' and are not forwarded to a helper.
    ''' </summary>
    Public SytavexCopyRight
    Public SytavexXMLConfig
    Public DataBaseName
    Public ExtName
    Public IsSqlDataBase
    Public SqlLocalName
    Public SqlDatabaseName
    Public SqlUsername
    Public SqlPassword
    Public HttpUrl
    ''' <summary>
    ''' The page's own sql and rs. They are separate from sqlsetting, rssetting, sqlmember and
    ''' rsmember, which forward to the configuration helpers.
    ''' </summary>
    Public sql
    Public rs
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
    ''' Passes the message and target address to ASPX_Function. Page_Init calls it with
    ''' "Registration is closed." and "Index.aspx" when IsReg parses to 0.
    ''' </summary>
    Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
        ASPX_Function.ReturnMsgBox(message, gourl)
    End Sub
    ''' <summary>
    ''' These three variants take only a message and forward it to the matching method on
    ''' ASPX_Function.
    ''' </summary>
    Public Sub ReturnMsgBoxB2(ByRef message)
        ASPX_Function.ReturnMsgBoxB2(message)
    End Sub
    Public Sub ReturnMsgBoxB3(ByRef message)
        ASPX_Function.ReturnMsgBoxB3(message)
    End Sub
    Public Sub ReturnMsgBoxB4(ByRef message)
        ASPX_Function.ReturnMsgBoxB4(message)
    End Sub
    '功能：md5_FF
    Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ' All seven arguments are ByRef and are passed on as they are. If the MD5 helper's
        ' matching parameters are also ByRef, updates it makes (for example to a) reach the
        ' caller's variable. The same applies to md5_GG, md5_HH and md5_II.
        ASPX_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
    End Sub
    '功能：md5_GG
    Public Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
    End Sub
    '功能：md5_HH
    Public Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
    End Sub
    '功能：md5_II
    Public Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
    End Sub
    '功能：SendMyMail
    Public Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
        ' Returns the mail helper's result unchanged. The sender, recipient, title and content
        ' pass straight through.
        SendMyMail = ASPX_Function.SendMyMail(mailsend, tomail, title, content)
    End Function

    '左移
    Public Function LShift(ByRef lValue, ByRef iShiftBits)
        ' The shift, rotate and add wrappers do no work of their own. Both arguments go to the MD5
        ' object inside ASPX_Function, and its result is returned unchanged.
        LShift = ASPX_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
    End Function
    '右移
    Public Function RShift(ByRef lValue, ByRef iShiftBits)
        RShift = ASPX_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
    End Function
    '向左旋转
    Public Function RotateLeft(ByRef lValue, ByRef iShiftBits)
        RotateLeft = ASPX_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
    End Function
    '加法
    Public Function AddUnsigned(ByRef lX, ByRef lY)
        AddUnsigned = ASPX_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function
    ''' <summary>
    ''' These four wrappers each take three values and return the MD5 object's result for them.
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
    ''' Passes the message to the MD5 object and returns whatever that object builds from it.
    ''' </summary>
    Public Function ConvertToWordArray(ByRef sMessage)
        ConvertToWordArray = ASPX_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function

    '/*字数组十六进制*/
    Public Function WordToHex(ByRef lValue)
        WordToHex = ASPX_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function

    ''' <summary>
    ''' Both the message and stype are forwarded, and the helper's result is returned as an Object.
    ''' </summary>
    Public Function MD5(ByRef sMessage, ByRef stype)
        MD5 = ASPX_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function

#Region "Menu.vb"
    ''' <summary>
    ''' The Menu region wrappers take ByVal arguments, so the helper receives copies of the caller's
    ''' references and cannot reassign the caller's variables. All of them forward to
    ''' ASPX_Function's ASPX_Inc_Function member.
    ''' </summary>
    Public Function InStrCheck(ByVal cValue, ByVal iValue)
        InStrCheck = ASPX_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function
    '选择复选
    Public Function CheckRadio(ByVal sValue, ByVal cValue)
        CheckRadio = ASPX_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function
    Public Function MCheckRadio(ByVal sValue, ByVal cValue)
        MCheckRadio = ASPX_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function
    '选择下拉
    Public Function CheckSelect(ByVal sValue, ByVal cValue)
        CheckSelect = ASPX_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function
    '检测空
    Public Function CheckNull(ByVal sValue, ByVal cValue)
        CheckNull = ASPX_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function
    '选择是或否
    Public Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue)
        CheckIsNo = ASPX_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function
    Public Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue)
        CheckIsValue = ASPX_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function
#End Region
    ''' <summary>
    ''' Forwards the time value and format selector to ASPX_Inc_Function and returns its formatted
    ''' result.
    ''' </summary>
    Public Function FormatDate(ByRef sTime, ByRef Types)
            FormatDate = ASPX_Function.ASPX_Inc_Function.FormatDate(sTime, Types)
        End   Function

    ''' <summary>
    ''' Forwards the date and display type and returns the helper's string result.
    ''' </summary>
    Public Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
        DateToStr = ASPX_Function.ASPX_Inc_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
     End Function

    Public Function TitleSignIcon(ByVal tValue)
        TitleSignIcon = ASPX_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function
    ''' <summary>
    ''' Forwards a single time value to ASPX_Inc_Function and returns its result.
    ''' </summary>
    Public Function DiffDay(ByRef sTime)
        DiffDay = ASPX_Function.ASPX_Inc_Function.DiffDay(sTime)
    End   Function

    ''' <summary>
    ''' Forwards the time, the show flag and the day count together. NewIsClose and NewDays are not
    ''' read here, so callers must pass any such settings themselves.
    ''' </summary>
    Public Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
        IsNewIcon = ASPX_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End  Function

    Public Function MyState(ByRef s)
        MyState = ASPX_Function.ASPX_Inc_Function.MyState(s)
    End  Function
    ''' <summary>
    ''' FilterBadWord, StopBadWord and StopReg all forward two ByRef arguments to ASPX_Inc_Function
    ''' and return its result.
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
    ''' This is the helper's own encoder, separate from the Server.HtmlEncode that Page_Init uses
    ''' for the terms title.
    ''' </summary>
    Public Function htmlencode2(ByRef Sytavex_Net_Str)
        htmlencode2 = ASPX_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function

    ''' <summary>
    ''' Passes the string and length limit to ASPX_Inc_Function and returns the shortened result.
    ''' </summary>
    Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        cutStr = ASPX_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function

#Region "ConfigSetting.vb"
    ''' <summary>
    ''' Every property in this region reads from and writes to ASPX_Inc_ConfigSetting, with no copy
    ''' kept on the page. Setting a value here changes what that helper and any other code holding
    ''' it will see.
    ''' </summary>
    Public Property sqlsetting
        Get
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
    ''' Only forwarded here. Page_Init does not check this value; the shown code checks only IsReg
    ''' before writing the terms.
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
    ''' <summary>
    ''' Exposed only as a forwarder. IsNewIcon takes its own arguments and does not read this value
    ''' or NewDays.
    ''' </summary>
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
    ''' The skin query and recordset pair, like sqlsetting and rssetting, lives on the settings
    ''' helper rather than on the page.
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
#End Region
#Region "ConfigMember.vb"
    ''' <summary>
    ''' Every property in this region forwards to ASPX_Inc_ConfigMember. Page_Init reads TermTitle,
    ''' TermContent and IsReg from here after that helper's Page_Init has run.
    ''' </summary>
    Public Property sqlmember
        Get
            sqlmember = ASPX_Inc_ConfigMember.sqlmember
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigMember.sqlmember = value
        End Set
    End Property
    Public Property rsmember
        Get
            rsmember = ASPX_Inc_ConfigMember.rsmember
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigMember.rsmember = value
        End Set
    End Property
    Public Property cachememberdata
        Get
            cachememberdata = ASPX_Inc_ConfigMember.cachememberdata
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigMember.cachememberdata = value
        End Set
    End Property
    ''' <summary>
    ''' Page_Init HTML-encodes this title and writes it inside the h2 heading.
    ''' </summary>
    Public Property TermTitle
        Get
            TermTitle = ASPX_Inc_ConfigMember.TermTitle
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigMember.TermTitle = value
        End Set
    End Property
    Public Property WelcomeInfo
        Get
            WelcomeInfo = ASPX_Inc_ConfigMember.WelcomeInfo
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigMember.WelcomeInfo = value
        End Set
    End Property
    ''' <summary>
    ''' Page_Init writes this value unencoded inside the terms div.
    ''' </summary>
    Public Property TermContent
        Get
            TermContent = ASPX_Inc_ConfigMember.TermContent
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigMember.TermContent = value
        End Set
    End Property
    ''' <summary>
    ''' Page_Init parses this value with Val after appending "". Any value that parses to 0,
    ''' including Nothing or an empty string, closes registration.
    ''' </summary>
    Public Property IsReg
        Get
            IsReg = ASPX_Inc_ConfigMember.IsReg
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigMember.IsReg = value
        End Set
    End Property
    ''' <summary>
    ''' Exposed only as a forwarder. This page never reads RegMail, IsLock or IsLogin.
    ''' </summary>
    Public Property RegMail
        Get
            RegMail = ASPX_Inc_ConfigMember.RegMail
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigMember.RegMail = value
        End Set
    End Property
    Public Property IsLock
        Get
            IsLock = ASPX_Inc_ConfigMember.IsLock
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigMember.IsLock = value
        End Set
    End Property
    Public Property IsLogin
        Get
            IsLogin = ASPX_Inc_ConfigMember.IsLogin
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigMember.IsLogin = value
        End Set
    End Property
#End Region
End Class
