Partial Public Class _MemberCENTER_Login
	Inherits System.Web.UI.Page
#Region "引用主要语言包文件"
    ''' <summary>
    ''' Holds this page once Page_Load has run and is Nothing before that. Each module gets its own
    ''' reference to it during Sytavex_Net_InitIncludeFiles.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    ''' <summary>
    ''' Declared without a type, so these fields are Object and start as Nothing.
    ''' </summary>
    Public IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig, DataBaseName, ExtName, SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword, sql, rs
    ''' <summary>
    ''' Sytavex_Net_Page_Init writes four of these into the form HTML: LangUserName, LangPassword,
    ''' LangSubmit and LangMemberReg. Like the fields on the line above, these are Object. If one is
    ''' still Nothing when the form is written, the &amp; operator treats it as an empty string, so
    ''' that label renders blank rather than raising an error.
    ''' </summary>
    Public SytavexLanguage, LangSkinResult, LangSkinMessage, LangRunSubErr, LangBarMessage, LangSource, LangAuthor, LangPreNextNo, LangInfoPre, LangInfoNext, LangProPre, LangProNext, LangNothing, LangUserName, LangPassword, LangMemberReg, LangSearchHigh, LangSearchLow, LangSearchNumber, LangSelectDefault, LangSelectClass, LangSearchInfo, LangSearchPro, LangSInfoDefault, LangSProDefault, LangSearchErr, LangSearchAdv, LangSAdvIntro, LangSystemErr, LangSystemMsg, LangTrueName, LangGender, LangBirthday, LangIDNum, LangMarry, LangMarryNo, LangMarryYes, LangHeight, LangHeightUnit, LangLocation, LangWorkYear, LangEnLevel, LangNormal, LangGood, LangVeryGood, LangEnClass, LangEnClassRem, LangLanguage, LangPCLevel, LangEduLevel, LangEdu1, LangEdu2, LangEdu3, LangEdu4, LangEdu5, LangEdu6, LangEduIntro, LangWorkIntro, LangSpecial, LangJobFunction, LangSalary, LangSalaryRem, LangAvaliDay, LangAvaliDay1, LangAvaliDay2, LangAvaliDay3, LangAvaliDay4, LangAvaliDay5, LangAvaliDay6, LangSelfIntro, LangMale, LangFemale, LangAge, LangMobile, LangTel, LangEmail, LangQQ, LangMSN, LangIndustry, LangPosition, LangCompany, LangAddress, LangPostCode, LangHttp, LangTitle, LangContent, LangIsMasterShow, LangYes, LangNo, LangReset, LangSubmit, LangVoteSubmit, LangVoteView, LangVoteViewBtn, LangCodeID, LangPrice, LangMPrice, LangDetail, LangOrder, LangSPrice, LangRMB, LangPageFirst, LangPagePrev, LangPageNext, LangPageLast, LangPageTotal, LangPageUnit, LangPageCount, LangJobSalary, LangJobDetail, LangJobName, LangJobNum, LangJobZone, LangJobEnd, LangJobStart, LangJobManage, LangApplyName, LangApply, LangdownNum, LangdownFile, LangProCode, LangClickSelect, LangNavHome, LangMailSubmit, LangMailCancel, LangMailValue, LangVCodeName, LangVCode, LangVCodeTitle, LangFeedProName, LangFeedProNum, LangFeedBoxMsg
#End Region
#Region "创建主要类对象"
    '数据库信息、注册组件信息
    Public ASPX_Conn As _Conn
    '公用函数模块
    Public ASPX_Function As _Function
    '系统参数配置
    Public ASPX_Inc_ConfigSetting As _Inc_ConfigSetting
    '导航[会员中心头部]
    Public ASPX_MemberCENTER_Header As _MemberCENTER_Header
    '导航[会员中心左侧菜单]
    Public ASPX_MemberCENTER_Left As _MemberCENTER_Left
    '导航[会员中心底部]
    Public ASPX_MemberCENTER_Footer As _MemberCENTER_Footer
#End Region
#Region "初始化包含文件数据"
    ''' <summary>
    ''' Creates the six shared modules in a fixed order and gives each one this page as its host.
    ''' For every module the host field is set before that module's own Sytavex_Net_InitIncludeFiles
    ''' is called, so that call already sees the page. Calling this again replaces all six modules
    ''' with new instances.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()
        '数据库信息、注册组件信息
        ASPX_Conn = New _Conn
        ' The value handed over is whatever the page field holds at this moment. Page_Load sets
        ' that field just before calling this method; called any earlier, every module would
        ' receive Nothing.
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        '公用函数模块
        ASPX_Function = New _Function
        ' ASPX_Function is created only after ASPX_Conn's init has returned, so the connection
        ' module already exists on the page while this one initializes. The MD5, language and
        ' validation wrappers further down all reach their targets through sub-objects of this
        ' module, so they all fail together until it exists.
        ASPX_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Function.Sytavex_Net_InitIncludeFiles()
        '系统参数配置
        ASPX_Inc_ConfigSetting = New _Inc_ConfigSetting
        ' Every configuration property in the last region of this class forwards to this instance.
        ' A value written to one of those properties before this line runs is not carried over,
        ' because a fresh instance replaces any earlier one.
        ASPX_Inc_ConfigSetting.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Inc_ConfigSetting.Sytavex_Net_InitIncludeFiles()
        '导航[会员中心头部]
        ASPX_MemberCENTER_Header = New _MemberCENTER_Header
        ' The header and left-menu modules are created after the configuration module, so during
        ' their init the page already holds ASPX_Conn, ASPX_Function and ASPX_Inc_ConfigSetting.
        ASPX_MemberCENTER_Header.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_MemberCENTER_Header.Sytavex_Net_InitIncludeFiles()
        '导航[会员中心左侧菜单]
        ASPX_MemberCENTER_Left = New _MemberCENTER_Left
        ' The left-menu module's Page_Init runs immediately before the login form is written, so
        ' anything it outputs appears directly above the form.
        ASPX_MemberCENTER_Left.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_MemberCENTER_Left.Sytavex_Net_InitIncludeFiles()
        '导航[会员中心底部]
        ASPX_MemberCENTER_Footer = New _MemberCENTER_Footer
        ' The footer is created last here, but its Page_Init is also held back until after the
        ' form HTML, in Sytavex_Net_Page_Init.
        ASPX_MemberCENTER_Footer.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_MemberCENTER_Footer.Sytavex_Net_InitIncludeFiles()
    End Sub
#End Region
#Region "卸载包含文件数据"
    ''' <summary>
    ''' Precondition: Sytavex_Net_InitIncludeFiles has run. Each module is unloaded and then set to
    ''' Nothing. A second call, or a call before init, throws NullReferenceException at the first
    ''' module. Any forwarding member used afterwards fails the same way.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
            ' Modules are released in their creation order. If one module's unload throws, the
            ' modules after it are neither unloaded nor set to Nothing.
            ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
            ASPX_Conn = Nothing
            ASPX_Function.Sytavex_Net_UnloadIncludeFiles()
            ' ASPX_Function backs the MD5, language, message box, mail and validation wrappers.
            ' Once it is Nothing, all of them throw NullReferenceException, not only the members
            ' named after it. Page_Load does not call this unload method, so during a normal
            ' request the modules stay referenced.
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
    '会员登录表单, 提交到 LoginCheck.aspx
    Public Sub Sytavex_Net_Page_Init()
        ' Page_Init is called on the modules in their creation order, with one exception: the
        ' footer is deferred until the form has been written. As a result, any output from the
        ' header and left menu comes before the form and the footer's output comes after it. Every
        ' module must already exist, so this method only works after Sytavex_Net_InitIncludeFiles.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Function.Sytavex_Net_Page_Init()
        ASPX_Inc_ConfigSetting.Sytavex_Net_Page_Init()
        ASPX_MemberCENTER_Header.Sytavex_Net_Page_Init()
        ASPX_MemberCENTER_Left.Sytavex_Net_Page_Init()
        ' The form posts to LoginCheck.aspx, a relative path resolved against this page's folder.
        ' The field names UserID and UserPW set below are the keys the post carries, so any page
        ' reading this post must use the same names.
        Response.Write("<h2>Member sign-in</h2><form method=""post"" action=""LoginCheck.aspx"">")
        ' maxlength is enforced only by the browser. The posted UserID is therefore not guaranteed
        ' to be 50 characters or fewer.
        Response.Write("<p>" & LangUserName & ": <input type=""text"" name=""UserID"" maxlength=""50"" /></p>")
        ' type="password" only masks the characters on screen. The value still travels as an
        ' ordinary form field named UserPW in the POST body.
        Response.Write("<p>" & LangPassword & ": <input type=""password"" name=""UserPW"" maxlength=""50"" /></p>")
        ' Each doubled quote is VB's escape for a single quote character. The output is
        ' value="..." holding LangSubmit, followed by a relative link to Reg.aspx labelled with
        ' LangMemberReg.
        Response.Write("<p><input type=""submit"" value=""" & LangSubmit & """ /> <a href=""Reg.aspx"">" & LangMemberReg & "</a></p></form>")
        ' Runs after the closing form tag has been written, so the footer module's output is the
        ' last thing this method produces.
        ASPX_MemberCENTER_Footer.Sytavex_Net_Page_Init()
    End Sub
#Region "页面加载[初始化]"
    ''' <summary>
    ''' Wired to the page's Load event through Handles Me.Load. All output here goes through
    ''' Response.Write, so it reaches the response in call order, ahead of anything the page's own
    ''' markup renders later in the lifecycle.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '定义并初始化数据库中常用的写入类
        Sytavex_Net_Host_Class_Object = Me
        ' Must follow the assignment above. Each module receives the page reference at its
        ' creation, and a later change to the page field does not reach the module. Setting the
        ' host after this call would leave every module holding Nothing.
        Sytavex_Net_InitIncludeFiles()
        ' Despite its name, this runs during Load, not the page's Init event. It needs the modules
        ' created on the line above; swapping these two calls would throw NullReferenceException
        ' at the first module's Page_Init.
        Sytavex_Net_Page_Init()
    End Sub
#End Region
#Region "数据库信息、注册组件信息"
    ''' <summary>
    ''' Reads and writes go straight to ASPX_Conn, and no copy is kept here. Because the property
    ''' has no declared type, it is Object and binds late, so a wrong value type shows up only at
    ''' run time.
    ''' </summary>
    Public Property Conn()
        Get
            Return ASPX_Conn.Conn
        End Get
        Set(value)
            ASPX_Conn.Conn = value
        End Set
    End Property
    ''' <summary>
    ''' Behaves the same way as Conn. A value written here is the one ASPX_Conn holds, so a later
    ''' read through either the page or the module returns it.
    ''' </summary>
    Public Property ConnStr()
        Get
            Return ASPX_Conn.ConnStr
        End Get
        Set(value)
            ASPX_Conn.ConnStr = value
        End Set
    End Property
    ''' <summary>
    ''' Another pass-through to ASPX_Conn. Before Page_Load has run, ASPX_Conn is Nothing and both
    ''' get and set throw NullReferenceException.
    ''' </summary>
    Public Property DB()
        Get
            Return ASPX_Conn.DB
        End Get
        Set(value)
            ASPX_Conn.DB = value
        End Set
    End Property
    ''' <summary>
    ''' Returns whatever ASPX_Conn.CloseConn returns, typed as Object. This requires ASPX_Conn to be
    ''' created and not yet unloaded.
    ''' </summary>
    Public Function CloseConn()
        Return ASPX_Conn.CloseConn()
    End Function
    Public Function CloseRs()
        ' Follows the same rule as CloseConn: the result is returned as Object, and ASPX_Conn must
        ' exist.
        Return ASPX_Conn.CloseRs()
    End Function
    ''' <summary>
    ''' Shared and fixed, with no link to ASPX_Conn. These can be read without an instance and
    ''' before any module exists.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn()
        Get
            ' Because the property is Shared, the returned value is the same for every page
            ' instance and does not depend on whether any module has been created.
            Return ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS()
        Get
            Return ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO()
        Get
            Return ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP()
        Get
            Return ""
        End Get
    End Property
    ''' <summary>
    ''' The square brackets only let the name be written as it stands; they do not affect what the
    ''' property returns.
    ''' </summary>
    Public Shared ReadOnly Property [Charsetutf8]()
        Get
            Return ""
        End Get
    End Property
#End Region
#Region "MD5码函数"
    ''' <summary>
    ''' Shared constants, readable without an instance and before init. BITS_TO_A_WORD equals
    ''' BYTES_TO_A_WORD times BITS_TO_A_BYTE (4 × 8 = 32), so a change to one needs the others
    ''' changed to match.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_BYTE()
        Get
            Return 8
        End Get
    End Property
    Public Shared ReadOnly Property BYTES_TO_A_WORD
        Get
            Return 4
        End Get
    End Property
    ''' <summary>
    ''' 32 is returned as a literal, not computed from the two properties above. Changing
    ''' BYTES_TO_A_WORD or BITS_TO_A_BYTE therefore does not change this value by itself.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_WORD
        Get
            Return 32
        End Get
    End Property
    ''' <summary>
    ''' This value lives in ASPX_Function.ASPX_Inc_MD5, not on this page. Setting it here changes
    ''' the value that module holds for every caller that shares it, and it requires ASPX_Function
    ''' to exist.
    ''' </summary>
    Public Property m_lOnBits()
        Get
            Return ASPX_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(value)
            ASPX_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property
    ''' <summary>
    ''' Follows the same write-through rule as m_lOnBits. The value is held by
    ''' ASPX_Function.ASPX_Inc_MD5 and is shared with every caller that uses that module.
    ''' </summary>
    Public Property m_l2Power()
        Get
            Return ASPX_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(value)
            ASPX_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property
    ''' <summary>
    ''' Parameters stay ByRef end to end, so values the callee writes into a, b, c or d reach the
    ''' caller's own variables, not a copy.
    ''' </summary>
    Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        Call ASPX_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ' Works like md5_FF: all seven arguments pass ByRef, so changes the callee makes to a, b,
        ' c or d land in the caller's variables.
        Call ASPX_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ' Same forwarding pattern as md5_FF and md5_GG, with nothing added or checked on this
        ' page.
        Call ASPX_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ' Last of the four round wrappers. Like the others, it throws NullReferenceException if
        ' ASPX_Function has not been created.
        Call ASPX_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
    End Sub
    Public Function LShift(ByRef lValue, ByRef iShiftBits)
        ' The result comes straight from the MD5 module without conversion. Because this function
        ' declares no return type, callers receive it as Object.
        Return ASPX_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
    End Function
    Public Function RShift(ByRef lValue, ByRef iShiftBits)
        ' lValue and iShiftBits are passed ByRef into the module, so any reassignment made there
        ' reaches the caller.
        Return ASPX_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
    End Function
    Public Function RotateLeft(ByRef lValue, ByRef iShiftBits)
        Return ASPX_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
    End Function
    Public Function AddUnsigned(ByRef lX, ByRef lY)
        ' Returns the module's result unchanged, as Object. No overflow handling happens on this
        ' page; any such behaviour belongs to ASPX_Inc_MD5.
        Return ASPX_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function
    Public Function md5_F(ByRef x, ByRef y, ByRef z)
        ' md5_F, md5_G, md5_H and md5_I below all share one shape: three ByRef arguments forwarded
        ' in the same order, and the result returned as Object.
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
    Public Function ConvertToWordArray(ByRef sMessage)
        ' sMessage is passed ByRef, so the module can reassign the caller's variable. The returned
        ' array is handed back exactly as the module built it.
        Return ASPX_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    Public Function WordToHex(ByRef lValue)
        Return ASPX_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function
    Public Function MD5(ByRef sMessage, ByRef [stype])
        ' Both arguments are forwarded unchanged. How stype shapes the result is decided in
        ' ASPX_Inc_MD5, not here, and the call throws if ASPX_Function has not been created.
        Return ASPX_Function.ASPX_Inc_MD5.MD5(sMessage, [stype])
    End Function
#End Region
#Region "Inc_Language.aspx"
    ''' <summary>
    ''' Language text is held by ASPX_Function.ASPX_Inc_Language rather than by a module of its own,
    ''' so it is available only once ASPX_Function has been created.
    ''' </summary>
    Public Property SytavexLangText()
        Get
            Return ASPX_Function.ASPX_Inc_Language.SytavexLangText
        End Get
        Set(value)
            ' Setting this replaces the text held by ASPX_Function.ASPX_Inc_Language, so every
            ' reader of that module sees the new value, not just this page.
            ASPX_Function.ASPX_Inc_Language.SytavexLangText = value
        End Set
    End Property
#End Region
#Region "公用函数模块[ASPX_Function]"
#Region "返回及提示信息BOX"
    ''' <summary>
    ''' Arguments are passed ByRef into ASPX_Function, so a change made there to message or gourl
    ''' reaches the caller's variables.
    ''' </summary>
    Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
        Call ASPX_Function.ReturnMsgBox(message, gourl)
    End Sub
    Public Sub ReturnMsgBoxB2(ByRef message)
        ' The B2, B3 and B4 variants take only a message, with no target URL. Each forwards to the
        ' method of the same name on ASPX_Function.
        Call ASPX_Function.ReturnMsgBoxB2(message)
    End Sub
    Public Sub ReturnMsgBoxB3(ByRef message)
        Call ASPX_Function.ReturnMsgBoxB3(message)
    End Sub
    Public Sub ReturnMsgBoxB4(ByRef message)
        Call ASPX_Function.ReturnMsgBoxB4(message)
    End Sub
#End Region
#Region "邮件发送模块"
    ''' <summary>
    ''' All four arguments are passed ByRef, so the caller's variables can be changed by the send.
    ''' </summary>
    Public Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
        ' The return value is whatever ASPX_Function.SendMyMail produces, typed as Object. This
        ' page adds no handling of its own for a failed send.
        Return ASPX_Function.SendMyMail(mailsend, tomail, title, content)
    End Function
#End Region
#Region "参数验证模块"
    ''' <summary>
    ''' These checks take their arguments ByVal, unlike most wrappers in this class, so the callee
    ''' cannot reassign the caller's variables.
    ''' </summary>
    Public Function InStrCheck(ByVal cValue, ByVal iValue)
        Return ASPX_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function
    Public Function CheckRadio(ByVal sValue, ByVal cValue)
        ' Like InStrCheck, the two values are copied in ByVal, and the result comes back as
        ' Object.
        Return ASPX_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function
    Public Function MCheckRadio(ByVal sValue, ByVal cValue)
        Return ASPX_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function
    Public Function CheckSelect(ByVal sValue, ByVal cValue)
        Return ASPX_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function
    Public Function CheckNull(ByVal sValue, ByVal cValue)
        Return ASPX_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function
    ''' <summary>
    ''' The three values are forwarded in the order received, so swapping isValue and noValue at the
    ''' call site swaps the outcomes the callee chooses between.
    ''' </summary>
    Public Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue)
        Return ASPX_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function
    Public Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue)
        Return ASPX_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function
#End Region
#Region "时间函数及转换"
    Public Function FormatDate(ByRef sTime, ByRef Types)
        ' Unlike the validation group above, these date arguments are ByRef, so the callee can
        ' reassign sTime or Types in the caller.
        Return ASPX_Function.ASPX_Inc_Function.FormatDate(sTime, Types)
    End Function
    Public Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
        Return ASPX_Function.ASPX_Inc_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function
    ''' <summary>
    ''' tValue is ByVal here while its date neighbours are ByRef, so this call cannot change the
    ''' caller's variable.
    ''' </summary>
    Public Function TitleSignIcon(ByVal tValue)
        Return ASPX_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function
    Public Function DiffDay(ByRef sTime)
        ' sTime is passed ByRef and the day count comes back unchanged from ASPX_Inc_Function.
        Return ASPX_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function
    Public Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
        ' This wrapper does not read NewIsClose or NewDays from the configuration properties. The
        ' caller must supply sShow and sDay itself.
        Return ASPX_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function
#End Region
#Region "判断会员登录状态,返回值及赋值给ASPX_Function.MemberState即可"
    ''' <summary>
    ''' s is passed ByRef, so MyState may change the caller's argument as well as return a result.
    ''' </summary>
    Public Function MyState(ByRef s)
        ' The result is only returned. This wrapper does not store it on ASPX_Function, so any
        ' assignment to MemberState must be done by the caller.
        Return ASPX_Function.ASPX_Inc_Function.MyState(s)
    End Function
#End Region
#Region "过滤非法字符"
    Public Function FilterBadWord(ByRef c, ByRef b)
        ' c and b are passed ByRef, so the filter can rewrite the caller's variables as well as
        ' return its result.
        Return ASPX_Function.ASPX_Inc_Function.FilterBadWord(c, b)
    End Function
#End Region
#Region "禁止输入非法字符"
    Public Function StopBadWord(ByRef c, ByRef b)
        ' Same argument pattern as FilterBadWord, forwarded to ASPX_Inc_Function's StopBadWord.
        Return ASPX_Function.ASPX_Inc_Function.StopBadWord(c, b)
    End Function
#End Region
#Region "过滤非法注册名称"
    Public Function StopReg(ByRef c, ByRef b)
        ' Same two ByRef arguments as the bad-word checks, forwarded to StopReg.
        Return ASPX_Function.ASPX_Inc_Function.StopReg(c, b)
    End Function
#End Region
#Region "过滤非法内容函数"
    Public Function htmlencode2(ByRef Sytavex_Net_Str)
        ' The string goes in ByRef and the encoded result comes back as Object. This page does not
        ' encode anything itself.
        Return ASPX_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function
#End Region
#Region "字符串截取"
    Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        ' strlen is forwarded as given; how a zero, negative or over-long length is treated is
        ' decided inside ASPX_Inc_Function.
        Return ASPX_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function
#End Region
#End Region
#Region "系统参数配置[ASPX_Inc_ConfigSetting]"
#Region "--[sql]--默认数据库全局参数配置"
    ''' <summary>
    ''' Each configuration property below writes through to ASPX_Inc_ConfigSetting and keeps no
    ''' value of its own. Reads and writes throw NullReferenceException until that module exists.
    ''' </summary>
    Public Property sqlsetting()
        Get
            Return ASPX_Inc_ConfigSetting.sqlsetting
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.sqlsetting = value
        End Set
    End Property
#End Region
#Region "--[rs]--连接记录集默认全局参数配置"
    Public Property rssetting()
        Get
            ' Unlike the Conn properties, these setters declare ByVal value explicitly; the effect
            ' is the same, because a property setter's value is ByVal by default.
            Return ASPX_Inc_ConfigSetting.rssetting
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.rssetting = value
        End Set
    End Property
#End Region
#Region "--[cachesysdata]--缓存数据--"
    Public Property cachesysdata()
        Get
            Return ASPX_Inc_ConfigSetting.cachesysdata
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.cachesysdata = value
        End Set
    End Property
#End Region
#Region "--[TemplateHtml]--配置首页模板--"
    Public Property TemplateHtml()
        Get
            Return ASPX_Inc_ConfigSetting.TemplateHtml
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.TemplateHtml = value
        End Set
    End Property
#End Region
#Region "--[FName]--系统默认名称--"
    Public Property FName()
        Get
            Return ASPX_Inc_ConfigSetting.FName
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.FName = value
        End Set
    End Property
#End Region
#Region "--[MainMenuID]--菜单:首页地址--"
    Public Property MainMenuID()
        Get
            Return ASPX_Inc_ConfigSetting.MainMenuID
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.MainMenuID = value
        End Set
    End Property
#End Region
#Region "--[SiteName]--网站基本信息--网站名称--"
    Public Property SiteName()
        Get
            Return ASPX_Inc_ConfigSetting.SiteName
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.SiteName = value
        End Set
    End Property
#End Region
#Region "--[SiteIsClose]--是否关闭网站--"
    Public Property SiteIsClose()
        Get
            ' Reading this value has no effect here. The Login page writes its form whatever
            ' SiteIsClose holds, because Sytavex_Net_Page_Init never consults it.
            Return ASPX_Inc_ConfigSetting.SiteIsClose
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.SiteIsClose = value
        End Set
    End Property
#End Region
#Region "--[CloseIntro]--网站关闭原因--"
    Public Property CloseIntro()
        Get
            Return ASPX_Inc_ConfigSetting.CloseIntro
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.CloseIntro = value
        End Set
    End Property
#End Region
#Region "--[CompanyName]--公司全称--"
    Public Property CompanyName()
        Get
            Return ASPX_Inc_ConfigSetting.CompanyName
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.CompanyName = value
        End Set
    End Property
#End Region
#Region "--[CreatTime]--创建时间--"
    Public Property CreatTime()
        Get
            ' CreatTime is forwarded as spelled, with no date conversion on this page.
            Return ASPX_Inc_ConfigSetting.CreatTime
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.CreatTime = value
        End Set
    End Property
#End Region
#Region "--[SiteICP]--ICP备案证书号--"
    Public Property SiteICP()
        Get
            Return ASPX_Inc_ConfigSetting.SiteICP
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.SiteICP = value
        End Set
    End Property
#End Region
#Region "--[AdminMail]--管理员email--"
    Public Property AdminMail()
        Get
            Return ASPX_Inc_ConfigSetting.AdminMail
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.AdminMail = value
        End Set
    End Property
#End Region
#Region "Html生成目录"
    Public Property HtmlPath()
        Get
            Return ASPX_Inc_ConfigSetting.HtmlPath
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.HtmlPath = value
        End Set
    End Property
#End Region
#Region "--[FNExtName]--默认生成模板HTML文件的后缀名--"
    Public Property FNExtName()
        Get
            Return ASPX_Inc_ConfigSetting.FNExtName
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.FNExtName = value
        End Set
    End Property
#End Region
#Region "--[FNType]--生成HTML类型: 0--生成动态,1--伪静态,2--可配置动态"
    ''' <summary>
    ''' This setter accepts any value and passes it on unchanged; no range check against 0, 1 or 2
    ''' happens here.
    ''' </summary>
    Public Property FNType()
        Get
            Return ASPX_Inc_ConfigSetting.FNType
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.FNType = value
        End Set
    End Property
#End Region
#Region "---[ProFNType]--内容页生成方式--"
    Public Property ProFNType()
        Get
            Return ASPX_Inc_ConfigSetting.ProFNType
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.ProFNType = value
        End Set
    End Property
#End Region
#Region "--[PerPageInfo]--每页线文章数--"
    Public Property PerPageInfo()
        Get
            ' No check for zero or negative values is made on this page; the value reaches
            ' ASPX_Inc_ConfigSetting exactly as set.
            Return ASPX_Inc_ConfigSetting.PerPageInfo
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.PerPageInfo = value
        End Set
    End Property
#End Region
#Region " --[PerPagePic]--每页线图片数--"
    Public Property PerPagePic()
        Get
            Return ASPX_Inc_ConfigSetting.PerPagePic
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.PerPagePic = value
        End Set
    End Property
#End Region
#Region "--[PerPagePro]--每页产品数--"
    Public Property PerPagePro()
        Get
            Return ASPX_Inc_ConfigSetting.PerPagePro
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.PerPagePro = value
        End Set
    End Property
#End Region
#Region "--[PerPageShop]--每页会员文章数--"
    Public Property PerPageShop()
        Get
            Return ASPX_Inc_ConfigSetting.PerPageShop
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.PerPageShop = value
        End Set
    End Property
#End Region
#Region "--[PerPageDown]--每页下载数--"
    Public Property PerPageDown()
        Get
            Return ASPX_Inc_ConfigSetting.PerPageDown
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.PerPageDown = value
        End Set
    End Property
#End Region
#Region "--[PerPageJob]--每页工作数--"
    Public Property PerPageJob()
        Get
            Return ASPX_Inc_ConfigSetting.PerPageJob
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.PerPageJob = value
        End Set
    End Property
#End Region
#Region "--[NewIsClose]----新信息是否关闭--"
    Public Property NewIsClose()
        Get
            Return ASPX_Inc_ConfigSetting.NewIsClose
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.NewIsClose = value
        End Set
    End Property
#End Region
#Region "--[NewInfoDays]--显示新广告天数--"
    Public Property NewDays()
        Get
            ' The property is called NewDays both here and on the module, whatever name its region
            ' label uses.
            Return ASPX_Inc_ConfigSetting.NewDays
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.NewDays = value
        End Set
    End Property
#End Region
#Region "--[SysSkinID]--默认皮肤样式--"
    Public Property SysSkinID()
        Get
            Return ASPX_Inc_ConfigSetting.SysSkinID
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.SysSkinID = value
        End Set
    End Property
#End Region
#Region "--[CateJobID]--招聘频道ID--"
    Public Property CateJobID()
        Get
            Return ASPX_Inc_ConfigSetting.CateJobID
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.CateJobID = value
        End Set
    End Property
#End Region
#Region "--[IndexTitle]--网站标题--"
    Public Property IndexTitle()
        Get
            Return ASPX_Inc_ConfigSetting.IndexTitle
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.IndexTitle = value
        End Set
    End Property
#End Region
#Region "--[IndexFileName]----SEO优化--首页命名--"
    Public Property IndexFileName()
        Get
            Return ASPX_Inc_ConfigSetting.IndexFileName
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.IndexFileName = value
        End Set
    End Property
#End Region
#Region "--[IndexKeywords]--首页关键字--"
    Public Property IndexKeywords()
        Get
            Return ASPX_Inc_ConfigSetting.IndexKeywords
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.IndexKeywords = value
        End Set
    End Property
#End Region
#Region "--[IndexDescription]--首页描述--"
    Public Property IndexDescription()
        Get
            Return ASPX_Inc_ConfigSetting.IndexDescription
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.IndexDescription = value
        End Set
    End Property
#End Region
#Region "--[SplitText]--分隔符--"
    Public Property SplitText()
        Get
            ' Writing a new separator here changes what every reader of
            ' ASPX_Inc_ConfigSetting.SplitText sees from then on.
            Return ASPX_Inc_ConfigSetting.SplitText
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.SplitText = value
        End Set
    End Property
#End Region
#Region "--[rsskin]--自定义模板目录--"
    Public Property rsskin()
        Get
            Return ASPX_Inc_ConfigSetting.rsskin
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.rsskin = value
        End Set
    End Property
#End Region
#Region "--[sqlskin]--系统目录定义--"
    Public Property sqlskin()
        Get
            Return ASPX_Inc_ConfigSetting.sqlskin
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.sqlskin = value
        End Set
    End Property
#End Region
#Region "--[show_indextemplate]--Index模板布局--"
    Public Property show_indextemplate()
        Get
            Return ASPX_Inc_ConfigSetting.show_indextemplate
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.show_indextemplate = value
        End Set
    End Property
#End Region
#Region "--[show_cssjs]--CSS/JS目录定义--"
    Public Property show_cssjs()
        Get
            Return ASPX_Inc_ConfigSetting.show_cssjs
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.show_cssjs = value
        End Set
    End Property
#End Region
#Region "--[show_header]--Header模板布局--"
    Public Property show_header()
        Get
            Return ASPX_Inc_ConfigSetting.show_header
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.show_header = value
        End Set
    End Property
#End Region
#Region "--[show_bottom]--bottom模板布局--"
    Public Property show_bottom()
        Get
            Return ASPX_Inc_ConfigSetting.show_bottom
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.show_bottom = value
        End Set
    End Property
#End Region
#Region "--[show_searchtemplate]--搜索模板布局--"
    Public Property show_searchtemplate()
        Get
            Return ASPX_Inc_ConfigSetting.show_searchtemplate
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.show_searchtemplate = value
        End Set
    End Property
#End Region
#Region "--[show_sitemaptemplate]--生成sitemap.xml"
    Public Property show_sitemaptemplate()
        Get
            Return ASPX_Inc_ConfigSetting.show_sitemaptemplate
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.show_sitemaptemplate = value
        End Set
    End Property
#End Region
#Region "--[dataskin]--访问数据库目录定义--"
    Public Property dataskin()
        Get
            ' This is the last configuration pass-through. Like all of them, it stores nothing on
            ' this page and depends on ASPX_Inc_ConfigSetting existing.
            Return ASPX_Inc_ConfigSetting.dataskin
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.dataskin = value
        End Set
    End Property
#End Region
#End Region
End Class
