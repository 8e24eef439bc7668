' Handles an admin request that adds, edits or deletes a poll and then rebuilds that poll's script
' file. Page_Load makes the page its own host, builds the Conn, Admin_Admin, Admin_Function and
' SysCode modules, and then runs Sytavex_Net_Page_Init, which does the database work. Apart from
' the Shared constants, almost every member simply forwards to a field or routine of one of those
' modules. Some forward through a nested module such as ASPX_Inc_MD5 or ASPX_Admin_SysCodeEncode,
' so they only work while the modules are loaded. The save path binds form values to ?
' placeholders through ADODB.Command, rewrites the poll's option rows, and writes the output of
' show_vote into /vote/ID.js as a single document.write call.
Partial Public Class _Admin_VoteUpdate
    Inherits System.Web.UI.Page
#Region "общад╪ямм"
    ''' <summary>
    ''' Fields declared without an As clause are Object and late-bound. They are Public, so any code
    ''' holding this page through Sytavex_Net_Host_Class_Object can read and write them. This page
    ''' owns the shared modules for the current request and forwards their members under its own
    ''' names.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object, sql, rs, i, sql1, rs1, sql2, rs2
    ''' <summary>
    ''' None of the configuration and admin-check slots on this line are assigned anywhere in this
    ''' class, so any value they hold comes from code that reaches the page as its host.
    ''' </summary>
    Public IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig, DataBaseName, ExtName, SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword, AdminCheckID, AdminCheckUserName, AdminCheckPassWord, AdminCheckIsAdmin, AdminCheckLoginState
    ''' <summary>
    ''' The Lang* slots on this and the following lines are likewise never written in this class;
    ''' they are Object and start as Nothing until something outside this class fills them.
    ''' </summary>
    Public SytavexLanguage, LangSkinResult, LangSkinMessage, LangRunSubErr, LangBarMessage, LangSource, LangAuthor, LangPreNextNo, LangInfoPre, LangInfoNext, LangProPre, LangProNext, LangNothing, LangUserName, LangPassword
    Public LangMemberReg, LangSearchHigh, LangSearchLow, LangSearchNumber, LangSelectDefault, LangSelectClass, LangSearchInfo, LangSearchPro, LangSInfoDefault, LangSProDefault, LangSearchErr, LangSearchAdv, LangSAdvIntro, LangSystemErr, LangSystemMsg
    Public LangTrueName, LangGender, LangBirthday, LangIDNum, LangMarry, LangMarryNo, LangMarryYes, LangHeight, LangHeightUnit, LangLocation, LangWorkYear, LangEnLevel, LangNormal, LangGood, LangVeryGood, LangEnClass, LangEnClassRem
    Public LangLanguage, LangPCLevel, LangEduLevel, LangEdu1, LangEdu2, LangEdu3, LangEdu4, LangEdu5, LangEdu6, LangEduIntro, LangWorkIntro, LangSpecial, LangJobFunction, LangSalary, LangSalaryRem, LangAvaliDay, LangAvaliDay1, LangAvaliDay2, LangAvaliDay3, LangAvaliDay4, LangAvaliDay5, LangAvaliDay6, LangSelfIntro, LangMale, LangFemale, LangAge
    Public LangMobile, LangTel, LangEmail, LangQQ, LangMSN, LangIndustry, LangPosition, LangCompany, LangAddress, LangPostCode, LangHttp, LangTitle, LangContent, LangIsMasterShow
    Public LangYes, LangNo, LangReset, LangSubmit, LangVoteSubmit, LangVoteView, LangVoteViewBtn
    Public LangCodeID, LangPrice, LangMPrice, LangDetail, LangOrder, LangSPrice, LangRMB
    Public LangPageFirst, LangPagePrev, LangPageNext, LangPageLast, LangPageTotal, LangPageUnit, LangPageCount
    Public LangJobSalary, LangJobDetail, LangJobName, LangJobNum, LangJobZone, LangJobEnd, LangJobStart, LangJobManage, LangApplyName, LangApply, LangdownNum, LangdownFile, LangProCode, LangClickSelect
    Public LangNavHome, LangMailSubmit, LangMailCancel, LangMailValue
    Public LangVCodeName, LangVCode, LangVCodeTitle, LangFeedProName, LangFeedProNum, LangFeedBoxMsg
    ''' <summary>
    ''' The module references below are Nothing until Sytavex_Net_InitIncludeFiles runs, and again
    ''' after Sytavex_Net_UnloadIncludeFiles. Every forwarding member depends on them.
    ''' </summary>
    Public ASPX_Conn As _Conn
#Region "Include FilesиооМ"
    Public ASPX_Admin_Admin As _Admin_Admin

    Public ASPX_Admin_Function As _Admin_Function
    Public ASPX_Admin_SysCode As _Admin_SysCode


#Region "Include Files Init"
    ''' <summary>
    ''' Creates the four modules in a fixed order: Conn, Admin_Admin, Admin_Function, SysCode. For
    ''' each one, the host reference is assigned before that module's own
    ''' Sytavex_Net_InitIncludeFiles is called, so the host is already in place while that init runs.
    ''' Calling this method a second time replaces the modules without unloading the earlier
    ''' instances.
    ''' </summary>
    Sub Sytavex_Net_InitIncludeFiles()
        ASPX_Conn = New _Conn
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Admin = New _Admin_Admin
        ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Function = New _Admin_Function
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_SysCode = New _Admin_SysCode
        ASPX_Admin_SysCode.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_SysCode.Sytavex_Net_InitIncludeFiles()

    End Sub
#End Region
#Region "Include Files Unload"
    ''' <summary>
    ''' Sytavex_Net_InitIncludeFiles must have run first; otherwise the first call here dereferences
    ''' Nothing and throws. Modules are unloaded in the same order they were created. Each reference
    ''' is cleared only after its own unload call returns.
    ''' </summary>
    Sub Sytavex_Net_UnloadIncludeFiles()

        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ' Clearing the reference means a later wrapper call throws NullReferenceException instead
        ' of acting on a module that has already been unloaded. This holds until
        ' Sytavex_Net_InitIncludeFiles runs again.
        ASPX_Conn = Nothing
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing
        ASPX_Admin_SysCode.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_SysCode = Nothing

    End Sub
#End Region
#End Region
#End Region
#Region "Include Files Вс© begin"

    ''' <summary>
    ''' Conn, ConnStr and DB hold no state of their own: each read and write goes straight to the
    ''' field on ASPX_Conn, so a value set here is the same one the Conn module sees. The run helper
    ''' in Sytavex_Net_Page_Init reads Conn through this property as its ActiveConnection.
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
    ''' CloseConn and CloseRs pass back whatever the Conn module returns; with no As clause their
    ''' return type is Object.
    ''' </summary>
    Public Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn()
    End Function

    Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs()
    End Function

    ''' <summary>
    ''' The CE_* members through BASE_64_CHARACTERS are Shared and fixed here. They touch no module,
    ''' so unlike the rest of this region they work before Sytavex_Net_InitIncludeFiles and without a
    ''' page instance, as _Admin_VoteUpdate.CE_Conn.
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
    ''' BITS_TO_A_WORD (32) equals BITS_TO_A_BYTE (8) times BYTES_TO_A_WORD (4), but the three
    ''' values are fixed separately, so changing one does not change the others.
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

    Public Shared ReadOnly Property BASE_64_CHARACTERS()
        Get
            BASE_64_CHARACTERS = ""
        End Get
    End Property

    ''' <summary>
    ''' InstalledObjects and o forward to fields of ASPX_Admin_Function and share that module's
    ''' lifetime.
    ''' </summary>
    Public Property InstalledObjects()
        Get
            InstalledObjects = ASPX_Admin_Function.InstalledObjects
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.InstalledObjects = value
        End Set
    End Property

    Public Property o()
        Get
            o = ASPX_Admin_Function.o
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.o = value
        End Set
    End Property

    ''' <summary>
    ''' m_lOnBits and m_l2Power reach two levels down, into the ASPX_Inc_MD5 module held by
    ''' ASPX_Admin_Function. They throw NullReferenceException if either reference in that chain is
    ''' Nothing at the time of the call.
    ''' </summary>
    Public Property m_lOnBits()
        Get
            m_lOnBits = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property

    Public Property m_l2Power()
        Get
            m_l2Power = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property

    ''' <summary>
    ''' server_v1 through CSB_NoSqlHack_i forward to ASPX_Inc_NoHack inside ASPX_Admin_Function;
    ''' writing them here changes that module's state for the rest of the request.
    ''' </summary>
    Public Property server_v1()
        Get
            server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
        End Set
    End Property

    Public Property server_v2()
        Get
            server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
        End Set
    End Property

    Public Property CSB_NoSqlHack_AllStr()
        Get
            CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
        End Set
    End Property

    Public Property CSB_NoSqlHack_Str()
        Get
            CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
        End Set
    End Property

    Public Property CSB_NoSqlHack_ComeUrlGet()
        Get
            CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
        End Set
    End Property

    Public Property CSB_NoSqlHack_ComeUrlPost()
        Get
            CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
        End Set
    End Property

    Public Property CSB_NoSqlHack_Get()
        Get
            CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
        End Set
    End Property

    Public Property CSB_NoSqlHack_Post()
        Get
            CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
        End Set
    End Property

    Public Property CSB_NoSqlHack_i()
        Get
            CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the Shared, fixed BASE_64_CHARACTERS above, sBASE_64_CHARACTERS belongs to each
    ''' instance and is stored in ASPX_Inc_Base64, so the two are separate values and setting this
    ''' one leaves the other unchanged.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS()
        Get
            sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property

''' <summary>
''' The message wrappers take ByRef parameters and pass them straight on, so any change the module
''' makes to an argument reaches the caller's variable. A literal argument, such as the messages in
''' Sytavex_Net_Page_Init, is passed as a temporary and stays unchanged for the caller.
''' </summary>
Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
    ASPX_Admin_Function.ReturnMsgBox(message, gourl)
End Sub

Public Sub ReturnNoBox(ByRef gourl)
    ASPX_Admin_Function.ReturnNoBox(gourl)
End Sub

Public Sub ReturnHtmlInfo(ByRef title, ByRef info, ByRef gourl)
    ASPX_Admin_Function.ReturnHtmlInfo(title, info, gourl)
End Sub

Public Sub ReturnHtmlInfo2(ByRef title, ByRef info)
    ASPX_Admin_Function.ReturnHtmlInfo2(title, info)
End Sub

Public Sub ReturnErrMessage(ByRef title, ByRef info)
    ASPX_Admin_Function.ReturnErrMessage(title, info)
End Sub

''' <summary>
''' md5_FF through md5_II are Subs whose parameters are all ByRef, so any result they hand back
''' through an argument travels through this wrapper into the caller's variable.
''' </summary>
Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
    ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
End Sub

Public Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
    ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
End Sub

Public Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
    ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
End Sub

Public Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
    ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
End Sub

''' <summary>
''' CheckSytavexDomain and SytavexDomainFree take no arguments and return Object, passing on the
''' module's result unchanged.
''' </summary>
Public Function CheckSytavexDomain()
    CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain()
End Function

Public Function SytavexDomainFree()
    SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree()
End Function

Public Function CheckFile(ByRef FilePath) As Object
    CheckFile = ASPX_Admin_Function.CheckFile(FilePath)
End Function

Public Function ReadText(ByRef Fileurl, ByRef Charset) As Object
    ReadText = ASPX_Admin_Function.ReadText(Fileurl, Charset)
End Function

Public Function IsObjInstalled(ByRef strClassString) As Object
    IsObjInstalled = ASPX_Admin_Function.IsObjInstalled(strClassString)
End Function

Public Function CreateDir(ByRef sPATH As Object)
    CreateDir = ASPX_Admin_Function.CreateDir(sPATH)
End Function

Public Function CreateFolder(ByRef sPATH As Object)
    CreateFolder = ASPX_Admin_Function.CreateFolder(sPATH)
End Function

''' <summary>
''' Sytavex_Net_Page_Init calls this on Del with the site path /vote/ID.js, which is the same path
''' it writes through w on Add and Edit.
''' </summary>
Public Function DelFile(ByRef fPath As Object) As Object
    DelFile = ASPX_Admin_Function.DelFile(fPath)
End Function

Public Function rannumkey(ByRef digits As Object) As Object
    rannumkey = ASPX_Admin_Function.rannumkey(digits)
End Function

Public Function FormatDate(ByRef sTime, ByRef Types) As Object
    FormatDate = ASPX_Admin_Function.FormatDate(sTime, Types)
End Function

Public Function gotTopic(ByRef Sytavex_Net_Str, ByRef strlen) As Object
    gotTopic = ASPX_Admin_Function.gotTopic(Sytavex_Net_Str, strlen)
End Function
Public Function getFileInfo(ByRef FileName) As Object
    getFileInfo = ASPX_Admin_Function.getFileInfo(FileName)
End Function

Public Function getPathList(ByRef pathName) As Object
    getPathList = ASPX_Admin_Function.getPathList(pathName)
End Function

Public Function getFileIcons(ByRef Sytavex_Net_Str) As Object
    getFileIcons = ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
End Function

Public Function GetTotalSize(ByRef GetLocal, ByRef Sytavex_Net_GetType) As Object
    GetTotalSize = ASPX_Admin_Function.GetTotalSize(GetLocal, Sytavex_Net_GetType)
End Function

Public Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType) As Object
    DateToStr = ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
End Function

Public Function randomStr(ByRef intLength) As Object
    randomStr = ASPX_Admin_Function.randomStr(intLength)
End Function

Public Function CopyFiles(ByRef TempSource, ByRef TempEnd) As Object
    CopyFiles = ASPX_Admin_Function.CopyFiles(TempSource, TempEnd)
End Function

Public Function DeleteFiles(ByRef FilePath) As Object
    DeleteFiles = ASPX_Admin_Function.DeleteFiles(FilePath)
End Function

Public Function FileExist(ByRef FilePath) As Object
    FileExist = ASPX_Admin_Function.FileExist(FilePath)
End Function

Public Function DisI(ByRef b) As Object
    DisI = ASPX_Admin_Function.DisI(b)
End Function

''' <summary>
''' RD and Path take their argument ByVal, so unlike their ByRef neighbours the module cannot change
''' the caller's variable through them.
''' </summary>
Public Function RD(ByVal sPath) As Object
    RD = ASPX_Admin_Function.RD(sPath)
End Function

Public Function Path(ByVal sPath) As Object
    Path = ASPX_Admin_Function.Path(sPath)
End Function

Public Function bc(ByRef t, ByRef s) As Object
    bc = ASPX_Admin_Function.bc(t, s)
End Function


Public Function getcode() As Object
    getcode = ASPX_Admin_Function.getcode()
End Function

Public Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content) As Object
    SendMyMail = ASPX_Admin_Function.SendMyMail(mailsend, tomail, title, content)
End Function

Public Function PermitLevelIF(ByRef levelstr) As Object
    PermitLevelIF = ASPX_Admin_Function.PermitLevelIF(levelstr)
End Function

Public Function LoadHtmlStr(ByRef sPath) As Object
    LoadHtmlStr = ASPX_Admin_Function.LoadHtmlStr(sPath)
End Function

Public Function ReadFile(ByRef filePath, ByRef CharSet) As Object
    ReadFile = ASPX_Admin_Function.ReadFile(filePath, CharSet)
End Function

Public Function showcount(ByRef datatable, ByRef wherestr) As Object
    showcount = ASPX_Admin_Function.showcount(datatable, wherestr)
End Function

Public Function GetContent(ByRef Sytavex_Net_Str, ByRef start, ByRef last, ByRef n) As Object
    GetContent = ASPX_Admin_Function.GetContent(Sytavex_Net_Str, start, last, n)
End Function

Public Function addzero(ByRef ID) As Object
    addzero = ASPX_Admin_Function.addzero(ID)
End Function

Public Function CheckShowTimes(ByRef TheChar, ByRef TheString) As Object
    CheckShowTimes = ASPX_Admin_Function.CheckShowTimes(TheChar, TheString)
End Function

Public Function CopyFolders(ByRef fromfile, ByRef tofile) As Object
    CopyFolders = ASPX_Admin_Function.CopyFolders(fromfile, tofile)
End Function

Public Function SetArchiveBit(ByRef filepath) As Object
    SetArchiveBit = ASPX_Admin_Function.SetArchiveBit(filepath)
End Function

''' <summary>
''' The bit helpers, the md5_F to md5_I functions, ConvertToWordArray, WordToHex and MD5 resolve
''' ASPX_Inc_MD5 through ASPX_Admin_Function on every call, so they always use whatever instance
''' that field holds at the moment.
''' </summary>
Public Function LShift(ByRef lValue, ByRef iShiftBits) As Object
    LShift = ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
End Function

Public Function RShift(ByRef lValue, ByRef iShiftBits) As Object
    RShift = ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
End Function

Public Function RotateLeft(ByRef lValue, ByRef iShiftBits) As Object
    RotateLeft = ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
End Function

Public Function AddUnsigned(ByRef lX, ByRef lY) As Object
    AddUnsigned = ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
End Function

Public Function md5_F(ByRef x, ByRef y, ByRef z) As Object
    md5_F = ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x, y, z)
End Function

Public Function md5_G(ByRef x, ByRef y, ByRef z) As Object
    md5_G = ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x, y, z)
End Function

Public Function md5_H(ByRef x, ByRef y, ByRef z) As Object
    md5_H = ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x, y, z)
End Function

Public Function md5_I(ByRef x, ByRef y, ByRef z) As Object
    md5_I = ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x, y, z)
End Function

Public Function ConvertToWordArray(ByRef sMessage) As Object
    ConvertToWordArray = ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
End Function

Public Function WordToHex(ByRef lValue) As Object
    WordToHex = ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
End Function

Public Function MD5(ByRef sMessage, ByRef stype) As Object
    MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
End Function

''' <summary>
''' The helpers from InStrCheck to cutStr resolve to ASPX_Inc_Function inside ASPX_Admin_Function.
''' InStrCheck through TitleSignIcon take their arguments ByVal, while DiffDay through cutStr take
''' them ByRef.
''' </summary>
Public Function InStrCheck(ByVal cValue, ByVal iValue) As Object
    InStrCheck = ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
End Function

Public Function CheckRadio(ByVal sValue, ByVal cValue) As Object
    CheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
End Function

Public Function MCheckRadio(ByVal sValue, ByVal cValue) As Object
    MCheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
End Function

Public Function CheckSelect(ByVal sValue, ByVal cValue) As Object
    CheckSelect = ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
End Function

Public Function CheckNull(ByVal sValue, ByVal cValue) As Object
    CheckNull = ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
End Function

Public Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue) As Object
    CheckIsNo = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
End Function

Public Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue) As Object
    CheckIsValue = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
End Function

Public Function TitleSignIcon(ByVal tValue) As Object
    TitleSignIcon = ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
End Function

Public Function DiffDay(ByRef sTime As Object) As Object
    DiffDay = ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
End Function

Public Function IsNewIcon(ByRef sTime As Object, ByRef sShow As Object, ByRef sDay As Object) As Object
    IsNewIcon = ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
End Function

Public Function MyState(ByRef s As Object) As Object
    MyState = ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
End Function

Public Function FilterBadWord(ByRef c As Object, ByRef b As Object) As Object
    FilterBadWord = ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c, b)
End Function

Public Function StopBadWord(ByRef c As Object, ByRef b As Object) As Object
    StopBadWord = ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c, b)
End Function

Public Function StopReg(ByRef c As Object, ByRef b As Object) As Object
    StopReg = ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c, b)
End Function

Public Function htmlencode2(ByRef Sytavex_Net_Str) As Object
    htmlencode2 = ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
End Function

Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen) As Object
    cutStr = ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
End Function

''' <summary>
''' Base64Encode through strUnicode2Ansi take their argument ByVal, and only strAnsi2Unicode takes
''' it ByRef, so that one is the only member of this group that can change the caller's variable.
''' </summary>
Public Function Base64Encode(ByVal asContents) As Object
    Base64Encode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
End Function

Public Function Base64Decode(ByVal asContents) As Object
    Base64Decode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
End Function

Public Function strUnicodeLen(ByVal asContents) As Object
    strUnicodeLen = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
End Function

Public Function strUnicode2Ansi(ByVal asContents) As Object
    strUnicode2Ansi = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
End Function

Public Function strAnsi2Unicode(ByRef asContents) As Object
    strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
End Function

#End Region
#Region "Include FilesзжЗћДЎЖЈвх"
    ''' <summary>
    ''' runsub goes to ASPX_Admin_SysCode itself, while SytavexLangText reaches the language module
    ''' nested inside it.
    ''' </summary>
    Public Sub runsub(ByRef label, ByRef pagelabel)
        ASPX_Admin_SysCode.runsub(label, pagelabel)
    End Sub
    ''' <summary>
    ''' With no access modifier, a property in a class is Public, so SytavexLangText is as reachable
    ''' as the other forwarders.
    ''' </summary>
    Property SytavexLangText()
        Get
            SytavexLangText = ASPX_Admin_SysCode.ASPX_Inc_Language.SytavexLangText
        End Get
        Set(value)
            ASPX_Admin_SysCode.ASPX_Inc_Language.SytavexLangText = value
        End Set
    End Property

#End Region
#Region "Include Files Sub"
    ''' <summary>
    ''' The template loaders and CreatHtml generators call ASPX_Admin_SysCode directly and return
    ''' its result unchanged, so they need only that module to be loaded.
    ''' </summary>
    Public Function LoadIndexTemplate() As Object
        LoadIndexTemplate = ASPX_Admin_SysCode.LoadIndexTemplate()
    End Function
    Public Function LoadSearchTemplate() As Object
        LoadSearchTemplate = ASPX_Admin_SysCode.LoadSearchTemplate()
    End Function
    Public Function LoadSitemapTemplate() As Object
        LoadSitemapTemplate = ASPX_Admin_SysCode.LoadSitemapTemplate()
    End Function
    Public Function CreatHtmlCS(ByRef CID) As Object
        CreatHtmlCS = ASPX_Admin_SysCode.CreatHtmlCS(CID)
    End Function
    Public Function CreatHtmlS(ByRef ID) As Object
        CreatHtmlS = ASPX_Admin_SysCode.CreatHtmlS(ID)
    End Function

    Public Function CreatHtmlC(ByRef ID) As Object
        CreatHtmlC = ASPX_Admin_SysCode.CreatHtmlC(ID)
    End Function

    Public Function CreatHtmlDownC(ByRef ID) As Object
        CreatHtmlDownC = ASPX_Admin_SysCode.CreatHtmlDownC(ID)
    End Function
    Public Function CreatHtmlProC(ByRef ID) As Object
        CreatHtmlProC = ASPX_Admin_SysCode.CreatHtmlProC(ID)
    End Function

    Public Function CreatHtmlShopC(ByRef ID) As Object
        CreatHtmlShopC = ASPX_Admin_SysCode.CreatHtmlShopC(ID)
    End Function

    Public Function CreatHtmlJobC(ByRef ID) As Object
        CreatHtmlJobC = ASPX_Admin_SysCode.CreatHtmlJobC(ID)
    End Function
    ''' <summary>
    ''' CreatHtmlL is the one list generator here that takes a table and a page size along with the
    ''' parent ID.
    ''' </summary>
    Public Function CreatHtmlL(ByRef ParentID, ByRef DataTable, ByRef PerPage) As Object
        CreatHtmlL = ASPX_Admin_SysCode.CreatHtmlL(ParentID, DataTable, PerPage)
    End Function

    Public Function CreatHtmlPC(ByRef ID) As Object
        CreatHtmlPC = ASPX_Admin_SysCode.CreatHtmlPC(ID)
    End Function
    Public Function CreatHtmlJobL() As Object
        CreatHtmlJobL = ASPX_Admin_SysCode.CreatHtmlJobL()
    End Function

    Public Function CreatHtmlDownL(ByRef ParentID) As Object
        CreatHtmlDownL = ASPX_Admin_SysCode.CreatHtmlDownL(ParentID)
    End Function

    Public Function CreatHtmlPicL(ByRef ParentID) As Object
        CreatHtmlPicL = ASPX_Admin_SysCode.CreatHtmlPicL(ParentID)
    End Function
    Public Function CreatHtmlProL(ByRef ParentID) As Object
        CreatHtmlProL = ASPX_Admin_SysCode.CreatHtmlProL(ParentID)
    End Function

    Public Function CreatHtmlShopL(ByRef ParentID) As Object
        CreatHtmlShopL = ASPX_Admin_SysCode.CreatHtmlShopL(ParentID)
    End Function

    Public Function show_nav(ByRef menuid) As Object
        show_nav = ASPX_Admin_SysCode.show_nav(menuid)
    End Function

    Public Function show_sitemap() As Object
        show_sitemap = ASPX_Admin_SysCode.show_sitemap()
    End Function

    Public Function show_extclass(ByRef classid) As Object
        show_extclass = ASPX_Admin_SysCode.show_extclass(classid)
    End Function

    Public Function show_loginbox(ByRef styleid) As Object
        show_loginbox = ASPX_Admin_SysCode.show_loginbox(styleid)
    End Function

    Public Function show_search(ByRef styleid, ByRef pid) As Object
        show_search = ASPX_Admin_SysCode.show_search(styleid, pid)
    End Function

    Public Function show_subnav(ByRef topid, ByRef curid, ByRef rnum) As Object
        show_subnav = ASPX_Admin_SysCode.show_subnav(topid, curid, rnum)
    End Function
    Public Function show_productclass(ByRef topid, ByRef styleid, ByRef rnum) As Object
        show_productclass = ASPX_Admin_SysCode.show_productclass(topid, styleid, rnum)
    End Function

    Public Function show_text(ByRef contentid) As Object
        show_text = ASPX_Admin_SysCode.show_text(contentid)
    End Function

    Public Function show_feedback(ByRef id, ByRef linkurl) As Object
        show_feedback = ASPX_Admin_SysCode.show_feedback(id, linkurl)
    End Function

    Public Function showstarsign(ByRef fillstr, ByRef curfillstr) As Object
        showstarsign = ASPX_Admin_SysCode.showstarsign(fillstr, curfillstr)
    End Function

    Public Function show_topinfo(ByRef topid, ByRef parentid, ByRef sid, ByRef n, ByRef strlen, ByRef timeshow, ByRef ispic, ByRef showid) As Object
        show_topinfo = ASPX_Admin_SysCode.show_topinfo(topid, parentid, sid, n, strlen, timeshow, ispic, showid)
    End Function
    Public Function show_topjob(ByRef n, ByRef timeshow) As Object
        show_topjob = ASPX_Admin_SysCode.show_topjob(n, timeshow)
    End Function
    ''' <summary>
    ''' Sytavex_Net_Page_Init calls this with the saved poll's ID and style 0, and embeds the
    ''' returned text in the poll's script file.
    ''' </summary>
    Public Function show_vote(ByRef vid, ByRef vstyle) As Object
        show_vote = ASPX_Admin_SysCode.show_vote(vid, vstyle)
    End Function

    Public Function show_maillist() As Object
        show_maillist = ASPX_Admin_SysCode.show_maillist()
    End Function

    Public Function show_ad(ByRef aid) As Object
        show_ad = ASPX_Admin_SysCode.show_ad(aid)
    End Function

    Public Function show_topdown(ByRef topid, ByRef parentid, ByRef sid, ByRef n) As Object
        show_topdown = ASPX_Admin_SysCode.show_topdown(topid, parentid, sid, n)
    End Function

    Public Function show_topshop(ByRef topid, ByRef parentid, ByRef sid, ByRef n, ByRef showwhat, ByRef showid) As Object
        show_topshop = ASPX_Admin_SysCode.show_topshop(topid, parentid, sid, n, showwhat, showid)
    End Function
    Public Function show_toppic(ByRef topid, ByRef parentid, ByRef sid, ByRef n, ByRef showid) As Object
        show_toppic = ASPX_Admin_SysCode.show_toppic(topid, parentid, sid, n, showid)
    End Function
    Public Function show_toppro(ByRef topid, ByRef parentid, ByRef sid, ByRef n, ByRef showwhat, ByRef showid) As Object
        show_toppro = ASPX_Admin_SysCode.show_toppro(topid, parentid, sid, n, showwhat, showid)
    End Function
    Public Function show_proslider(ByRef topid, ByRef parentid, ByRef sid, ByRef n) As Object
        show_proslider = ASPX_Admin_SysCode.show_proslider(topid, parentid, sid, n)
    End Function

    Public Function show_proimage(ByRef pid, ByRef sid) As Object
        show_proimage = ASPX_Admin_SysCode.show_proimage(pid, sid)
    End Function

    Public Function show_listinfo(ByRef parentid, ByRef strlen, ByRef timeshow, ByRef ispic, ByRef listpage) As Object
        show_listinfo = ASPX_Admin_SysCode.show_listinfo(parentid, strlen, timeshow, ispic, listpage)
    End Function

    Public Function show_listjob(ByRef listpage) As Object
        show_listjob = ASPX_Admin_SysCode.show_listjob(listpage)
    End Function

    Public Function show_applyjob() As Object
        show_applyjob = ASPX_Admin_SysCode.show_applyjob()
    End Function

    Public Function show_listdown(ByRef parentid, ByRef listpage) As Object
        show_listdown = ASPX_Admin_SysCode.show_listdown(parentid, listpage)
    End Function

    Public Function GetExtName(ByRef SetName) As Object
        GetExtName = ASPX_Admin_SysCode.GetExtName(SetName)
    End Function

    Public Function show_listpic(ByRef parentid, ByRef listpage) As Object
        show_listpic = ASPX_Admin_SysCode.show_listpic(parentid, listpage)
    End Function

    Public Function show_listpro(ByRef parentid, ByRef showwhat, ByRef listpage) As Object
        show_listpro = ASPX_Admin_SysCode.show_listpro(parentid, showwhat, listpage)
    End Function

    Public Function show_listshop(ByRef parentid, ByRef showwhat, ByRef listpage) As Object
        show_listshop = ASPX_Admin_SysCode.show_listshop(parentid, showwhat, listpage)
    End Function

    Public Function show_link(ByRef cid, ByRef n, ByRef showid) As Object
        show_link = ASPX_Admin_SysCode.show_link(cid, n, showid)
    End Function

    Public Function show_skinlist() As Object
        show_skinlist = ASPX_Admin_SysCode.show_skinlist()
    End Function

    ''' <summary>
    ''' makefntype and makefndiy pass a catalog ID through to SysCode along with their format
    ''' arguments.
    ''' </summary>
    Public Function makefntype(ByRef datestr, ByRef types, ByRef catalogid, ByRef ID) As Object
        makefntype = ASPX_Admin_SysCode.makefntype(datestr, types, catalogid, ID)
    End Function

    Public Function makefndiy(ByRef fstr, ByRef catalogid) As Object
        makefndiy = ASPX_Admin_SysCode.makefndiy(fstr, catalogid)
    End Function

    Public Function ReplaceBadChar(ByRef strChar) As Object
        ReplaceBadChar = ASPX_Admin_SysCode.ReplaceBadChar(strChar)
    End Function
    Public Function AddToDic(ByRef reg, ByRef Key, ByRef Index, ByRef Sytavex_Net_Str, ByRef dic) As Object
        AddToDic = ASPX_Admin_SysCode.AddToDic(reg, Key, Index, Sytavex_Net_Str, dic)
    End Function
    Public Function Keyword(ByRef Sytavex_Net_Str) As Object
        Keyword = ASPX_Admin_SysCode.Keyword(Sytavex_Net_Str)
    End Function

    ''' <summary>
    ''' From LoadTemplate to w, the calls go one level deeper, into ASPX_Admin_SysCodeEncode held by
    ''' ASPX_Admin_SysCode, so they need that nested module as well as SysCode itself.
    ''' </summary>
    Public Function LoadTemplate(ByRef ParentID, ByRef Types) As Object
        LoadTemplate = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.LoadTemplate(ParentID, Types)
    End Function
    Public Function CreatHtmlSearch() As Object
        CreatHtmlSearch = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.CreatHtmlSearch()
    End Function

    Public Function CreatHtmlSitemap() As Object
        CreatHtmlSitemap = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.CreatHtmlSitemap()
    End Function

    Public Function LoadFName(ByRef ParentID, ByRef Types) As Object
        LoadFName = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.LoadFName(ParentID, Types)
    End Function

    Public Function LoadTemplateID(ByRef ID, ByRef CatalogID) As Object
        LoadTemplateID = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.LoadTemplateID(ID, CatalogID)
    End Function

    Public Function LoadAdTemplate(ByRef SID) As Object
        LoadAdTemplate = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.LoadAdTemplate(SID)
    End Function

    Public Function LoadShowTemplate(ByRef SID) As Object
        LoadShowTemplate = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.LoadShowTemplate(SID)
    End Function

    Public Function ShowHtml(ByRef cpage) As Object
        ShowHtml = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.ShowHtml(cpage)
    End Function

    Public Function CreatHtmlIndex() As Object
        CreatHtmlIndex = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.CreatHtmlIndex()
    End Function

    Public Function CreatHtmlIndex2(ByRef CID) As Object
        CreatHtmlIndex2 = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.CreatHtmlIndex2(CID)
    End Function

    Public Function show_prenextinfo(ByRef parentid, ByRef id) As Object
        show_prenextinfo = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.show_prenextinfo(parentid, id)
    End Function

    Public Function show_prenextpro(ByRef parentid, ByRef id) As Object
        show_prenextpro = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.show_prenextpro(parentid, id)
    End Function

    Public Function makesfntype(ByRef catalogid) As Object
        makesfntype = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.makesfntype(catalogid)
    End Function

    Public Function GetSFName(ByRef CatalogID) As Object
        GetSFName = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetSFName(CatalogID)
    End Function

    Public Function GetLFName(ByRef CatalogID) As Object
        GetLFName = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetLFName(CatalogID)
    End Function
    Public Function GetLinkUrl(ByRef CID) As Object
        GetLinkUrl = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetLinkUrl(CID)
    End Function

    Public Function GetDFName(ByRef CatalogID) As Object
        GetDFName = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetDFName(CatalogID)
    End Function

    Public Function GetFolderName(ByRef ID) As Object
        GetFolderName = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetFolderName(ID)
    End Function

    Public Function GetCatalogName(ByRef ID) As Object
        GetCatalogName = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetCatalogName(ID)
    End Function

    Public Function GetCatalogName2(ByRef ID) As Object
        GetCatalogName2 = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetCatalogName2(ID)
    End Function

    Public Function GetSkinLID(ByRef ID, ByRef SysSkinID) As Object
        GetSkinLID = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetSkinLID(ID, SysSkinID)
    End Function

    Public Function GetSkinCID(ByRef ID, ByRef SysSkinID) As Object
        GetSkinCID = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetSkinCID(ID, SysSkinID)
    End Function

    Public Function GetSkinSID(ByRef ID, ByRef SysSkinID) As Object
        GetSkinSID = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetSkinSID(ID, SysSkinID)
    End Function

    ''' <summary>
    ''' Sytavex_Net_Page_Init calls w with the path /vote/ID.js as a and the document.write script
    ''' text as b.
    ''' </summary>
    Public Function w(ByRef a, ByRef b) As Object
        w = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.w(a, b)
    End Function

#End Region

    '保存投票: Action=Add/Edit(问题不能为空, 至少两个选项; 修改时选项留空即删除, NewItem1..5 为新选项)/Del(连同选项与脚本); 保存后经生成器的 show_vote 把投票表单写成 /vote/ID.js, 页面以 <script src> 引用
    Public Sub Sytavex_Net_Page_Init()
        ' Module page inits run in the same order in which the modules were created, and all three
        ' run before any database call below, which goes through Conn on ASPX_Conn.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' The concatenation turns the query value into a String, so a missing Action compares as
        ' unequal to every action name instead of being Nothing. names collects the form keys of
        ' options to keep or add, in their final display order; drop collects the IDs of existing
        ' options whose text was left blank.
        Dim Action = Request.QueryString("Action") & "", names As New List(Of String), drop As New List(Of Object)
        ' k is left untyped because it serves both as an Integer counter for the NewItem and names
        ' loops and as the element variable over drop.
        Dim k
        ' run builds a fresh ADODB.Command on Conn for each statement and appends one parameter
        ' per array element. The i-th value therefore fills the i-th ? in text, and the array
        ' order must match the placeholder order.
        Dim run = Function(text As String, values As Object())
                      Dim cmd = CreateObject("ADODB.Command")
                      cmd.ActiveConnection = Conn
                      cmd.CommandText = text
                      For Each value In values
                          ' Every parameter is added as adVarChar (200), input (1), size 255,
                          ' under the same name; ? placeholders bind by position, so the shared
                          ' name does not matter.
                          cmd.Parameters.Append(cmd.CreateParameter("v", 200, 1, 255, value))
                      Next
                      ' The select that reads the existing options is the only call in this method
                      ' that uses the returned recordset.
                      Return cmd.Execute()
                  End Function
        ' Val keeps only a leading number, so a missing or non-numeric ID becomes 0 and 15x
        ' becomes 15. On Edit and Del this is the poll that every statement targets; on Add it is
        ' replaced by the new row's ID after the insert.
        i = Val(Request.QueryString("ID"))
        ' Add and Edit share one path and differ only in the SQL text, the extra ID parameter and
        ' the read-back of the new ID.
        If Action = "Add" Or Action = "Edit" Then
            ' The message is triggered only by a Title that is absent or contains only whitespace;
            ' surrounding spaces on a real title are stripped again when it is bound.
            If Trim(Request.Form("Title")) = "" Then ReturnMsgBox("The question must not be empty.", "")
            ' Existing options are read in display order, OrderID first and then ID to break ties,
            ' and this fixes their positions ahead of any new options in names. Each kept option's
            ' text comes from the form key ItemName followed by its row ID.
            rs1 = run("select ID from Sytavex_VoteItem where VoteID=? order by OrderID,ID", {i})
            ' rs1 is reused here and again for the max(ID) read, and it is closed before each
            ' reuse.
            Do While Not rs1.EOF
                ' Example: rows 7, 8 and 9 with ItemName8 left blank give names = ItemName7,
                ' ItemName9 and drop = 8.
                If Trim(Request.Form("ItemName" & rs1("ID"))) <> "" Then names.Add("ItemName" & rs1("ID")) Else drop.Add(rs1("ID"))
                rs1.MoveNext()
            Loop
            rs1.Close()
            ' Up to five new options are accepted, taken from NewItem1 to NewItem5 in that order.
            ' Blank ones are skipped, and new options always come after the kept existing ones.
            For k = 1 To 5
                If Trim(Request.Form("NewItem" & k)) <> "" Then names.Add("NewItem" & k)
            Next
            ' The count covers kept and new options together. Editing a three-option poll by
            ' blanking two and adding none gives 1 and is refused, while blanking all three and
            ' filling NewItem1 and NewItem2 gives 2 and passes.
            If names.Count < 2 Then ReturnMsgBox("A poll needs at least two options.", "")
            ' Both statements list the same five columns in the same order, so one values list
            ' serves either one. Only the update has a sixth ? for the ID, and only the insert
            ' stamps AddTime with the database's Now().
            sql = IIf(Action = "Add", "insert into Sytavex_Vote (Title,VoteType,TimeInterval,IntervalType,IsShow,AddTime) values (?,?,?,?,?,Now())", "update Sytavex_Vote set Title=?,VoteType=?,TimeInterval=?,IntervalType=?,IsShow=? where ID=?")
            ' Form values are normalised before binding. VoteType and IsShow become 1 only for the
            ' exact string 1 and 0 otherwise. TimeInterval goes through Val, so 12h gives 12 and a
            ' blank gives 0. IntervalType is d only for d and h for anything else, including a
            ' missing field.
            Dim values As New List(Of Object) From {Trim(Request.Form("Title")), IIf(Request.Form("VoteType") = "1", 1, 0), Val(Request.Form("TimeInterval")), IIf(Request.Form("IntervalType") = "d", "d", "h"), IIf(Request.Form("IsShow") = "1", 1, 0)}
            ' The ID is appended last because it fills the final ? in the update's where clause.
            If Action = "Edit" Then values.Add(i)
            run(sql, values.ToArray())
            If Action = "Add" Then
                ' The new poll's ID is taken as the largest ID in the table after the insert. It
                ' then becomes the VoteID of every new option and the name of the script file.
                rs1 = Conn.Execute("select max(ID) from Sytavex_Vote")
                i = rs1(0)
                rs1.Close()
            End If
            ' Blank options are deleted before the remaining rows are numbered, so the OrderID
            ' values written below form a dense sequence starting at 0 over the options that
            ' remain.
            For Each k In drop
                run("delete from Sytavex_VoteItem where ID=?", {k})
            Next
            ' The loop index is written as OrderID, so the display order becomes exactly the order
            ' of names. Continuing the example with NewItem2 filled, ItemName7 gets 0, ItemName9
            ' gets 1, and a new row from NewItem2 gets 2.
            For k = 0 To names.Count - 1
                If names(k).StartsWith("ItemName") Then
                    ' Mid from position 9 skips the eight letters of ItemName, so the key
                    ' ItemName12 yields the row ID 12, which then fills the where clause.
                    run("update Sytavex_VoteItem set ItemName=?,OrderID=? where ID=?", {Trim(Request.Form(names(k))), k, Mid(names(k), 9)})
                Else
                    ' New options start with a VoteNum of 0 and are tied to the poll through
                    ' VoteID = i, which on Add is the ID just read back.
                    run("insert into Sytavex_VoteItem (ItemName,OrderID,VoteID,VoteNum) values (?,?,?,0)", {Trim(Request.Form(names(k))), k, i})
                End If
            Next
        ElseIf Action = "Del" Then
            ' Option rows are removed before their poll row, and the poll's script file is deleted
            ' last, using the same ID.
            run("delete from Sytavex_VoteItem where VoteID=?", {i})
            run("delete from Sytavex_Vote where ID=?", {i})
            DelFile("/vote/" & i & ".js")
        Else
            ' Any other Action value, including a missing one, gets this message with Vote.aspx as
            ' the target.
            ReturnMsgBox("Unknown action.", "Vote.aspx")
        End If
        ' Del skips regeneration because its script file was just deleted; Add and Edit rebuild
        ' the file from the rows they have just written.
        If Action <> "Del" Then
            ' The language module under SysCode gets its page init only here, just before
            ' show_vote renders, whereas the other three modules were initialised at the start of
            ' this method.
            ASPX_Admin_SysCode.ASPX_Inc_Language.Sytavex_Net_Page_Init()
            ' JavaScriptStringEncode escapes quotes, backslashes and line breaks in show_vote's
            ' markup so they cannot end the string literal early. The file then holds one
            ' document.write statement that emits the form wherever the script tag sits.
            w("/vote/" & i & ".js", "document.write(""" & HttpUtility.JavaScriptStringEncode(show_vote(i, 0)) & """);")
        End If
        ' Every path that reaches this line reports success and points back to Vote.aspx.
        ReturnMsgBox("Saved.", "Vote.aspx")
    End Sub
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The host must be set to Me before Sytavex_Net_InitIncludeFiles runs, because that method
        ' copies this field into every module it creates. If it were set after, each module would
        ' receive Nothing as its host.
        Sytavex_Net_Host_Class_Object = Me
        ' This must finish before Sytavex_Net_Page_Init and before any forwarding member below is
        ' used. Until it runs, ASPX_Conn, ASPX_Admin_Admin, ASPX_Admin_Function and
        ' ASPX_Admin_SysCode are Nothing, so every wrapper in this class would throw
        ' NullReferenceException.
        Sytavex_Net_InitIncludeFiles()
        ' Runs the poll save with the host and modules already in place, which the two steps above
        ' guarantee.
        Sytavex_Net_Page_Init()
    End Sub

End Class
