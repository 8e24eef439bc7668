'数据库升级
Partial Public Class _Admin_DBUpdate
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' The page holds four helpers and re-exposes their members under the same names, so a caller
    ''' holding this page reaches them without naming the helper. No forwarding member stores
    ''' anything itself: every read, write and call goes straight to a helper. So they all throw
    ''' NullReferenceException while the helper fields are Nothing, before
    ''' Sytavex_Net_InitIncludeFiles and after Sytavex_Net_UnloadIncludeFiles. The host field has no
    ''' declared type, so it holds Object. Page_Load sets it to this page, and init then copies it
    ''' into each helper.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    ''' <summary>
    ''' The four helper fields are assigned only in Sytavex_Net_InitIncludeFiles and set back to
    ''' Nothing only in Sytavex_Net_UnloadIncludeFiles.
    ''' </summary>
    Public ASPX_Conn As _Conn
    ''' <summary>
    ''' ASPX_Admin_Admin gets its page init in Sytavex_Net_Page_Init, but unlike the other helpers
    ''' no member of this page forwards to it.
    ''' </summary>
    Public ASPX_Admin_Admin As _Admin_Admin
    ''' <summary>
    ''' ASPX_Admin_Function holds four inner objects that the members below reach: the MD5, NoHack,
    ''' Base64 and general function objects. A forwarder to any of them throws if either the helper
    ''' or that inner object is Nothing.
    ''' </summary>
    Public ASPX_Admin_Function As _Admin_Function
    ''' <summary>
    ''' ASPX_Admin_SysCode is reached directly and also through two inner objects, the language
    ''' object and the encode object. Which of the three a member calls decides which object must be
    ''' set.
    ''' </summary>
    Public ASPX_Admin_SysCode As _Admin_SysCode
    '站点设置与当前皮肤: 升级后重新生成页面时, 生成器经本页读取
    Public ASPX_Inc_ConfigSetting As _Inc_ConfigSetting
    ''' <summary>
    ''' Properties without an As clause are typed Object, so any value can be assigned and reads
    ''' come back as Object. Each property down to show_bottom reads or writes the same-named member
    ''' of ASPX_Inc_ConfigSetting, which is created last in init.
    ''' </summary>
    Property IndexTitle()
        Get
            IndexTitle = ASPX_Inc_ConfigSetting.IndexTitle
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.IndexTitle = value
        End Set
    End Property
    Property NewDays()
        Get
            NewDays = ASPX_Inc_ConfigSetting.NewDays
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.NewDays = value
        End Set
    End Property
    Property CateJobID()
        Get
            CateJobID = ASPX_Inc_ConfigSetting.CateJobID
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.CateJobID = value
        End Set
    End Property
    Property HtmlPath()
        Get
            HtmlPath = ASPX_Inc_ConfigSetting.HtmlPath
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.HtmlPath = value
        End Set
    End Property
    Property FNExtName()
        Get
            FNExtName = ASPX_Inc_ConfigSetting.FNExtName
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.FNExtName = value
        End Set
    End Property
    Property FNType()
        Get
            FNType = ASPX_Inc_ConfigSetting.FNType
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.FNType = value
        End Set
    End Property
    Property ProFNType()
        Get
            ProFNType = ASPX_Inc_ConfigSetting.ProFNType
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.ProFNType = value
        End Set
    End Property
    ''' <summary>
    ''' Inside GetSkinLID, GetSkinCID and GetSkinSID further down, the name SysSkinID means their
    ''' own parameter, which hides this property.
    ''' </summary>
    Property SysSkinID()
        Get
            SysSkinID = ASPX_Inc_ConfigSetting.SysSkinID
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.SysSkinID = value
        End Set
    End Property
    Property IndexFileName()
        Get
            IndexFileName = ASPX_Inc_ConfigSetting.IndexFileName
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.IndexFileName = value
        End Set
    End Property
    Property SiteName()
        Get
            SiteName = ASPX_Inc_ConfigSetting.SiteName
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.SiteName = value
        End Set
    End Property
    Property TemplateHtml()
        Get
            TemplateHtml = ASPX_Inc_ConfigSetting.TemplateHtml
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.TemplateHtml = value
        End Set
    End Property
    Property MainMenuID()
        Get
            MainMenuID = ASPX_Inc_ConfigSetting.MainMenuID
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.MainMenuID = value
        End Set
    End Property
    ''' <summary>
    ''' These template settings are separate from LoadIndexTemplate, LoadSearchTemplate and
    ''' LoadSitemapTemplate further down, which go to ASPX_Admin_SysCode and not to the settings
    ''' helper.
    ''' </summary>
    Property show_indextemplate()
        Get
            show_indextemplate = ASPX_Inc_ConfigSetting.show_indextemplate
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.show_indextemplate = value
        End Set
    End Property
    Property show_searchtemplate()
        Get
            show_searchtemplate = ASPX_Inc_ConfigSetting.show_searchtemplate
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.show_searchtemplate = value
        End Set
    End Property
    Property show_sitemaptemplate()
        Get
            show_sitemaptemplate = ASPX_Inc_ConfigSetting.show_sitemaptemplate
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.show_sitemaptemplate = value
        End Set
    End Property
    Property show_header()
        Get
            show_header = ASPX_Inc_ConfigSetting.show_header
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.show_header = value
        End Set
    End Property
    Property show_cssjs()
        Get
            show_cssjs = ASPX_Inc_ConfigSetting.show_cssjs
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.show_cssjs = value
        End Set
    End Property
    Property show_bottom()
        Get
            show_bottom = ASPX_Inc_ConfigSetting.show_bottom
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigSetting.show_bottom = value
        End Set
    End Property
    ''' <summary>
    ''' Conn, ConnStr and DB keep no copy on the page. A read runs the connection helper's getter
    ''' and an assignment runs its setter, so the value seen here is always the helper's current
    ''' one.
    ''' </summary>
    Property Conn()
        Get
            ' Every query in Sytavex_Net_Page_Init goes through this getter, so the connection
            ' helper's own setup, run first there, must leave Conn ready to execute.
            Conn = ASPX_Conn.Conn
        End Get
        Set(ByVal value)
            ASPX_Conn.Conn = value
        End Set
    End Property
    Property ConnStr()
        Get
            ConnStr = ASPX_Conn.ConnStr
        End Get
        Set(ByVal value)
            ASPX_Conn.ConnStr = value
        End Set
    End Property
    Property DB()
        Get
            DB = ASPX_Conn.DB
        End Get
        Set(ByVal value)
            ASPX_Conn.DB = value
        End Set
    End Property
    ''' <summary>
    ''' No return type is declared, so whatever ASPX_Conn.CloseConn returns comes back as Object.
    ''' CloseRs behaves the same way.
    ''' </summary>
    Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn()
    End Function
    Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs()
    End Function
    Public Const CE_Conn = 0  '数据库
    Public Const CE_RS = 1    '表
    Public Const CE_FSO = 2   '文件夹
    Public Const CE_HTTP = 3  'http 
    Public Const Charsetutf8 = "utf-8"   '编码

    Property InstalledObjects()
        Get
            InstalledObjects = ASPX_Admin_Function.InstalledObjects
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.InstalledObjects = value
        End Set
    End Property
    Property o()
        Get
            o = ASPX_Admin_Function.o
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.o = value
        End Set
    End Property
    ''' <summary>
    ''' BITS_TO_A_WORD must equal BITS_TO_A_BYTE times BYTES_TO_A_WORD: 8 × 4 = 32. Change them
    ''' together or not at all.
    ''' </summary>
    Public Const BITS_TO_A_BYTE = 8
    Public Const BYTES_TO_A_WORD = 4
    Public Const BITS_TO_A_WORD = 32
    Public Const BASE_64_CHARACTERS = ""
    ''' <summary>
    ''' The MD5 fields, the NoHack settings and the Base64 character set sit on a second object
    ''' inside ASPX_Admin_Function. Both that helper and the inner object must be set before any of
    ''' these properties is read or written.
    ''' </summary>
    Property m_lOnBits()
        Get
            ' Writing either field through this page changes the MD5 object that LShift, RShift
            ' and the other forwarded MD5 routines run on, since all of them name the same inner
            ' object.
            m_lOnBits = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property
    Property m_l2Power()
        Get
            m_l2Power = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property
    Property server_v1()
        Get
            server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
        End Set
    End Property
    Property server_v2()
        Get
            server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
        End Set
    End Property
    Property CSB_NoSqlHack_AllStr()
        Get
            CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
        End Set
    End Property
    Property CSB_NoSqlHack_Str()
        Get
            CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
        End Set
    End Property
    Property CSB_NoSqlHack_ComeUrlGet()
        Get
            CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
        End Set
    End Property
    Property CSB_NoSqlHack_ComeUrlPost()
        Get
            CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
        End Set
    End Property
    Property CSB_NoSqlHack_Get()
        Get
            CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
        End Set
    End Property
    Property CSB_NoSqlHack_Post()
        Get
            CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
        End Set
    End Property
    Property CSB_NoSqlHack_i()
        Get
            CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
        End Set
    End Property
    ''' <summary>
    ''' This is the Base64 object's own field. It is separate from the page constant
    ''' BASE_64_CHARACTERS, which can never be assigned, so changing one leaves the other as it was.
    ''' </summary>
    Property sBASE_64_CHARACTERS()
        Get
            sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property
    ''' <summary>
    ''' Parameters stay ByRef all the way down. If the helper assigns to message or gourl, the
    ''' caller's own variable changes too. Making them ByVal here would stop such a change from
    ''' reaching the caller.
    ''' </summary>
    Sub ReturnMsgBox(ByRef message, ByRef gourl)
        ASPX_Admin_Function.ReturnMsgBox(message, gourl)
    End Sub
    Sub ReturnNoBox(ByRef gourl)
        ASPX_Admin_Function.ReturnNoBox(gourl)
    End Sub
    Sub ReturnHtmlInfo(ByRef title, ByRef info, ByRef gourl)
        ASPX_Admin_Function.ReturnHtmlInfo(title, info, gourl)
    End Sub
    Sub ReturnHtmlInfo2(ByRef title, ByRef info)
        ASPX_Admin_Function.ReturnHtmlInfo2(title, info)
    End Sub
    Sub ReturnErrMessage(ByRef title, ByRef info)
        ASPX_Admin_Function.ReturnErrMessage(title, info)
    End Sub
    ''' <summary>
    ''' a, b, c and d pass ByRef through to the MD5 helper, so any update it makes to them lands in
    ''' the caller's variables. The ByRef must stay on every parameter for that to keep working. The
    ''' same holds for md5_GG, md5_HH and md5_II.
    ''' </summary>
    Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
    End Sub
    Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
    End Sub
    Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
    End Sub
    Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
    End Sub
    Function CheckSytavexDomain()
        CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain()
    End Function
    Function SytavexDomainFree()
        SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree()
    End Function
    ''' <summary>
    ''' From CheckFile on, the file, date and string wrappers pass every argument ByRef to
    ''' ASPX_Admin_Function, so the ByRef note on ReturnMsgBox applies to them as well, up to RD and
    ''' Path.
    ''' </summary>
    Function CheckFile(ByRef FilePath)
        CheckFile = ASPX_Admin_Function.CheckFile(FilePath)
    End Function
    Function ReadText(ByRef Fileurl, ByRef Charset)
        ReadText = ASPX_Admin_Function.ReadText(Fileurl, Charset)
    End Function
    Function IsObjInstalled(ByRef strClassString)
        IsObjInstalled = ASPX_Admin_Function.IsObjInstalled(strClassString)
    End Function
    Function CreateDir(ByRef sPATH)
        CreateDir = ASPX_Admin_Function.CreateDir(sPATH)
    End Function
    Function CreateFolder(ByRef sPATH)
        CreateFolder = ASPX_Admin_Function.CreateFolder(sPATH)
    End Function
    Function DelFile(ByRef fPath)
        DelFile = ASPX_Admin_Function.DelFile(fPath)
    End Function
    Function rannumkey(ByRef digits)
        rannumkey = ASPX_Admin_Function.rannumkey(digits)
    End Function
    Function FormatDate(ByRef sTime, ByRef Types)
        FormatDate = ASPX_Admin_Function.FormatDate(sTime, Types)
    End Function
    Function gotTopic(ByRef Sytavex_Net_Str, ByRef strlen)
        gotTopic = ASPX_Admin_Function.gotTopic(Sytavex_Net_Str, strlen)
    End Function
    Function getFileInfo(ByRef FileName)
        getFileInfo = ASPX_Admin_Function.getFileInfo(FileName)
    End Function
    Function getPathList(ByRef pathName)
        getPathList = ASPX_Admin_Function.getPathList(pathName)
    End Function
    Function getFileIcons(ByRef Sytavex_Net_Str)
        getFileIcons = ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
    End Function
    Function GetTotalSize(ByRef GetLocal, ByRef Sytavex_Net_GetType)
        GetTotalSize = ASPX_Admin_Function.GetTotalSize(GetLocal, Sytavex_Net_GetType)
    End Function
    Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
        DateToStr = ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function
    Function randomStr(ByRef intLength)
        randomStr = ASPX_Admin_Function.randomStr(intLength)
    End Function
    Function CopyFiles(ByRef TempSource, ByRef TempEnd)
        CopyFiles = ASPX_Admin_Function.CopyFiles(TempSource, TempEnd)
    End Function
    Function DeleteFiles(ByRef FilePath)
        DeleteFiles = ASPX_Admin_Function.DeleteFiles(FilePath)
    End Function
    Function FileExist(ByRef FilePath)
        FileExist = ASPX_Admin_Function.FileExist(FilePath)
    End Function
    Function DisI(ByRef b)
        DisI = ASPX_Admin_Function.DisI(b)
    End Function
    ''' <summary>
    ''' RD and Path take sPath ByVal, unlike most wrappers here. The caller's variable never
    ''' changes, whatever the helper does with its copy.
    ''' </summary>
    Function RD(ByVal sPath)
        RD = ASPX_Admin_Function.RD(sPath)
    End Function
    Function Path(ByVal sPath)
        Path = ASPX_Admin_Function.Path(sPath)
    End Function
    ''' <summary>
    ''' bc and getcode go back to the ByRef pattern of the earlier wrappers after the two ByVal
    ''' ones.
    ''' </summary>
    Function bc(ByRef t, ByRef s)
        bc = ASPX_Admin_Function.bc(t, s)
    End Function
    Function getcode()
        getcode = ASPX_Admin_Function.getcode()
    End Function
    Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
        SendMyMail = ASPX_Admin_Function.SendMyMail(mailsend, tomail, title, content)
    End Function
    Function PermitLevelIF(ByRef levelstr)
        PermitLevelIF = ASPX_Admin_Function.PermitLevelIF(levelstr)
    End Function
    Function LoadHtmlStr(ByRef sPath)
        LoadHtmlStr = ASPX_Admin_Function.LoadHtmlStr(sPath)
    End Function
    Function ReadFile(ByRef filePath, ByRef CharSet)
        ReadFile = ASPX_Admin_Function.ReadFile(filePath, CharSet)
    End Function
    Function showcount(ByRef datatable, ByRef wherestr)
        showcount = ASPX_Admin_Function.showcount(datatable, wherestr)
    End Function
    Function GetContent(ByRef Sytavex_Net_Str, ByRef start, ByRef last, ByRef n)
        GetContent = ASPX_Admin_Function.GetContent(Sytavex_Net_Str, start, last, n)
    End Function
    Function addzero(ByRef ID)
        addzero = ASPX_Admin_Function.addzero(ID)
    End Function
    Function CheckShowTimes(ByRef TheChar, ByRef TheString)
        CheckShowTimes = ASPX_Admin_Function.CheckShowTimes(TheChar, TheString)
    End Function
    Function CopyFolders(ByRef fromfile, ByRef tofile)
        CopyFolders = ASPX_Admin_Function.CopyFolders(fromfile, tofile)
    End Function
    Function SetArchiveBit(ByRef filepath)
        SetArchiveBit = ASPX_Admin_Function.SetArchiveBit(filepath)
    End Function
    ''' <summary>
    ''' LShift down to MD5 skip the function helper's own members and call its MD5 object. They
    ''' throw when that inner object is Nothing, even if the function helper exists.
    ''' </summary>
    Function LShift(ByRef lValue, ByRef iShiftBits)
        LShift = ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
    End Function
    Function RShift(ByRef lValue, ByRef iShiftBits)
        RShift = ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
    End Function
    Function RotateLeft(ByRef lValue, ByRef iShiftBits)
        RotateLeft = ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
    End Function
    Function AddUnsigned(ByRef lX, ByRef lY)
        AddUnsigned = ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function
    Function md5_F(ByRef x, ByRef y, ByRef z)
        md5_F = ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x, y, z)
    End Function
    Function md5_G(ByRef x, ByRef y, ByRef z)
        md5_G = ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x, y, z)
    End Function
    Function md5_H(ByRef x, ByRef y, ByRef z)
        md5_H = ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x, y, z)
    End Function
    Function md5_I(ByRef x, ByRef y, ByRef z)
        md5_I = ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x, y, z)
    End Function
    Function ConvertToWordArray(ByRef sMessage)
        ConvertToWordArray = ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    Function WordToHex(ByRef lValue)
        WordToHex = ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function
    Function MD5(ByRef sMessage, ByRef stype)
        MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function
    ''' <summary>
    ''' The check helpers take every argument ByVal, so nothing they do to a parameter reaches the
    ''' caller.
    ''' </summary>
    Function InStrCheck(ByVal cValue, ByVal iValue)
        ' InStrCheck through cutStr forward to the general function object inside
        ' ASPX_Admin_Function, which must be set as well.
        InStrCheck = ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function
    Function CheckRadio(ByVal sValue, ByVal cValue)
        CheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function
    Function MCheckRadio(ByVal sValue, ByVal cValue)
        MCheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function
    Function CheckSelect(ByVal sValue, ByVal cValue)
        CheckSelect = ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function
    Function CheckNull(ByVal sValue, ByVal cValue)
        CheckNull = ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function
    Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue)
        CheckIsNo = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function
    Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue)
        CheckIsValue = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function
    Function TitleSignIcon(ByVal tValue)
        TitleSignIcon = ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function
    ''' <summary>
    ''' DiffDay and the wrappers after it in this group switch back to ByRef, so unlike the check
    ''' helpers above they let the callee change the caller's variables.
    ''' </summary>
    Function DiffDay(ByRef sTime)
        DiffDay = ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function
    Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
        IsNewIcon = ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function
    Function MyState(ByRef s)
        MyState = ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
    End Function
    Function FilterBadWord(ByRef c, ByRef b)
        FilterBadWord = ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c, b)
    End Function
    Function StopBadWord(ByRef c, ByRef b)
        StopBadWord = ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c, b)
    End Function
    Function StopReg(ByRef c, ByRef b)
        StopReg = ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c, b)
    End Function
    Function htmlencode2(ByRef Sytavex_Net_Str)
        htmlencode2 = ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function
    Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        cutStr = ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function
    ''' <summary>
    ''' The Base64 and Unicode length and conversion helpers take their text ByVal, except
    ''' strAnsi2Unicode, which takes it ByRef. That one is therefore the only one that can change
    ''' the caller's string.
    ''' </summary>
    Function Base64Encode(ByVal asContents)
        Base64Encode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
    End Function
    Function Base64Decode(ByVal asContents)
        Base64Decode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
    End Function
    Function strUnicodeLen(ByVal asContents)
        strUnicodeLen = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
    End Function
    Function strUnicode2Ansi(ByVal asContents)
        strUnicode2Ansi = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
    End Function
    Function strAnsi2Unicode(ByRef asContents)
        strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function
    ''' <summary>
    ''' The language text lives two levels down, on the language object inside ASPX_Admin_SysCode.
    ''' That inner object must be set as well.
    ''' </summary>
    Property SytavexLangText()
        Get
            SytavexLangText = ASPX_Admin_SysCode.ASPX_Inc_Language.SytavexLangText
        End Get
        Set(ByVal value)
            ASPX_Admin_SysCode.ASPX_Inc_Language.SytavexLangText = value
        End Set
    End Property
    ''' <summary>
    ''' label and pagelabel are ByRef, so an assignment inside ASPX_Admin_SysCode.runsub changes the
    ''' caller's variables.
    ''' </summary>
    Sub runsub(ByRef label, ByRef pagelabel)
        ASPX_Admin_SysCode.runsub(label, pagelabel)
    End Sub
    ''' <summary>
    ''' The template loaders and the CreatHtml and show_ builders from here to Keyword call
    ''' ASPX_Admin_SysCode itself, not its inner objects, so they need only that helper to be set.
    ''' </summary>
    Function LoadIndexTemplate()
        LoadIndexTemplate = ASPX_Admin_SysCode.LoadIndexTemplate()
    End Function
    Function LoadSearchTemplate()
        LoadSearchTemplate = ASPX_Admin_SysCode.LoadSearchTemplate()
    End Function
    Function LoadSitemapTemplate()
        LoadSitemapTemplate = ASPX_Admin_SysCode.LoadSitemapTemplate()
    End Function
    ''' <summary>
    ''' The single-item and list builders here run on ASPX_Admin_SysCode. CreatHtmlIndex,
    ''' CreatHtmlSearch and CreatHtmlSitemap run on its encode object, and those three are the only
    ''' builders the upgrade calls.
    ''' </summary>
    Function CreatHtmlCS(ByRef CID)
        CreatHtmlCS = ASPX_Admin_SysCode.CreatHtmlCS(CID)
    End Function
    Function CreatHtmlS(ByRef ID)
        CreatHtmlS = ASPX_Admin_SysCode.CreatHtmlS(ID)
    End Function
    Function CreatHtmlC(ByRef ID)
        CreatHtmlC = ASPX_Admin_SysCode.CreatHtmlC(ID)
    End Function
    Function CreatHtmlDownC(ByRef ID)
        CreatHtmlDownC = ASPX_Admin_SysCode.CreatHtmlDownC(ID)
    End Function
    Function CreatHtmlProC(ByRef ID)
        CreatHtmlProC = ASPX_Admin_SysCode.CreatHtmlProC(ID)
    End Function
    Function CreatHtmlShopC(ByRef ID)
        CreatHtmlShopC = ASPX_Admin_SysCode.CreatHtmlShopC(ID)
    End Function
    Function CreatHtmlJobC(ByRef ID)
        CreatHtmlJobC = ASPX_Admin_SysCode.CreatHtmlJobC(ID)
    End Function
    ''' <summary>
    ''' CreatHtmlL is the only list builder that also takes a data table and a page size. The other
    ''' list builders take just a parent ID, or nothing at all.
    ''' </summary>
    Function CreatHtmlL(ByRef ParentID, ByRef DataTable, ByRef PerPage)
        CreatHtmlL = ASPX_Admin_SysCode.CreatHtmlL(ParentID, DataTable, PerPage)
    End Function
    Function CreatHtmlPC(ByRef ID)
        CreatHtmlPC = ASPX_Admin_SysCode.CreatHtmlPC(ID)
    End Function
    Function CreatHtmlJobL()
        CreatHtmlJobL = ASPX_Admin_SysCode.CreatHtmlJobL()
    End Function
    Function CreatHtmlDownL(ByRef ParentID)
        CreatHtmlDownL = ASPX_Admin_SysCode.CreatHtmlDownL(ParentID)
    End Function
    Function CreatHtmlPicL(ByRef ParentID)
        CreatHtmlPicL = ASPX_Admin_SysCode.CreatHtmlPicL(ParentID)
    End Function
    Function CreatHtmlProL(ByRef ParentID)
        CreatHtmlProL = ASPX_Admin_SysCode.CreatHtmlProL(ParentID)
    End Function
    Function CreatHtmlShopL(ByRef ParentID)
        CreatHtmlShopL = ASPX_Admin_SysCode.CreatHtmlShopL(ParentID)
    End Function
    Function show_nav(ByRef menuid)
        show_nav = ASPX_Admin_SysCode.show_nav(menuid)
    End Function
    Function show_sitemap()
        show_sitemap = ASPX_Admin_SysCode.show_sitemap()
    End Function
    Function show_extclass(ByRef classid)
        show_extclass = ASPX_Admin_SysCode.show_extclass(classid)
    End Function
    Function show_loginbox(ByRef styleid)
        show_loginbox = ASPX_Admin_SysCode.show_loginbox(styleid)
    End Function
    Function show_search(ByRef styleid, ByRef pid)
        show_search = ASPX_Admin_SysCode.show_search(styleid, pid)
    End Function
    Function show_subnav(ByRef topid, ByRef curid, ByRef rnum)
        show_subnav = ASPX_Admin_SysCode.show_subnav(topid, curid, rnum)
    End Function
    Function show_productclass(ByRef topid, ByRef styleid, ByRef rnum)
        show_productclass = ASPX_Admin_SysCode.show_productclass(topid, styleid, rnum)
    End Function
    Function show_text(ByRef contentid)
        show_text = ASPX_Admin_SysCode.show_text(contentid)
    End Function
    Function show_feedback(ByRef id, ByRef linkurl)
        show_feedback = ASPX_Admin_SysCode.show_feedback(id, linkurl)
    End Function
    Function showstarsign(ByRef fillstr, ByRef curfillstr)
        showstarsign = ASPX_Admin_SysCode.showstarsign(fillstr, curfillstr)
    End Function
    Function show_topinfo(ByRef topid, ByRef parentid, ByRef sid, ByRef n, ByRef strlen, ByRef timeshow, ByRef ispic, ByRef showid)
        show_topinfo = ASPX_Admin_SysCode.show_topinfo(topid, parentid, sid, n, strlen, timeshow, ispic, showid)
    End Function
    Function show_topjob(ByRef n, ByRef timeshow)
        show_topjob = ASPX_Admin_SysCode.show_topjob(n, timeshow)
    End Function
    Function show_vote(ByRef vid, ByRef vstyle)
        show_vote = ASPX_Admin_SysCode.show_vote(vid, vstyle)
    End Function
    Function show_maillist()
        show_maillist = ASPX_Admin_SysCode.show_maillist()
    End Function
    Function show_ad(ByRef aid)
        show_ad = ASPX_Admin_SysCode.show_ad(aid)
    End Function
    Function show_topdown(ByRef topid, ByRef parentid, ByRef sid, ByRef n)
        show_topdown = ASPX_Admin_SysCode.show_topdown(topid, parentid, sid, n)
    End Function
    Function show_topshop(ByRef topid, ByRef parentid, ByRef sid, ByRef n, ByRef showwhat, ByRef showid)
        show_topshop = ASPX_Admin_SysCode.show_topshop(topid, parentid, sid, n, showwhat, showid)
    End Function
    Function show_toppic(ByRef topid, ByRef parentid, ByRef sid, ByRef n, ByRef showid)
        show_toppic = ASPX_Admin_SysCode.show_toppic(topid, parentid, sid, n, showid)
    End Function
    Function show_toppro(ByRef topid, ByRef parentid, ByRef sid, ByRef n, ByRef showwhat, ByRef showid)
        show_toppro = ASPX_Admin_SysCode.show_toppro(topid, parentid, sid, n, showwhat, showid)
    End Function
    Function show_proslider(ByRef topid, ByRef parentid, ByRef sid, ByRef n)
        show_proslider = ASPX_Admin_SysCode.show_proslider(topid, parentid, sid, n)
    End Function
    Function show_proimage(ByRef pid, ByRef sid)
        show_proimage = ASPX_Admin_SysCode.show_proimage(pid, sid)
    End Function
    Function show_listinfo(ByRef parentid, ByRef strlen, ByRef timeshow, ByRef ispic, ByRef listpage)
        show_listinfo = ASPX_Admin_SysCode.show_listinfo(parentid, strlen, timeshow, ispic, listpage)
    End Function
    Function show_listjob(ByRef listpage)
        show_listjob = ASPX_Admin_SysCode.show_listjob(listpage)
    End Function
    Function show_applyjob()
        show_applyjob = ASPX_Admin_SysCode.show_applyjob()
    End Function
    Function show_listdown(ByRef parentid, ByRef listpage)
        show_listdown = ASPX_Admin_SysCode.show_listdown(parentid, listpage)
    End Function
    Function GetExtName(ByRef SetName)
        GetExtName = ASPX_Admin_SysCode.GetExtName(SetName)
    End Function
    Function show_listpic(ByRef parentid, ByRef listpage)
        show_listpic = ASPX_Admin_SysCode.show_listpic(parentid, listpage)
    End Function
    Function show_listpro(ByRef parentid, ByRef showwhat, ByRef listpage)
        show_listpro = ASPX_Admin_SysCode.show_listpro(parentid, showwhat, listpage)
    End Function
    Function show_listshop(ByRef parentid, ByRef showwhat, ByRef listpage)
        show_listshop = ASPX_Admin_SysCode.show_listshop(parentid, showwhat, listpage)
    End Function
    Function show_link(ByRef cid, ByRef n, ByRef showid)
        show_link = ASPX_Admin_SysCode.show_link(cid, n, showid)
    End Function
    Function show_skinlist()
        show_skinlist = ASPX_Admin_SysCode.show_skinlist()
    End Function
    Function makefntype(ByRef datestr, ByRef types, ByRef catalogid, ByRef ID)
        makefntype = ASPX_Admin_SysCode.makefntype(datestr, types, catalogid, ID)
    End Function
    Function makefndiy(ByRef fstr, ByRef catalogid)
        makefndiy = ASPX_Admin_SysCode.makefndiy(fstr, catalogid)
    End Function
    Function ReplaceBadChar(ByRef strChar)
        ReplaceBadChar = ASPX_Admin_SysCode.ReplaceBadChar(strChar)
    End Function
    ''' <summary>
    ''' dic is passed ByRef, so if the helper puts a different object in its place, the caller's
    ''' variable holds that object afterwards.
    ''' </summary>
    Function AddToDic(ByRef reg, ByRef Key, ByRef Index, ByRef Sytavex_Net_Str, ByRef dic)
        AddToDic = ASPX_Admin_SysCode.AddToDic(reg, Key, Index, Sytavex_Net_Str, dic)
    End Function
    Function Keyword(ByRef Sytavex_Net_Str)
        Keyword = ASPX_Admin_SysCode.Keyword(Sytavex_Net_Str)
    End Function
    ''' <summary>
    ''' From here on, the template and page-building members forward to the encode object inside
    ''' ASPX_Admin_SysCode, not to ASPX_Admin_SysCode itself. That inner object must exist too, or
    ''' every call throws NullReferenceException.
    ''' </summary>
    Function LoadTemplate(ByRef ParentID, ByRef Types)
        LoadTemplate = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.LoadTemplate(ParentID, Types)
    End Function
    Function CreatHtmlSearch()
        CreatHtmlSearch = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.CreatHtmlSearch()
    End Function
    Function CreatHtmlSitemap()
        CreatHtmlSitemap = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.CreatHtmlSitemap()
    End Function
    Function LoadFName(ByRef ParentID, ByRef Types)
        LoadFName = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.LoadFName(ParentID, Types)
    End Function
    Function LoadTemplateID(ByRef ID, ByRef CatalogID)
        LoadTemplateID = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.LoadTemplateID(ID, CatalogID)
    End Function
    Function LoadAdTemplate(ByRef SID)
        LoadAdTemplate = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.LoadAdTemplate(SID)
    End Function
    Function LoadShowTemplate(ByRef SID)
        LoadShowTemplate = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.LoadShowTemplate(SID)
    End Function
    Function ShowHtml(ByRef cpage)
        ShowHtml = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.ShowHtml(cpage)
    End Function
    ''' <summary>
    ''' This is one of the three generators Sytavex_Net_Page_Init calls once the schema changes are
    ''' done. CreatHtmlSearch and CreatHtmlSitemap above are the other two.
    ''' </summary>
    Function CreatHtmlIndex()
        CreatHtmlIndex = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.CreatHtmlIndex()
    End Function
    Function CreatHtmlIndex2(ByRef CID)
        CreatHtmlIndex2 = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.CreatHtmlIndex2(CID)
    End Function
    Function show_prenextinfo(ByRef parentid, ByRef id)
        show_prenextinfo = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.show_prenextinfo(parentid, id)
    End Function
    Function show_prenextpro(ByRef parentid, ByRef id)
        show_prenextpro = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.show_prenextpro(parentid, id)
    End Function
    ''' <summary>
    ''' makesfntype and the name lookups below live on the encode object, while makefntype and
    ''' makefndiy above live on ASPX_Admin_SysCode. The two groups are on different objects even
    ''' though their names are alike.
    ''' </summary>
    Function makesfntype(ByRef catalogid)
        makesfntype = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.makesfntype(catalogid)
    End Function
    Function GetSFName(ByRef CatalogID)
        GetSFName = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetSFName(CatalogID)
    End Function
    Function GetLFName(ByRef CatalogID)
        GetLFName = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetLFName(CatalogID)
    End Function
    Function GetLinkUrl(ByRef CID)
        GetLinkUrl = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetLinkUrl(CID)
    End Function
    Function GetDFName(ByRef CatalogID)
        GetDFName = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetDFName(CatalogID)
    End Function
    Function GetFolderName(ByRef ID)
        GetFolderName = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetFolderName(ID)
    End Function
    Function GetCatalogName(ByRef ID)
        GetCatalogName = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetCatalogName(ID)
    End Function
    Function GetCatalogName2(ByRef ID)
        GetCatalogName2 = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetCatalogName2(ID)
    End Function
    Function GetSkinLID(ByRef ID, ByRef SysSkinID)
        GetSkinLID = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetSkinLID(ID, SysSkinID)
    End Function
    Function GetSkinCID(ByRef ID, ByRef SysSkinID)
        GetSkinCID = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetSkinCID(ID, SysSkinID)
    End Function
    Function GetSkinSID(ByRef ID, ByRef SysSkinID)
        GetSkinSID = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetSkinSID(ID, SysSkinID)
    End Function
    ''' <summary>
    ''' Arguments a and b pass ByRef, so the encode helper may change the caller's variables.
    ''' </summary>
    Function w(ByRef a, ByRef b)
        w = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.w(a, b)
    End Function

    ''' <summary>
    ''' Each helper is created, given the host object, then initialised, and only then is the next
    ''' one made: connection, admin, function, SysCode. The host is assigned before each helper's
    ''' own init call, so that call already has it. Running this sub again builds fresh helpers and
    ''' drops the previous ones without calling their unload.
    ''' </summary>
    Sub Sytavex_Net_InitIncludeFiles()
        ASPX_Conn = New _Conn()
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Admin = New _Admin_Admin()
        ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Function = New _Admin_Function()
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_SysCode = New _Admin_SysCode()
        ASPX_Admin_SysCode.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_SysCode.Sytavex_Net_InitIncludeFiles()
        ' ASPX_Inc_ConfigSetting is built last, after ASPX_Admin_SysCode, with the same create,
        ' set host, then init steps. The settings properties at the top of the page work only once
        ' this step has run.
        ASPX_Inc_ConfigSetting = New _Inc_ConfigSetting()
        ASPX_Inc_ConfigSetting.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Inc_ConfigSetting.Sytavex_Net_InitIncludeFiles()
    End Sub
    ''' <summary>
    ''' Unload follows the creation order, and each helper's own unload runs before its field is
    ''' cleared. If init never ran, the first line throws NullReferenceException on the Nothing
    ''' field. Once this sub finishes, every forwarding member above throws until init runs again.
    ''' </summary>
    Sub Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing
        ASPX_Admin_SysCode.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_SysCode = Nothing
        ' The settings helper is unloaded last, matching its place at the end of init.
        ASPX_Inc_ConfigSetting.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Inc_ConfigSetting = Nothing
    End Sub
    ''' <summary>
    ''' Handles Me.Load ties this to the page's Load event, so it runs on every request. The form
    ''' view and the upgrade post both go through helper init before the Action check.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This must come before the init call. Init copies Sytavex_Net_Host_Class_Object into each
        ' helper, and the field has no initialiser, so before this line it is Nothing. Moving it
        ' later would hand every helper Nothing as its host.
        Sytavex_Net_Host_Class_Object = Me
        Sytavex_Net_InitIncludeFiles()
        ' Page init runs only after all four helpers exist, so it may use any forwarding member
        ' above. Running it before Sytavex_Net_InitIncludeFiles would make those members throw.
        Sytavex_Net_Page_Init()
    End Sub
    ''' <summary>
    ''' These fields have no declared type, so each holds Object and starts as Nothing. Page_Load
    ''' does not assign any of them before page init runs.
    ''' </summary>
    Public sql, rs, i
    ''' <summary>
    ''' sql and rs are working fields for Sytavex_Net_Page_Init. sql holds the current script
    ''' statement after comment lines are removed, and rs holds each recordset in turn, each one
    ''' closed before rs is given the next.
    ''' </summary>
    Public IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig
    Public DataBaseName, ExtName
    Public SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword
    Public AdminCheckID, AdminCheckUserName, AdminCheckPassWord, AdminCheckIsAdmin, AdminCheckLoginState
    ''' <summary>
    ''' The language fields are untyped as well and start as Nothing. Code reading one before it is
    ''' filled gets Nothing, not an empty string.
    ''' </summary>
    Public SytavexLanguage, LangSkinResult, LangSkinMessage, LangRunSubErr, LangBarMessage, LangSource, LangAuthor, LangPreNextNo, LangInfoPre, LangInfoNext, LangProPre, LangProNext, LangNothing, LangUserName, LangPassword, LangMemberReg, LangSearchHigh, LangSearchLow, LangSearchNumber, LangSelectDefault, LangSelectClass, LangSearchInfo, LangSearchPro, LangSInfoDefault, LangSProDefault, LangSearchErr, LangSearchAdv, LangSAdvIntro, LangSystemErr, LangSystemMsg, LangTrueName, LangGender, LangBirthday, LangIDNum, LangMarry, LangMarryNo, LangMarryYes, LangHeight, LangHeightUnit, LangLocation, LangWorkYear, LangEnLevel, LangNormal, LangGood, LangVeryGood, LangEnClass, LangEnClassRem, LangLanguage, LangPCLevel, LangEduLevel, LangEdu1, LangEdu2, LangEdu3, LangEdu4, LangEdu5, LangEdu6, LangEduIntro, LangWorkIntro, LangSpecial, LangJobFunction, LangSalary, LangSalaryRem, LangAvaliDay, LangAvaliDay1, LangAvaliDay2, LangAvaliDay3, LangAvaliDay4, LangAvaliDay5, LangAvaliDay6, LangSelfIntro, LangMale, LangFemale, LangAge, LangMobile, LangTel, LangEmail, LangQQ, LangMSN, LangIndustry, LangPosition, LangCompany, LangAddress, LangPostCode, LangHttp, LangTitle, LangContent, LangIsMasterShow, LangYes, LangNo, LangReset, LangSubmit, LangVoteSubmit, LangVoteView, LangVoteViewBtn, LangCodeID, LangPrice, LangMPrice, LangDetail, LangOrder, LangSPrice, LangRMB, LangPageFirst, LangPagePrev, LangPageNext, LangPageLast, LangPageTotal, LangPageUnit, LangPageCount, LangJobSalary, LangJobDetail, LangJobName, LangJobNum, LangJobZone, LangJobEnd, LangJobStart, LangJobManage, LangApplyName, LangApply, LangdownNum, LangdownFile, LangProCode, LangClickSelect, LangNavHome, LangMailSubmit, LangMailCancel, LangMailValue, LangVCodeName, LangVCode, LangVCodeTitle, LangFeedProName, LangFeedProNum, LangFeedBoxMsg
    '数据库升级: 按 data/Sytavex.sql 补上数据库缺少的表(连同其初始数据)和字段, 然后重新生成首页、搜索页和网站地图
    Public Sub Sytavex_Net_Page_Init()
        ' The connection, admin and function helpers get their page init first, on the form view
        ' and on the upgrade alike, so whatever they set up is in place before the first query
        ' below. The settings helper and the language object wait until after the schema work.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' The charset fragment comes from _Inc_Const, not from this page's own Charsetutf8
        ' constant. The header is written before the Action check, so both the form view and the
        ' result page start with it.
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Database upgrade</title></head><body><h3>Database upgrade</h3>")
        ' Only the query string is checked, not the HTTP method, so a plain GET of
        ' DBUpdate.aspx?Action=Update runs the upgrade just as the form post does. A missing
        ' Action gives Nothing, which compares as an empty string, so the form is shown. Under the
        ' default Option Compare Binary, a lower-case update also shows the form.
        If Request.QueryString("Action") <> "Update" Then
            Response.Write("<p>Adds the tables and columns of data/Sytavex.sql that the database lacks, then generates the home, search and site-map pages again.</p>")
            ' The form posts back to this page with Action=Update in its URL and carries no
            ' fields, so the query string alone chooses the path. Exit Sub here means the form
            ' view never reaches the settings and language page init or the page generators.
            Response.Write("<form method=""post"" action=""DBUpdate.aspx?Action=Update""><p><input type=""submit"" value=""Upgrade"" /></p></form></body></html>")
            Exit Sub
        End If
        ' tables holds the lower-cased name of every table known so far, whether it already
        ' existed or was created in this run. created holds the names, spelled as in the script,
        ' of the tables this run created. columns counts the columns added. All three start empty
        ' or at zero on each request.
        Dim tables = New Collections.Generic.List(Of String), created = New Collections.Generic.List(Of String), columns = 0
        ' Reading sqlite_master means the connection behind Conn must be an SQLite database. The
        ' list also includes any internal tables SQLite keeps, which matters only if the script
        ' names one of them.
        rs = Conn.Execute("select name from sqlite_master where type='table'")
        Do While Not rs.EOF
            ' Names are lower-cased because SQLite table names are case-insensitive. A script line
            ' CREATE TABLE News then matches an existing table called news.
            tables.Add(LCase(rs("name")))
            rs.MoveNext()
        Loop
        ' The recordset is closed before the loop, which gives rs a new recordset for every column
        ' check.
        rs.Close()
        ' The script is split wherever a semicolon ends a line, with or without a carriage return,
        ' and the split removes that semicolon and the line break. A semicolon followed by more
        ' text on the same line does not split, so each statement must end its line with its
        ' semicolon. The file is read whole on every upgrade, and a missing file throws before any
        ' statement runs.
        For Each stmt In Text.RegularExpressions.Regex.Split(IO.File.ReadAllText(Server.MapPath("~/data/Sytavex.sql")), ";\r?\n")
            ' Whole lines that start with two dashes are dropped together with their newline,
            ' because (?m) lets ^ match at every line start. A dash comment after code on the same
            ' line stays in the statement. The trim then clears surrounding whitespace so the
            ' pattern below can anchor at the keyword.
            sql = Text.RegularExpressions.Regex.Replace(stmt, "(?m)^--.*\n?", "").Trim()
            ' The pattern needs the keyword in upper case with single spaces, then the table name
            ' as word characters. For CREATE TABLE, group 3 takes everything between the
            ' parenthesis after the name and the closing parenthesis at the very end, and
            ' Singleline lets it span lines. For ALTER TABLE News ADD COLUMN Hits INTEGER DEFAULT
            ' 0, group 2 is News and group 4 is Hits INTEGER DEFAULT 0. A quoted or bracketed name
            ' fails to match, and in CREATE TABLE IF NOT EXISTS the word IF is taken as the name.
            Dim m = Text.RegularExpressions.Regex.Match(sql, "^(CREATE TABLE|INSERT INTO|ALTER TABLE) (\w+) ?(?:\((.*)\)$|ADD COLUMN (.*))?", Text.RegularExpressions.RegexOptions.Singleline)
            ' Statements of any other kind, such as index creation, updates or drops, are skipped
            ' and so never run during an upgrade. So are lower-case keywords, and pieces left
            ' empty once the comment lines are removed.
            If Not m.Success Then Continue For
            ' defs collects the column definitions that may need adding. It stays empty unless the
            ' statement is a CREATE TABLE for a table that already exists, or an ALTER TABLE on a
            ' known table.
            Dim table = LCase(m.Groups(2).Value), defs = New Collections.Generic.List(Of String)
            ' A table missing from the database is built by running the script's own CREATE TABLE,
            ' which already carries every column, so no column checks follow for that statement.
            ' Adding the name to tables lets a later ALTER TABLE on the same table in the script
            ' take effect.
            If m.Groups(1).Value = "CREATE TABLE" And Not tables.Contains(table) Then
                Conn.Execute(sql)
                tables.Add(table) : created.Add(m.Groups(2).Value)
            ElseIf m.Groups(1).Value = "INSERT INTO" And created.Contains(m.Groups(2).Value) Then
                Conn.Execute(sql)
            ElseIf m.Groups(1).Value = "CREATE TABLE" Then
                ' The split happens only at commas outside parentheses: the lookahead refuses a
                ' comma that meets a closing parenthesis before any opening one. For ID INTEGER
                ' PRIMARY KEY, Title TEXT, Price DECIMAL(10,2) the pieces are the ID, Title and
                ' Price definitions, and the comma inside (10,2) stays where it is.
                For Each d In Text.RegularExpressions.Regex.Split(m.Groups(3).Value, ",(?![^(]*\))")
                    ' Pieces containing PRIMARY KEY are left out, because SQLite cannot add a
                    ' primary-key column with ALTER TABLE ADD COLUMN. Every other piece is treated
                    ' as a column whose name is its first word.
                    If Not d.Contains("PRIMARY KEY") Then defs.Add(Trim(d))
                Next
            ElseIf m.Groups(1).Value = "ALTER TABLE" And tables.Contains(table) Then
                ' An ALTER TABLE from the script is not run as written. Its column definition goes
                ' through the same existence check, so running the upgrade twice adds the column
                ' only once. If the table is not known, the statement is dropped.
                defs.Add(Trim(m.Groups(4).Value))
            End If
            ' For a table that its own CREATE TABLE just built, defs is empty at that statement,
            ' so this loop does nothing there.
            For Each d In defs
                rs = Conn.Execute("select count(*) as n from pragma_table_info('" & table & "') where lower(name)='" & LCase(Split(d, " ")(0)) & "'")
                ' A count of 0 means the column is absent. The whole definition, with any type and
                ' default, is then appended under the table name as the script spells it.
                If rs("n") = 0 Then
                    Conn.Execute("ALTER TABLE " & m.Groups(2).Value & " ADD COLUMN " & d)
                    ' Only columns actually added are counted, and that total is what the summary
                    ' reports.
                    columns = columns + 1
                End If
                ' Closing inside the loop releases each count before the next pass gives rs a new
                ' recordset.
                rs.Close()
            Next
        Next
        ' The settings helper and the language object get their page init only on the upgrade path
        ' and only after the schema loop, so any table or column they read already exists by then.
        ' ASPX_Admin_SysCode itself gets no page init call here, only its language object does.
        ASPX_Inc_ConfigSetting.Sytavex_Net_Page_Init()
        ASPX_Admin_SysCode.ASPX_Inc_Language.Sytavex_Net_Page_Init()
        ' The three generators run after those two inits. No transaction wraps the work above, so
        ' if a generator or an earlier statement throws, the tables and columns already added stay
        ' in the database and the summary below is not written.
        CreatHtmlIndex()
        CreatHtmlSearch()
        CreatHtmlSitemap()
        ' IIf evaluates both branches, which does no harm here because Join over an empty array
        ' gives an empty string. With News and Vote created and three columns added, the line
        ' reads Tables added: 2 (News, Vote). Columns added: 3. The listed names are spelled as in
        ' the script.
        Response.Write("<p>Tables added: " & created.Count & IIf(created.Count > 0, " (" & Join(created.ToArray(), ", ") & ")", "") & ". Columns added: " & columns & ".</p><p>The home, search and site-map pages were generated again.</p></body></html>")
    End Sub

End Class
