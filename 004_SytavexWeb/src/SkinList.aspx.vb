' Serves an admin page that lists skins with their templates. When the query string names an
' action, it first sets the active skin or deletes a skin or template. Page_Load stores the page
' as the host object, builds the connection, admin and function helpers through
' Sytavex_Net_InitIncludeFiles, then runs Sytavex_Net_Page_Init. Most members only forward to
' those helpers or to their MD5, NoHack and Base64 parts, so they work only between the init and
' unload calls. Page_Init runs an action's parameterized ADODB commands, then writes HTML from one
' skin query plus one template query per skin row.
Partial Public Class _Admin_SkinList
    Inherits System.Web.UI.Page

''' <summary>
''' Conn, ConnStr and DB keep nothing on the page. Every read and write goes straight to ASPX_Conn,
''' so they throw NullReferenceException before Sytavex_Net_InitIncludeFiles has run or after
''' Sytavex_Net_UnloadIncludeFiles.
''' </summary>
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
''' Returns whatever the connection helper's CloseConn returns, so like Conn it needs ASPX_Conn
''' assigned first; CloseRs below works the same way.
''' </summary>
Public Function CloseConn()
CloseConn = ASPX_Conn.CloseConn
End function
Public Function CloseRs()
CloseRs = ASPX_Conn.CloseRs
End function
    ''' <summary>
    ''' Shared read-only values: each Get returns the same literal on every call, and reading them
    ''' needs no page instance or helper.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn
        Get
            Return "PRIRONOCMS260"
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS
        Get
            Return "www.prirono.com"
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO
        Get
            Return "54321"
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP
        Get
            Return "admin@prirono.com"
        End Get
    End Property
    Public Shared ReadOnly Property Charsetutf8
        Get
            Return "utf-8"
        End Get
    End Property
    ''' <summary>
    ''' Typed As Object, so callers get a boxed Integer; BITS_TO_A_WORD's 32 equals BITS_TO_A_BYTE
    ''' times BYTES_TO_A_WORD, 8 × 4.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_BYTE() As Object
        Get
            BITS_TO_A_BYTE = 8
        End Get
    End Property
    Public Shared ReadOnly Property BYTES_TO_A_WORD() As Object
        Get
            BYTES_TO_A_WORD = 4
        End Get
    End Property
    Public Shared ReadOnly Property BITS_TO_A_WORD() As Object
        Get
            BITS_TO_A_WORD = 32
        End Get
    End Property
    ''' <summary>
    ''' A fixed shared string, separate from sBASE_64_CHARACTERS, which reads and writes the Base64
    ''' helper's field instead.
    ''' </summary>
    Public Shared ReadOnly Property BASE_64_CHARACTERS() As Object
        Get
            BASE_64_CHARACTERS = "qwertyuiopasdfghjklzxcvbnm1234567890/+_="
        End Get
    End Property
''' <summary>
''' The Set uses the implicit value parameter; reads and writes land on ASPX_Admin_Function, so both
''' throw NullReferenceException while that field is Nothing.
''' </summary>
Public Property InstalledObjects As Object
    Get
        InstalledObjects = ASPX_Admin_Function.InstalledObjects
    End Get
    Set
        ASPX_Admin_Function.InstalledObjects = value
    End Set
End Property
    Public Property o() As Object
        Get
            o = ASPX_Admin_Function.o
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.o = value
        End Set
    End Property
    ''' <summary>
    ''' Reaches one level deeper, through ASPX_Admin_Function into its ASPX_Inc_MD5 member, so both
    ''' must be non-null; the value lives on that helper, not on the page.
    ''' </summary>
    Public Property m_lOnBits() As Object
        Get
            m_lOnBits = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property
    Public Property m_l2Power() As Object
        Get
            m_l2Power = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property
    ''' <summary>
    ''' server_v1 through CSB_NoSqlHack_i all forward to ASPX_Inc_NoHack in the same way, so a value
    ''' set here is what that helper itself then sees.
    ''' </summary>
    Public Property server_v1() As Object
        Get
            server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
        End Set
    End Property
    Public Property server_v2() As Object
        Get
            server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_AllStr() As Object
        Get
            CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Str() As Object
        Get
            CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlGet() As Object
        Get
            CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlPost() As Object
        Get
            CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Get() As Object
        Get
            CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Post() As Object
        Get
            CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_i() As Object
        Get
            CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
        End Set
    End Property
    ''' <summary>
    ''' Unlike the shared BASE_64_CHARACTERS above, this forwards to the Base64 helper, so setting
    ''' it changes that helper's state.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS() As Object
        Get
            sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property
    ''' <summary>
    ''' Parameters are ByRef and passed straight through, so any change the helper makes to message
    ''' or gourl shows up in the caller's variables.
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
    ''' The four MD5 round steps pass all seven arguments ByRef, so whatever the helper writes back
    ''' into a, or into any other argument, reaches the caller directly.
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
    ''' From here to the end of the forwards, each function returns its helper's result unchanged,
    ''' assigned through the function name, and adds no checks of its own.
    ''' </summary>
    Public Function CheckSytavexDomain()
        CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain
    End Function
    Public Function SytavexDomainFree()
        SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree
    End Function
    Public Function CheckFile(ByRef FilePath)
        CheckFile = ASPX_Admin_Function.CheckFile(FilePath)
    End Function
    Public Function ReadText(ByRef Fileurl, ByRef Charset)
        ReadText = ASPX_Admin_Function.ReadText(Fileurl, Charset)
    End Function
    Public Function IsObjInstalled(ByRef strClassString)
        IsObjInstalled = ASPX_Admin_Function.IsObjInstalled(strClassString)
    End Function
    Public Function CreateDir(ByRef sPATH)
        CreateDir = ASPX_Admin_Function.CreateDir(sPATH)
    End Function
    Public Function CreateFolder(ByRef sPATH)
        CreateFolder = ASPX_Admin_Function.CreateFolder(sPATH)
    End Function
    Public Function DelFile(ByRef fPath)
        DelFile = ASPX_Admin_Function.DelFile(fPath)
    End Function
    Public Function rannumkey(ByRef digits)
        rannumkey = ASPX_Admin_Function.rannumkey(digits)
    End Function
    Public Function FormatDate(ByRef sTime, ByRef Types)
        FormatDate = ASPX_Admin_Function.FormatDate(sTime, Types)
    End Function
    Public Function gotTopic(ByRef Sytavex_Net_Str, ByRef strlen)
        gotTopic = ASPX_Admin_Function.gotTopic(Sytavex_Net_Str, strlen)
    End Function
    Public Function getFileInfo(ByRef FileName)
        getFileInfo = ASPX_Admin_Function.getFileInfo(FileName)
    End Function
    Public Function getPathList(ByRef pathName)
        getPathList = ASPX_Admin_Function.getPathList(pathName)
    End Function
    Public Function getFileIcons(ByRef Sytavex_Net_Str)
        getFileIcons = ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
    End Function
    Public Function GetTotalSize(ByRef GetLocal, ByRef Sytavex_Net_GetType)
        GetTotalSize = ASPX_Admin_Function.GetTotalSize(GetLocal, Sytavex_Net_GetType)
    End Function
    Public Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
        DateToStr = ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function
    Public Function randomStr(ByRef intLength)
        randomStr = ASPX_Admin_Function.randomStr(intLength)
    End Function
    Public Function CopyFiles(ByRef TempSource, ByRef TempEnd)
        CopyFiles = ASPX_Admin_Function.CopyFiles(TempSource, TempEnd)
    End Function
    Public Function DeleteFiles(ByRef FilePath)
        DeleteFiles = ASPX_Admin_Function.DeleteFiles(FilePath)
    End Function
    Public Function FileExist(ByRef FilePath)
        FileExist = ASPX_Admin_Function.FileExist(FilePath)
    End Function
    Public Function DisI(ByRef b)
        DisI = ASPX_Admin_Function.DisI(b)
    End Function
    ''' <summary>
    ''' RD and Path omit ByRef, so VB.NET passes sPath ByVal and the helper cannot change the
    ''' caller's variable.
    ''' </summary>
    Public Function RD(sPath)
        RD = ASPX_Admin_Function.RD(sPath)
    End Function
    Public Function Path(sPath)
        Path = ASPX_Admin_Function.Path(sPath)
    End Function
    Public Function bc(ByRef t, ByRef s)
        bc = ASPX_Admin_Function.bc(t, s)
    End Function
    Public Function getcode()
        getcode = ASPX_Admin_Function.getcode()
    End Function
    Public Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
        SendMyMail = ASPX_Admin_Function.SendMyMail(mailsend, tomail, title, content)
    End Function
    Public Function PermitLevelIF(ByRef levelstr)
        PermitLevelIF = ASPX_Admin_Function.PermitLevelIF(levelstr)
    End Function
    Public Function LoadHtmlStr(ByRef sPath)
        LoadHtmlStr = ASPX_Admin_Function.LoadHtmlStr(sPath)
    End Function
    Public Function ReadFile(ByRef filePath, ByRef CharSet)
        ReadFile = ASPX_Admin_Function.ReadFile(filePath, CharSet)
    End Function
    Public Function showcount(ByRef datatable, ByRef wherestr)
        showcount = ASPX_Admin_Function.showcount(datatable, wherestr)
    End Function
    Public Function GetContent(ByRef Sytavex_Net_Str, ByRef start, ByRef last, ByRef n)
        GetContent = ASPX_Admin_Function.GetContent(Sytavex_Net_Str, start, last, n)
    End Function
    Public Function addzero(ByRef ID)
        addzero = ASPX_Admin_Function.addzero(ID)
    End Function
    Public Function CheckShowTimes(ByRef TheChar, ByRef TheString)
        CheckShowTimes = ASPX_Admin_Function.CheckShowTimes(TheChar, TheString)
    End Function
    Public Function CopyFolders(ByRef fromfile, ByRef tofile)
        CopyFolders = ASPX_Admin_Function.CopyFolders(fromfile, tofile)
    End Function
    Public Function SetArchiveBit(ByRef filepath)
        SetArchiveBit = ASPX_Admin_Function.SetArchiveBit(filepath)
    End Function
    Public Function ReplaceBadChar(ByRef strChar)
        ReplaceBadChar = ASPX_Admin_Function.ReplaceBadChar(strChar)
    End Function
    Public Function LShift(ByRef lValue, ByRef iShiftBits)
        LShift = ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
    End Function
    Public Function RShift(ByRef lValue, ByRef iShiftBits)
        RShift = ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
    End Function
    Public Function RotateLeft(ByRef lValue, ByRef iShiftBits)
        RotateLeft = ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
    End Function
    Public Function AddUnsigned(ByRef lX, ByRef lY)
        AddUnsigned = ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function
    Public Function md5_F(ByRef x, ByRef y, ByRef z)
        md5_F = ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x, y, z)
    End Function
    Public Function md5_G(ByRef x, ByRef y, ByRef z)
        md5_G = ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x, y, z)
    End Function
    Public Function md5_H(ByRef x, ByRef y, ByRef z)
        md5_H = ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x, y, z)
    End Function
    Public Function md5_I(ByRef x, ByRef y, ByRef z)
        md5_I = ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x, y, z)
    End Function
    Public Function ConvertToWordArray(ByRef sMessage)
        ConvertToWordArray = ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    Public Function WordToHex(ByRef lValue)
        WordToHex = ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function
    Public Function MD5(ByRef sMessage, ByRef stype)
        MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function
    ''' <summary>
    ''' These ASPX_Inc_Function forwards take explicit ByVal parameters, so unlike the ByRef
    ''' forwards above, the caller's values cannot be altered by the helper.
    ''' </summary>
    Public Function InStrCheck(ByVal cValue, ByVal iValue)
        InStrCheck = ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function
    Public Function CheckRadio(ByVal sValue, ByVal cValue)
        CheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function
    Public Function MCheckRadio(ByVal sValue, ByVal cValue)
        MCheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function
    Public Function CheckSelect(ByVal sValue, ByVal cValue)
        CheckSelect = ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function
    Public Function CheckNull(ByVal sValue, ByVal cValue)
        CheckNull = ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function
    Public Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue)
        CheckIsNo = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function
    Public Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue)
        CheckIsValue = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function
    Public Function TitleSignIcon(ByVal tValue)
        TitleSignIcon = ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function
    Public Function DiffDay(ByRef sTime)
        DiffDay = ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function
    Public Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
        IsNewIcon = ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function
    Public Function MyState(ByRef s)
        MyState = ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
    End Function
    Public Function FilterBadWord(ByRef c, ByRef b)
        FilterBadWord = ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c, b)
    End Function
    Public Function StopBadWord(ByRef c, ByRef b)
        StopBadWord = ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c, b)
    End Function
    Public Function StopReg(ByRef c, ByRef b)
        StopReg = ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c, b)
    End Function
    Public Function htmlencode2(ByRef Sytavex_Net_Str)
        htmlencode2 = ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function
    Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        cutStr = ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function
    Public Function Base64Encode(ByVal asContents)
        Base64Encode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
    End Function
    Public Function Base64Decode(ByVal asContents)
        Base64Decode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
    End Function
    Public Function strUnicodeLen(ByVal asContents)
        strUnicodeLen = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
    End Function
    Public Function strUnicode2Ansi(ByVal asContents)
        strUnicode2Ansi = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
    End Function
    Public Function strAnsi2Unicode(ByRef asContents)
        strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function
''' <summary>
''' Holds the page itself once Page_Load runs; Sytavex_Net_InitIncludeFiles copies this reference
''' into each helper, so it must be set before that call.
''' </summary>
Public Sytavex_Net_Host_Class_Object
''' <summary>
''' Untyped Object fields used as scratch by Sytavex_Net_Page_Init: i is the action ID, iii and j
''' are the current skin ID and template kind, rs and rs_c are the skin and template recordsets, and
''' sqlcon is the chosen action SQL.
''' </summary>
Public sql,rs,iii,i,rs_c,j,ParentID,sqlcon,SkinID
Public IsSqlDataBase,HttpUrl,SytavexCopyRight,SytavexXMLConfig,DataBaseName,ExtName,SqlLocalName,SqlDatabaseName,SqlUsername,SqlPassword,AdminCheckID,AdminCheckUserName,AdminCheckPassWord,AdminCheckIsAdmin,AdminCheckLoginState
''' <summary>
''' Each helper is created and given the host object before its own Sytavex_Net_InitIncludeFiles
''' call, so that call already sees the page. The connection helper is set up first, then the admin
''' helper, then the function helper.
''' </summary>
Public Sub Sytavex_Net_InitIncludeFiles()
ASPX_Conn = new _Conn
 ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
 ASPX_Conn.Sytavex_Net_InitIncludeFiles()
ASPX_Admin_Admin = new _Admin_Admin
ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
 ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
ASPX_Admin_Function = new _Admin_Function
ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
 ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
End Sub
Public Sub Sytavex_Net_UnloadIncludeFiles()
 ' Each helper is unloaded before its field is cleared, in creation order; a second call throws
 ' because the fields are already Nothing.
 ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
ASPX_Conn = Nothing
 ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
ASPX_Admin_Admin = Nothing
 ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
ASPX_Admin_Function = Nothing
End Sub
''' <summary>
''' All three are Nothing until Sytavex_Net_InitIncludeFiles assigns them, and again after
''' Sytavex_Net_UnloadIncludeFiles.
''' </summary>
Public ASPX_Conn as _Conn,ASPX_Admin_Admin as _Admin_Admin,ASPX_Admin_Function as _Admin_Function

Protected Sub Page_Load(Byval Sender As Object , ByVal e As EventArgs) Handles Me.Load
' Must come first, because Sytavex_Net_InitIncludeFiles hands this reference to every helper.
Sytavex_Net_Host_Class_Object = Me
 Sytavex_Net_InitIncludeFiles()
 ' Runs only after the helpers exist, since Page_Init calls into all three.
 Sytavex_Net_Page_Init()
End Sub
'皮肤与模板: 列出每套皮肤(Sytavex_Skin)及其各类页面模板(Sytavex_SkinClass, ParentID 为页面类型); SkinID= 只列这套皮肤, ParentID= 只列这类模板
'Action=Use&ID= 设为当前皮肤(下次生成时使用), Action=DelSkin&ID= 删除皮肤及其模板(当前皮肤不能删), Action=Del&ID= 删除模板
Public Sub Sytavex_Net_Page_Init()
 ' Each helper's own page setup runs in creation order, before this page reads the query string or
 ' the database.
 ASPX_Conn.Sytavex_Net_Page_Init()
 ASPX_Admin_Admin.Sytavex_Net_Page_Init()
 ASPX_Admin_Function.Sytavex_Net_Page_Init()
 ' Index 0 is blank so that a template's ParentID from 1 to 12 indexes its label directly; for
 ' example, ParentID 2 reads "Article page".
 Dim kinds = New String() {"", "Article list", "Article page", "Single page", "Picture list", "Product list", "Product page", "Shop list", "Shop page", "Download list", "Download page", "Job list", "Job page"}
 Dim Action = Request.QueryString("Action"), cmd
 ' Val reads leading digits and yields 0 for a missing or non-numeric value, so ID=12abc gives 12
 ' and no ID gives 0; CInt then rounds fractions, so 3.7 becomes 4.
 i = CInt(Val(Request.QueryString("ID")))
 ' Any Action other than these three leaves sqlcon unset, so the block below is skipped and the
 ' page only lists.
 Select Case Action
  ' Use has one placeholder and sets SysSkinID to ID on every Sytavex_Setting row; DelSkin holds
  ' two statements, split later on ";", that delete the templates first and then the skin row.
  Case "Use" : sqlcon = "update Sytavex_Setting set SysSkinID=?"
  Case "DelSkin" : sqlcon = "delete from Sytavex_SkinClass where SkinID=?;delete from Sytavex_Skin where ID=?"
  Case "Del" : sqlcon = "delete from Sytavex_SkinClass where ID=?"
 End Select
 If sqlcon <> "" Then
  ' Reads the active skin ID for every action, though only DelSkin compares it; for DelSkin with
  ' ID 5 while SysSkinID is 5, ReturnMsgBox is called before any delete statement is reached.
  rs = Conn.Execute("select SysSkinID from Sytavex_Setting")
  If Action = "DelSkin" And CInt(rs("SysSkinID")) = i Then ReturnMsgBox("The active skin cannot be deleted.", "SkinList.aspx")
  rs.Close()
  ' Each statement becomes its own Command with exactly one input parameter, so every "?" in a
  ' statement stands for ID; CreateParameter's 3, 1 and 4 are adInteger, adParamInput and a 4-byte
  ' size.
  For Each s In Split(sqlcon, ";")
   cmd = CreateObject("ADODB.Command")
   cmd.ActiveConnection = Conn
   cmd.CommandText = s
   cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, i))
   cmd.Execute()
  Next
  ' IIf picks the message: Use reports the skin in use, while DelSkin and Del both report
  ' deletion; either way the return URL is this page with no query string.
  ReturnMsgBox(IIf(Action = "Use", "The skin is now in use.", "Deleted."), "SkinList.aspx")
 End If
 ' Parsed the same way as ID, so a missing or non-numeric value gives 0, which the queries below
 ' treat as no filter.
 SkinID = CInt(Val(Request.QueryString("SkinID")))
 ParentID = CInt(Val(Request.QueryString("ParentID")))
 Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Skins and templates</title></head><body><p><a href=""SkinClassAdd.aspx"">Add skin</a></p>")
 cmd = CreateObject("ADODB.Command")
 cmd.ActiveConnection = Conn
 ' ADODB binds parameters by position, so SkinID is appended twice, once per "?". With SkinID 3
 ' only skin 3 is listed; with 0 the second test is true and every skin is listed. Joining
 ' Sytavex_Setting makes Active 1 for the row whose ID equals SysSkinID.
 cmd.CommandText = "select s.ID,s.SkinName,iif(s.ID=t.SysSkinID,1,0) as Active from Sytavex_Skin s,Sytavex_Setting t where s.ID=? or ?=0 order by s.ID"
 cmd.Parameters.Append(cmd.CreateParameter("skin", 3, 1, 4, SkinID))
 cmd.Parameters.Append(cmd.CreateParameter("all", 3, 1, 4, SkinID))
 rs = cmd.Execute()
 Do While Not rs.EOF
  iii = rs("ID")
  Response.Write("<h3>" & iii & ": " & Server.HtmlEncode(rs("SkinName") & "") & IIf(rs("Active") = 1, " (in use)", "") & "</h3><p><a href=""SkinClassEdit.aspx?ID=" & iii & """>Edit skin</a>")
  ' The Use and Delete links appear only for inactive skins, so the active skin offers neither
  ' here; "&amp;" keeps the href valid HTML.
  If rs("Active") = 0 Then Response.Write(" | <a href=""SkinList.aspx?Action=Use&amp;ID=" & iii & """>Use this skin</a> | <a href=""SkinList.aspx?Action=DelSkin&amp;ID=" & iii & """ onclick=""return confirm('Delete this skin?')"">Delete skin</a>")
  Response.Write(" | <a href=""SkinAdd.aspx?SkinID=" & iii & """>Add template</a></p><table border=""1""><tr><th>ID</th><th>Kind</th><th>Name</th><th>File name</th><th>Order</th><th></th></tr>")
  ' A fresh Command is built per skin because the previous one already holds its parameters; the
  ' result goes into rs_c so that rs keeps its place in the skin loop.
  cmd = CreateObject("ADODB.Command")
  cmd.ActiveConnection = Conn
  ' Three positional parameters: the skin ID, then ParentID twice for "ParentID=? or ?=0".
  ' ParentID=2 lists only that kind and 0 lists all, ordered by kind, then Orders, then ID.
  cmd.CommandText = "select ID,ParentID,SkinName,FName,Orders from Sytavex_SkinClass where SkinID=? and (ParentID=? or ?=0) order by ParentID,Orders,ID"
  cmd.Parameters.Append(cmd.CreateParameter("skin", 3, 1, 4, iii))
  cmd.Parameters.Append(cmd.CreateParameter("kind", 3, 1, 4, ParentID))
  cmd.Parameters.Append(cmd.CreateParameter("all", 3, 1, 4, ParentID))
  rs_c = cmd.Execute()
  Do While Not rs_c.EOF
   ' CInt requires the row's ParentID to be non-null; the integer then picks the label from kinds.
   j = CInt(rs_c("ParentID"))
   ' Names and file names are HTML-encoded after "& """ turns a Null field into an empty string;
   ' the numeric ID and Orders are written as they come.
   Response.Write("<tr><td>" & rs_c("ID") & "</td><td>" & IIf(j >= 1 And j <= 12, kinds(j), j) & "</td><td>" & Server.HtmlEncode(rs_c("SkinName") & "") & "</td><td>" & Server.HtmlEncode(rs_c("FName") & "") & "</td><td>" & rs_c("Orders"))
   Response.Write("</td><td><a href=""SkinEdit.aspx?ID=" & rs_c("ID") & """>Edit</a> <a href=""SkinList.aspx?Action=Del&amp;ID=" & rs_c("ID") & """ onclick=""return confirm('Delete this template?')"">Delete</a></td></tr>")
   rs_c.MoveNext()
  Loop
  ' Closed per skin so the next skin's template query starts with a new recordset.
  rs_c.Close()
  Response.Write("</table>")
  rs.MoveNext()
 Loop
 ' Closed after the last skin row, once every template table has been written.
 rs.Close()
 Response.Write("</body></html>")
End Sub

End Class
