' Handles the admin login form post: it looks up the submitted name in FlashCompanyAdmin, compares
' the stored password value with the MD5 of the submitted password, and checks the account's
' working flag. On success it stores a new random login code, the client IP and the time on the
' admin row, increments its login counter, adds a row to SytaVex_ManageLog, writes the FlashAdmin
' cookie and redirects to the admin index. Page_Load makes the page its own host object, builds
' the three helper objects, and only then runs the login logic. Most other members hold no state
' of their own; they forward to those helpers, so they only work between Flash_InitIncludeFiles
' and Flash_UnloadIncludeFiles.
Imports System.Web.UI

#Region "调用函数部分start"
Partial Public Class _System_CheckLogin
    Inherits System.Web.UI.Page

    ' 调用函数部分 start

    Public Flash_Host_Class_Object
    ''' <summary>
    ''' Declared without As, so these fields are Object; LoginName is the trimmed form field and
    ''' LoginPassword the untrimmed one, both forced to strings by the `&amp; ""` in
    ''' Flash_Page_Init.
    ''' </summary>
    Public LoginName
    Public LoginPassword
    ''' <summary>
    ''' Filled only when the name lookup returns a row; otherwise they keep their prior value,
    ''' Nothing on a fresh page, and the `&amp; ""` checks turn that into an empty string.
    ''' </summary>
    Public AdminName
    Public Password
    Public AdminPurview
    Public Working
    Public UserName
    ''' <summary>
    ''' Holds the recordset of the name lookup; it is closed right after the four columns are copied
    ''' out.
    ''' </summary>
    Public rs
    Public sql
    ''' <summary>
    ''' Captured once per login and written to both the admin row and the log row, so both records
    ''' carry the same IP and the same timestamp.
    ''' </summary>
    Public LoginIP
    Public LoginTime
    Public LoginSoft
    Public SysRootDir
    Public Str_Soft_Version
    Public SytavexConfig
    Public IsDatabaseType
    Public SiteDataAccess
    Public DEF_SQLserver
    Public DEF_SQLdatabase
    Public DEF_SQLusername
    Public DEF_SQLpassword

    ''-----------------------------------------Include 调用Start------------------------------------------------------
    Public SystemVersionType
    ''' <summary>
    ''' Created in Flash_InitIncludeFiles and set back to Nothing in Flash_UnloadIncludeFiles; every
    ''' forwarding member below dereferences one of them without a check.
    ''' </summary>
    Public ASPX_Include_Const As _Include_Const
    Public ASPX_Include_ConnSiteData As _Include_ConnSiteData
    Public ASPX_System_MD5 As _System_MD5

    ''' <summary>
    ''' Each helper receives Flash_Host_Class_Object before its own init runs, so the host field
    ''' must be set first, as Page_Load does. The order is Const, then ConnSiteData, then MD5.
    ''' </summary>
    Public Sub Flash_InitIncludeFiles()
        ASPX_Include_Const = New _Include_Const
        ASPX_Include_Const.Flash_Host_Class_Object = Flash_Host_Class_Object
        ASPX_Include_Const.Flash_InitIncludeFiles()

        ' Conn, ConnStr and all the site properties reach through this helper, so the ADODB
        ' commands in Flash_Page_Init depend on it being initialised.
        ASPX_Include_ConnSiteData = New _Include_ConnSiteData
        ASPX_Include_ConnSiteData.Flash_Host_Class_Object = Flash_Host_Class_Object
        ASPX_Include_ConnSiteData.Flash_InitIncludeFiles()

        ASPX_System_MD5 = New _System_MD5
        ASPX_System_MD5.Flash_Host_Class_Object = Flash_Host_Class_Object
        ASPX_System_MD5.Flash_InitIncludeFiles()
    End Sub

    ''' <summary>
    ''' Unloads the helpers in the same order they were created and drops each reference. A second
    ''' call, or a call before init, dereferences Nothing and throws.
    ''' </summary>
    Public Sub Flash_UnloadIncludeFiles()
        ASPX_Include_Const.Flash_UnloadIncludeFiles()
        ASPX_Include_Const = Nothing


        ASPX_Include_ConnSiteData.Flash_UnloadIncludeFiles()
        ASPX_Include_ConnSiteData = Nothing


        ASPX_System_MD5.Flash_UnloadIncludeFiles()
        ASPX_System_MD5 = Nothing
    End Sub


    ''' <summary>
    ''' A Shared, read-only 64-character alphabet returned as a literal. It is distinct from the
    ''' instance property sBASE_64_CHARACTERS, which reads the Base64 helper's own value.
    ''' </summary>
    Public Overloads Shared ReadOnly Property BASE_64_CHARACTERS()
        Get
            BASE_64_CHARACTERS = "FCxzghmKWI8byvYEtqTjQVGFrwNJkDdZMpCPlsUM9e0uX+T6A7O2BRi5Ln1S43H/"
        End Get
    End Property

    ''' <summary>
    ''' Passed as ActiveConnection to each ADODB.Command in Flash_Page_Init; the getter and setter
    ''' only relay to the connection helper.
    ''' </summary>
    Public Overloads Property Conn()
        Get
            Conn = ASPX_Include_ConnSiteData.Conn
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.Conn = Value
        End Set
    End Property

    Public Overloads Property ConnStr()
        Get
            ConnStr = ASPX_Include_ConnSiteData.ConnStr
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ConnStr = Value
        End Set
    End Property


    Public Overloads Property SiteTitle()
        Get
            SiteTitle = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle = Value
        End Set
    End Property
    Public Overloads Property SiteUrl()
        Get
            SiteUrl = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl = Value
        End Set
    End Property
    Public Overloads Property ComName()
        Get
            ComName = ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName = Value
        End Set
    End Property
    Public Overloads Property Address()
        Get
            Address = ASPX_Include_ConnSiteData.ASPX_Include_Function.Address
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Address = Value
        End Set
    End Property
    Public Overloads Property ZipCode()
        Get
            ZipCode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode = Value
        End Set
    End Property
    Public Overloads Property Telephone()
        Get
            Telephone = ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone = Value
        End Set
    End Property
    Public Overloads Property Fax()
        Get
            Fax = ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax = Value
        End Set
    End Property
    Public Overloads Property Email()
        Get
            Email = ASPX_Include_ConnSiteData.ASPX_Include_Function.Email
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Email = Value
        End Set
    End Property
    Public Overloads Property Keywords()
        Get
            Keywords = ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords = Value
        End Set
    End Property
    Public Overloads Property Descriptions()
        Get
            Descriptions = ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions = Value
        End Set
    End Property
    Public Overloads Property IcpNumber()
        Get
            IcpNumber = ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber = Value
        End Set
    End Property
    Public Overloads Property SiteDetail()
        Get
            SiteDetail = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail = Value
        End Set
    End Property
    Public Overloads Property SiteJs()
        Get
            SiteJs = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs = Value
        End Set
    End Property
    Public Overloads Property FlashMusic()
        Get
            FlashMusic = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic = Value
        End Set
    End Property
    Public Overloads Property FlashSlideShow()
        Get
            FlashSlideShow = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow = Value
        End Set
    End Property
    Public Overloads Property FlashLogo()
        Get
            FlashLogo = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo = Value
        End Set
    End Property
    Public Overloads Property FlashVideoMain()
        Get
            FlashVideoMain = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain = Value
        End Set
    End Property
    Public Overloads Property textBgColor()
        Get
            textBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor = Value
        End Set
    End Property
    Public Overloads Property menuOverColor()
        Get
            menuOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor = Value
        End Set
    End Property
    Public Overloads Property menuOutColor()
        Get
            menuOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor = Value
        End Set
    End Property
    Public Overloads Property btnOverColor()
        Get
            btnOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor = Value
        End Set
    End Property
    Public Overloads Property btnOutColor()
        Get
            btnOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor = Value
        End Set
    End Property
    Public Overloads Property menuBgColor()
        Get
            menuBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor = Value
        End Set
    End Property
    Public Overloads Property menuMainOverColor()
        Get
            menuMainOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor = Value
        End Set
    End Property
    Public Overloads Property menuMainOutColor()
        Get
            menuMainOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor = Value
        End Set
    End Property
    Public Overloads Property htmlBgColor()
        Get
            htmlBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor = Value
        End Set
    End Property
    Public Overloads Property Copyright()
        Get
            Copyright = ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright = Value
        End Set
    End Property

    ''' <summary>
    ''' Reaches two levels down to the Base64 helper, the same object that Base64Encode and
    ''' Base64Decode below call into.
    ''' </summary>
    Public Overloads Property sBASE_64_CHARACTERS()
        Get
            sBASE_64_CHARACTERS = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS = Value
        End Set
    End Property
    '""即使用网站信息
    Public Overloads Sub SiteInfo()
        ' Forwards without arguments; whatever site data it loads lands in the function helper,
        ' where the properties above read it.
        ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteInfo()
    End Sub

    ''' <summary>
    ''' The ByRef parameter is passed straight through, so if the helper changes strChar the
    ''' caller's variable changes too.
    ''' </summary>
    Public Overloads Function CheckBadChar(ByRef strChar)
        CheckBadChar = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckBadChar(strChar)
    End Function
    Public Overloads Function ReplaceBadChar(ByRef strChar)
        ReplaceBadChar = ASPX_Include_ConnSiteData.ASPX_Include_Function.ReplaceBadChar(strChar)
    End Function
    Public Overloads Function CheckFlashDomain()
        CheckFlashDomain = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFlashDomain()
    End Function
    Public Overloads Function CheckFile(ByRef FilePath)
        CheckFile = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFile(FilePath)
    End Function
    Public Overloads Function ReadText(ByRef Fileurl, ByRef Charset)
        ReadText = ASPX_Include_ConnSiteData.ASPX_Include_Function.ReadText(Fileurl, Charset)
    End Function

    ''' <summary>
    ''' These five string helpers all forward to ASPX_Include_Base64; strAnsi2Unicode takes its
    ''' argument ByRef, the other four ByVal.
    ''' </summary>
    Public Overloads Function Base64Encode(ByVal asContents)
        Base64Encode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Encode(asContents)
    End Function

    Public Overloads Function Base64Decode(ByVal asContents)
        Base64Decode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Decode(asContents)
    End Function

    Public Overloads Function strUnicodeLen(ByVal asContents)
        strUnicodeLen = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicodeLen(asContents)
    End Function

    Public Overloads Function strUnicode2Ansi(ByVal asContents)
        strUnicode2Ansi = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicode2Ansi(asContents)
    End Function

    Public Overloads Function strAnsi2Unicode(ByRef asContents)
        strAnsi2Unicode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strAnsi2Unicode(asContents)
    End Function

    ' //-- 全局常量定义
    Public Overloads Shared ReadOnly Property BITS_TO_A_BYTE()
        Get
            ' The three constants are consistent: 4 bytes per word times 8 bits per byte gives the
            ' 32 bits per word below.
            BITS_TO_A_BYTE = 8
        End Get
    End Property
    Public Overloads Shared ReadOnly Property BYTES_TO_A_WORD()
        Get
            BYTES_TO_A_WORD = 4
        End Get
    End Property
    Public Overloads Shared ReadOnly Property BITS_TO_A_WORD()
        Get
            BITS_TO_A_WORD = 32
        End Get
    End Property

    ''' <summary>
    ''' Both tables live on the MD5 helper; assigning here replaces the helper's value for every
    ''' later MD5 call on this page.
    ''' </summary>
    Public Overloads Property m_lOnBits()
        Get
            m_lOnBits = ASPX_System_MD5.m_lOnBits
        End Get
        Set(ByVal Value)
            ASPX_System_MD5.m_lOnBits = Value
        End Set
    End Property

    Public Overloads Property m_l2Power()
        Get
            m_l2Power = ASPX_System_MD5.m_l2Power
        End Get
        Set(ByVal Value)
            ASPX_System_MD5.m_l2Power = Value
        End Set
    End Property

    ''' <summary>
    ''' All arguments are ByRef, so the helper's update of a reaches the caller's variable through
    ''' this wrapper.
    ''' </summary>
    Public Overloads Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_System_MD5.md5_FF(a, b, c, d, x, s, ac)
    End Sub

    Public Overloads Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_System_MD5.md5_GG(a, b, c, d, x, s, ac)
    End Sub

    Public Overloads Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_System_MD5.md5_HH(a, b, c, d, x, s, ac)
    End Sub

    Public Overloads Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_System_MD5.md5_II(a, b, c, d, x, s, ac)
    End Sub

    '-- 返回值 ：起大数中高于32位部分将被移除
    Public Overloads Function LShift(ByRef lvalue, ByRef iShiftBits)
        ' Forwards with both arguments ByRef; per the comment above, bits beyond 32 are dropped by
        ' the helper, not here.
        LShift = ASPX_System_MD5.LShift(lvalue, iShiftBits)
    End Function

    Public Overloads Function RShift(ByRef lvalue, ByRef iShiftBits)
        RShift = ASPX_System_MD5.RShift(lvalue, iShiftBits)
    End Function

    Public Overloads Function RotateLeft(ByRef lvalue, ByRef iShiftBits)
        RotateLeft = ASPX_System_MD5.RotateLeft(lvalue, iShiftBits)
    End Function

    Public Overloads Function AddUnsigned(ByRef lX, ByRef lY)
        AddUnsigned = ASPX_System_MD5.AddUnsigned(lX, lY)
    End Function

    'md5 相关函数 
    Public Overloads Function md5_F(ByRef x, ByRef y, ByRef z)
        ' The four round functions return the helper's result unchanged; they take three word
        ' values.
        md5_F = ASPX_System_MD5.md5_F(x, y, z)
    End Function

    Public Overloads Function md5_G(ByRef x, ByRef y, ByRef z)
        md5_G = ASPX_System_MD5.md5_G(x, y, z)
    End Function

    Public Overloads Function md5_H(ByRef x, ByRef y, ByRef z)
        md5_H = ASPX_System_MD5.md5_H(x, y, z)
    End Function

    Public Overloads Function md5_I(ByRef x, ByRef y, ByRef z)
        md5_I = ASPX_System_MD5.md5_I(x, y, z)
    End Function

    ''' <summary>
    ''' Forwards the message ByRef to the helper that builds the word array used by MD5.
    ''' </summary>
    Public Overloads Function ConvertToWordArray(ByRef sMessage)
        ConvertToWordArray = ASPX_System_MD5.ConvertToWordArray(sMessage)
    End Function

    ' 函数说明 ： 输入一个长整数，输出该整数的32位十六进制 16进制
    Public Overloads Function WordToHex(ByRef lvalue)
        ' Pure relay to the helper; the page adds no padding or case change to the hex text.
        WordToHex = ASPX_System_MD5.WordToHex(lvalue)
    End Function

    '' 字符串 MD5 加密
    Public Overloads Function MD5(ByRef sMessage)
        ' Flash_Page_Init compares the stored CompanyAdminPassword against this output, so the
        ' stored value must equal it character for character, letter case included.
        MD5 = ASPX_System_MD5.MD5(sMessage)
    End Function
    ''-----------------------------------------Include 调用End------------------------------------------------------


    '检查管理员登录状态
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Must come before Flash_InitIncludeFiles, which hands this value to each helper.
        Flash_Host_Class_Object = Me
        Flash_InitIncludeFiles()
        ' Runs last because it needs Conn and MD5, which exist only after the helpers are built.
        Flash_Page_Init()
    End Sub


    '登录验证: 管理员名与密码(MD5)须相符且帐号在用; 通过后记下新的登录码、IP、时间与登录次数, 写登录日志(时间、IP、
    '浏览器), 设 Cookies FlashAdmin (管理员名与登录码, 供 _System_CheckAdmin 验证)后进入后台框架
    Public Sub Flash_Page_Init()
        Dim cmd, LoginCode
        ' `& ""` turns a missing form field into an empty string so the empty checks below work;
        ' the name is trimmed but the password is not, so surrounding spaces in the password
        ' count.
        LoginName = Trim(Request.Form("LoginName") & "")
        LoginPassword = Request.Form("LoginPassword") & ""
        cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        ' The ? placeholder is bound positionally by the Append below, so the name never becomes
        ' part of the SQL text.
        cmd.CommandText = "select CompanyAdminName,CompanyAdminPassword,CompanyAdminPurview,CompanyAdminWorking from FlashCompanyAdmin where CompanyAdminName=?"
        ' ADO type 202 is adVarWChar and direction 1 is adParamInput, with a maximum size of 50.
        cmd.Parameters.Append(cmd.CreateParameter("name", 202, 1, 50, LoginName))
        rs = cmd.Execute()
        If Not rs.EOF Then
            AdminName = rs("CompanyAdminName")
            Password = rs("CompanyAdminPassword")
            AdminPurview = rs("CompanyAdminPurview")
            Working = rs("CompanyAdminWorking")
        End If
        rs.Close()
        ' Or does not short-circuit, so MD5 runs even when a field is empty. Example: if the name
        ' matches a row whose stored value is H, a submitted password p passes only when MD5(p) =
        ' H; a name with no row leaves AdminName empty and fails the third test.
        If LoginName = "" Or LoginPassword = "" Or AdminName & "" = "" Or Password & "" <> MD5(LoginPassword) Then
            Flash_UnloadIncludeFiles()
            Call New Sytavex.Web._Function().ReturnMsgBox("The name or the password is wrong.", "/System/Admin_Login.aspx")
        ElseIf Val(Working & "") = 0 Then
            Flash_UnloadIncludeFiles()
            Call New Sytavex.Web._Function().ReturnMsgBox("This account is not in use.", "/System/Admin_Login.aspx")
        End If
        UserName = AdminName
        ' A new code from randomStr(20) overwrites CompanyAdminLoginCode on every successful
        ' login, and the same value is then written to the cookie.
        LoginCode = New Sytavex.Web._Admin_Function().randomStr(20)
        LoginIP = Request.UserHostAddress
        ' Server local time; the same value goes to the update and to the log insert.
        LoginTime = Now()
        LoginSoft = Request.UserAgent & ""
        cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        ' The counter is incremented inside the SQL, so no read of the old value is needed; under
        ' standard SQL rules a NULL counter stays NULL.
        cmd.CommandText = "update FlashCompanyAdmin set CompanyAdminLoginCode=?,CompanyAdminLoginIP=?,CompanyAdminLoginTime=?,CompanyLoginSystem=CompanyLoginSystem+1 where CompanyAdminName=?"
        ' Parameters are appended in placeholder order: code, IP, time, then the name in the WHERE
        ' clause.
        cmd.Parameters.Append(cmd.CreateParameter("code", 202, 1, 50, LoginCode))
        cmd.Parameters.Append(cmd.CreateParameter("ip", 202, 1, 50, LoginIP))
        ' ADO type 7 is adDate, a fixed-size type, so the size argument is 0.
        cmd.Parameters.Append(cmd.CreateParameter("time", 7, 1, 0, LoginTime))
        cmd.Parameters.Append(cmd.CreateParameter("name", 202, 1, 50, UserName))
        cmd.Execute()
        cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        ' Adds one audit row per successful login, with the same name, IP and time written to the
        ' admin row.
        cmd.CommandText = "insert into SytaVex_ManageLog (UserName,LoginIP,LoginTime,LoginSoft) values (?,?,?,?)"
        cmd.Parameters.Append(cmd.CreateParameter("name", 202, 1, 50, UserName))
        cmd.Parameters.Append(cmd.CreateParameter("ip", 202, 1, 50, LoginIP))
        cmd.Parameters.Append(cmd.CreateParameter("time", 7, 1, 0, LoginTime))
        ' ADO type 203 is adLongVarWChar, holding up to 255 characters of the user agent.
        cmd.Parameters.Append(cmd.CreateParameter("soft", 203, 1, 255, LoginSoft))
        cmd.Execute()
        ' The helpers are released before the cookie is written; Response belongs to the page, so
        ' it stays usable.
        Flash_UnloadIncludeFiles()
        ' Both values go into subkeys of the single FlashAdmin cookie.
        Response.Cookies("FlashAdmin")("CompanyAdminName") = UserName
        Response.Cookies("FlashAdmin")("LoginCode") = LoginCode
        ' Path "/" makes the browser send the cookie to every page of the site, the /System/ pages
        ' included.
        Response.Cookies("FlashAdmin").Path = "/"
        ' Response.Redirect with one argument ends the response, so nothing after it runs.
        Response.Redirect("/System/Admin_Index.aspx")
    End Sub

End Class
    ' 调用函数部分 End
#End Region
