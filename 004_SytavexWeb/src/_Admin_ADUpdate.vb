' Handles an admin request that adds, edits or deletes a row in the Sytavex_AD table, then reports
' back through a message box that points to ADItem.aspx. Page_Load makes the page its own host
' object, builds the connection, admin and function helpers, and then runs Sytavex_Net_Page_Init.
' That method first lets each helper do its own page init, then reads the query string and form.
' Most other members are pass-through properties and methods that forward to those helpers or to
' objects nested inside ASPX_Admin_Function, so none of them can be used before the helpers exist.
' The write goes through one ADODB command on the shared connection, using positional parameters.
Partial Public Class _Admin_ADUpdate
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Set to the page itself in Page_Load and copied into every helper, so the helpers can reach
    ''' this page's members. It has no declared type, so it is Object and late-bound.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    ''' <summary>
    ''' These fields have no declared type, so each is Object. The variable i holds the ad number
    ''' read from the query string in Sytavex_Net_Page_Init, and it is the value bound to the id
    ''' parameter.
    ''' </summary>
    Public sql,rs,i,sql1,rs1,sql2,rs2
    Public IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig
    Public DataBaseName, ExtName, SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword
    Public AdminCheckID, AdminCheckUserName, AdminCheckPassWord, AdminCheckIsAdmin, AdminCheckLoginState
    ''' <summary>
    ''' Each helper stays Nothing until Sytavex_Net_InitIncludeFiles runs and goes back to Nothing
    ''' after the unload call, so every forwarding member below fails outside that window.
    ''' </summary>
    Public ASPX_Conn as _Conn
    Public ASPX_Admin_Admin as _Admin_Admin
    Public ASPX_Admin_Function as _Admin_Function

    ''' <summary>
    ''' The constructor does no setup; the host object and helpers are only created once Page_Load
    ''' runs.
    ''' </summary>
    Public Sub New()
    End Sub
    
    ''' <summary>
    ''' Each helper gets the host object before its own Sytavex_Net_InitIncludeFiles call runs, so
    ''' anything that init does through the host reaches this page. ASPX_Conn is set up first, then
    ''' ASPX_Admin_Admin, then ASPX_Admin_Function.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()
        ASPX_Conn = New _Conn()
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Admin = New _Admin_Admin()
        ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Function = New _Admin_Function()
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
    End Sub
    ''' <summary>
    ''' Each helper is released and then set to Nothing. This only works once after
    ''' Sytavex_Net_InitIncludeFiles. A second call, or a call before init, dereferences Nothing and
    ''' throws.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ' The helpers are released in the same order they were built: connection, admin, then
        ' function.
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing
    End Sub
    ''' <summary>
    ''' These values are shared and fixed, so they can be read without an instance and without any
    ''' helper being set up.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn
        Get
            return "x1c54c69cb435"
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS
        Get
            return "x29ae9c8bcfc8"
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO
        Get
            return "x0a00ffa36c6"
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP
        Get
            return "x37d9d37cd5ca"
        End Get
    End Property
    
	''' <summary>
	''' Assigning to the property name inside Get sets its return value, so this behaves the same as
	''' a Return statement.
	''' </summary>
	Public Shared ReadOnly Property Charsetutf8
		Get
			Charsetutf8="x4e8b4e2023cd"
		End Get
	End Property
    ''' <summary>
    ''' The word constants agree with each other: 8 bits per byte times 4 bytes per word gives the
    ''' 32 in BITS_TO_A_WORD.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_BYTE
        Get
            return 8
        End Get
    End Property
    Public Shared ReadOnly Property BYTES_TO_A_WORD
        Get
            return 4
        End Get
    End Property
    Public Shared ReadOnly Property BITS_TO_A_WORD
        Get
            return 32
        End Get
    End Property
    ''' <summary>
    ''' Like Charsetutf8, the value comes back through assignment to the property name. It is
    ''' separate from sBASE_64_CHARACTERS, which reads the Base64 helper's own field.
    ''' </summary>
    Public Shared ReadOnly Property BASE_64_CHARACTERS
        Get
            BASE_64_CHARACTERS="x3bd05e87b874"
        End Get
    End Property
    
    ''' <summary>
    ''' Reads and writes go straight to ASPX_Admin_Function, so the page keeps no copy of its own. A
    ''' value set here is what that helper sees, and a change made inside the helper shows up on the
    ''' next read.
    ''' </summary>
    Public Property InstalledObjects
        Get
            InstalledObjects = ASPX_Admin_Function.InstalledObjects
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.InstalledObjects = Value
        End Set
    End Property
    
    Public Property o
        Get
            o = ASPX_Admin_Function.o
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.o = Value
        End Set
    End Property
    
    ''' <summary>
    ''' This property and the ones down to sBASE_64_CHARACTERS reach one level further, into objects
    ''' held by ASPX_Admin_Function. Both that helper and the nested object must exist at the time
    ''' of each get or set.
    ''' </summary>
    Public Property m_lOnBits
        Get
            m_lOnBits = Me.ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal Value)
            Me.ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = Value
        End Set
    End Property
    
    Public Property m_l2Power
        Get
            m_l2Power = Me.ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal Value)
            Me.ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = Value
        End Set
    End Property
    
    Public Property server_v1
        Get
            server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = Value
        End Set
    End Property
    
    Public Property server_v2
        Get
            server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = Value
        End Set
    End Property
    
    Public Property CSB_NoSqlHack_AllStr
        Get
            CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = Value
        End Set
    End Property
    
    Public Property CSB_NoSqlHack_Str
        Get
            CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = Value
        End Set
    End Property
    
    Public Property CSB_NoSqlHack_ComeUrlGet
        Get
            CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = Value
        End Set
    End Property
    
    Public Property CSB_NoSqlHack_ComeUrlPost
        Get
            CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = Value
        End Set
    End Property
    
    Public Property CSB_NoSqlHack_Get
        Get
            CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = Value
        End Set
    End Property
    
    Public Property CSB_NoSqlHack_Post
        Get
            CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = Value
        End Set
    End Property
    
    Public Property CSB_NoSqlHack_i
        Get
            CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = Value
        End Set
    End Property
    
    Public Property sBASE_64_CHARACTERS
        Get
            sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = Value
        End Set
    End Property
    
    ''' <summary>
    ''' Sytavex_Net_Page_Init binds its command to this connection. Replacing it here replaces it on
    ''' ASPX_Conn for every later user in the request.
    ''' </summary>
    Public Property Conn 
        Get
            Conn = ASPX_Conn.Conn
        End Get
        Set(ByVal Value)
            ASPX_Conn.Conn = Value
        End Set
    End Property
    
    Public Property ConnStr 
        Get
            ConnStr = ASPX_Conn.ConnStr
        End Get
        Set(ByVal Value)
            ASPX_Conn.ConnStr = Value
        End Set
    End Property
    
    Public Property DB
        Get
            DB = ASPX_Conn.DB
        End Get
        Set(ByVal Value)
            ASPX_Conn.DB = Value
        End Set
    End Property
    
    ''' <summary>
    ''' This closes the connection held by ASPX_Conn, so it is valid only after
    ''' Sytavex_Net_InitIncludeFiles has run.
    ''' </summary>
    Public Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn()
    End Function
    
    Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs()
    End Function
    
    ''' <summary>
    ''' Arguments are taken ByRef and handed on unchanged. If the helper writes to its own ByRef
    ''' parameters, the change lands in the caller's variables; the same holds for the ByRef
    ''' forwarders below.
    ''' </summary>
    Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
        ASPX_Admin_Function.ReturnMsgBox(message,gourl)
    End Sub
    
    Public Sub ReturnNoBox(ByRef gourl)
        ASPX_Admin_Function.ReturnNoBox(gourl)
    End Sub
    
    Public Sub ReturnHtmlInfo(ByRef title, ByRef info, ByRef gourl)
        ASPX_Admin_Function.ReturnHtmlInfo(title,info,gourl)
    End Sub
    
    Public Sub ReturnHtmlInfo2(ByRef title, ByRef info)
        ASPX_Admin_Function.ReturnHtmlInfo2(title,info)
    End Sub
    
    Public Sub ReturnErrMessage(ByRef title, ByRef info)
        ASPX_Admin_Function.ReturnErrMessage(title,info)
    End Sub
    
    ''' <summary>
    ''' The MD5 round steps take a, b, c and d ByRef. When the MD5 helper writes to those
    ''' parameters, the caller's variables are updated in place, since nothing is returned.
    ''' </summary>
    Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a,b,c,d,x,s,ac)
    End Sub
    
    Public Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a,b,c,d,x,s,ac)
    End Sub
    
    Public Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a,b,c,d,x,s,ac)
    End Sub
    
    Public Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a,b,c,d,x,s,ac)
    End Sub
    
    Public Function CheckSytavexDomain()
        CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain()
    End Function
    
    Public Function SytavexDomainFree()
        SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree()
    End Function
    
    Public Function CheckFile(ByRef FilePath)
        CheckFile = ASPX_Admin_Function.CheckFile(FilePath)
    End Function
    
    Public Function ReadText(ByRef Fileurl, ByRef Charset)
        ReadText = ASPX_Admin_Function.ReadText(Fileurl,Charset)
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
        FormatDate = ASPX_Admin_Function.FormatDate(sTime,Types)
    End Function
    
    Public Function gotTopic(ByRef Sytavex_Net_Str, ByRef strlen)
        gotTopic = ASPX_Admin_Function.gotTopic(Sytavex_Net_Str,strlen)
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
        GetTotalSize = ASPX_Admin_Function.GetTotalSize(GetLocal,Sytavex_Net_GetType)
    End Function
    
    Public Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
        DateToStr = ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime,ShowType)
    End Function
    
    Public Function randomStr(ByRef intLength)
        randomStr = ASPX_Admin_Function.randomStr(intLength)
    End Function
    
    Public Function CopyFiles(ByRef TempSource, ByRef TempEnd)
        CopyFiles = ASPX_Admin_Function.CopyFiles(TempSource,TempEnd)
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
    ''' RD and Path, unlike most forwarders here, take their argument ByVal by default, so the
    ''' caller's variable cannot be replaced through them.
    ''' </summary>
    Public Function RD(sPath)
        RD = ASPX_Admin_Function.RD(sPath)
    End Function
    
    Public Function Path(sPath)
        Path = ASPX_Admin_Function.Path(sPath)
    End Function
    
    Public Function bc(ByRef t, ByRef s)
        bc = ASPX_Admin_Function.bc(t,s)
    End Function
    
    Public Function getcode()
        getcode = ASPX_Admin_Function.getcode()
    End Function
    
    Public Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
        SendMyMail = ASPX_Admin_Function.SendMyMail(mailsend,tomail,title,content)
    End Function
    
    Public Function PermitLevelIF(ByRef levelstr)
        PermitLevelIF = ASPX_Admin_Function.PermitLevelIF(levelstr)
    End Function
    
    Public Function LoadHtmlStr(ByRef sPath)
        LoadHtmlStr = ASPX_Admin_Function.LoadHtmlStr(sPath)
    End Function
    
    Public Function ReadFile(ByRef filePath, ByRef CharSet)
        ReadFile = ASPX_Admin_Function.ReadFile(filePath,CharSet)
    End Function
    
    Public Function showcount(ByRef datatable, ByRef wherestr)
        showcount = ASPX_Admin_Function.showcount(datatable,wherestr)
    End Function
    
    Public Function GetContent(ByRef Sytavex_Net_Str, ByRef start, ByRef last, ByRef n)
        GetContent = ASPX_Admin_Function.GetContent(Sytavex_Net_Str,start,last,n)
    End Function
    
    Public Function addzero(ByRef ID)
        addzero = ASPX_Admin_Function.addzero(ID)
    End Function
    
    Public Function CheckShowTimes(ByRef TheChar, ByRef TheString)
        CheckShowTimes = ASPX_Admin_Function.CheckShowTimes(TheChar,TheString)
    End Function
    
    Public Function CopyFolders(ByRef fromfile, ByRef tofile)
        CopyFolders = ASPX_Admin_Function.CopyFolders(fromfile,tofile)
    End Function
    
    Public Function SetArchiveBit(ByRef filepath)
        SetArchiveBit = ASPX_Admin_Function.SetArchiveBit(filepath)
    End Function
    
    Public Function ReplaceBadChar(ByRef strChar)
        ReplaceBadChar = ASPX_Admin_Function.ReplaceBadChar(strChar)
    End Function
    
    ''' <summary>
    ''' The bit helpers resolve through ASPX_Admin_Function.ASPX_Inc_MD5 on every call, so both
    ''' objects must be present when they are called.
    ''' </summary>
    Public Function LShift(ByRef lValue, ByRef iShiftBits)
        LShift = ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue,iShiftBits)
    End Function
    
    Public Function RShift(ByRef lValue, ByRef iShiftBits)
        RShift = ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue,iShiftBits)
    End Function
    
    Public Function RotateLeft(ByRef lValue, ByRef iShiftBits)
        RotateLeft = ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue,iShiftBits)
    End Function
    
    Public Function AddUnsigned(ByRef lX, ByRef lY)
        AddUnsigned = ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX,lY)
    End Function
    
    Public Function md5_F(ByRef x, ByRef y, ByRef z)
        md5_F = ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x,y,z)
    End Function
    
    Public Function md5_G(ByRef x, ByRef y, ByRef z)
        md5_G = ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x,y,z)
    End Function
    
    Public Function md5_H(ByRef x, ByRef y, ByRef z)
        md5_H = ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x,y,z)
    End Function
    
    Public Function md5_I(ByRef x, ByRef y, ByRef z)
        md5_I = ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x,y,z)
    End Function
    
    Public Function ConvertToWordArray(ByRef sMessage)
        ConvertToWordArray = ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    
    Public Function WordToHex(ByRef lValue)
        WordToHex = ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function
    
    Public Function MD5(ByRef sMessage, ByRef stype)
        MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage,stype)
    End Function
    
    ''' <summary>
    ''' From here to cutStr, the calls go to ASPX_Inc_Function inside ASPX_Admin_Function.
    ''' Parameters written without ByRef are passed ByVal.
    ''' </summary>
    Public Function InStrCheck(cValue, iValue)
        InStrCheck = ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function
    
    Public Function CheckRadio(sValue, cValue)
        CheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function
    
    Public Function MCheckRadio(sValue, cValue)
        MCheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function
    
    Public Function CheckSelect(sValue, cValue)
        CheckSelect = ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function
    
    Public Function CheckNull(sValue, cValue)
        CheckNull = ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function
    
    Public Function CheckIsNo(sValue, isValue, noValue)
        CheckIsNo = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function
    
    Public Function CheckIsValue(cValue, tValue, isValue)
        CheckIsValue = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function
    
    Public Function TitleSignIcon(tValue)
        TitleSignIcon = ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function
    
    Public Function DiffDay(ByRef sTime)
        DiffDay = ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function
    
    Public Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
        IsNewIcon = ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime,sShow,sDay)
    End Function
    
    Public Function MyState(ByRef s)
        MyState = ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
    End Function
    
    Public Function FilterBadWord(ByRef c, ByRef b)
        FilterBadWord = ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c,b)
    End Function
    
    Public Function StopBadWord(ByRef c, ByRef b)
        StopBadWord = ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c,b)
    End Function
    
    Public Function StopReg(ByRef c, ByRef b)
        StopReg = ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c,b)
    End Function
    
    Public Function htmlencode2(ByRef Sytavex_Net_Str)
        htmlencode2 = ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function
    
    Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        cutStr = ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str,strlen)
    End Function
    
    ''' <summary>
    ''' The Base64 calls resolve through ASPX_Inc_Base64 on each call. Of these, only
    ''' strAnsi2Unicode takes its argument ByRef.
    ''' </summary>
    Public Function Base64Encode(asContents)
        Base64Encode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
    End Function
    
    Public Function Base64Decode(asContents)
        Base64Decode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
    End Function
    
    Public Function strUnicodeLen(asContents)
        strUnicodeLen = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
    End Function
    
    Public Function strUnicode2Ansi(asContents)
        strUnicode2Ansi = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
    End Function
    
    Public Function strAnsi2Unicode(ByRef asContents)
        strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function
    
    '保存广告: Action=Add/Edit(标题不能为空; 图片与 Flash 要文件地址, 文字与代码要内容)/Del, ID 为广告号
    Public Sub Sytavex_Net_Page_Init()
        ' Helper page-init runs before any request data is read, in the order the helpers were
        ' built. It needs Sytavex_Net_InitIncludeFiles to have run first.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' Appending an empty string turns a missing Action into an empty string, which matches no
        ' branch and lands in the unknown-action case. Val reads leading digits and gives 0 for
        ' blank or non-numeric input, so a missing ADType counts as a value below 2.
        Dim Action = Request.QueryString("Action") & "", ADType = Val(Request.Form("ADType"))
        ' Val stops at the first non-digit: ID=12abc gives 12, and a missing ID gives 0.
        i = Val(Request.QueryString("ID"))
        ' One late-bound ADODB command serves all three actions. It runs on the Conn exposed from
        ' ASPX_Conn.
        Dim cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        If Action = "Add" Or Action = "Edit" Then
            ' The checks look only at trimmed form values, so a Title made only of spaces counts
            ' as empty.
            If Trim(Request.Form("Title")) = "" Then ReturnMsgBox("The title must not be empty.", "")
            ' ADType splits at 2. Values below 2 (including 0 from a blank field) need ADUrl, and
            ' values from 2 up need ADText instead. For example, ADType=3 with a blank ADText
            ' fails the third check, while a blank ADUrl passes.
            If ADType < 2 And Trim(Request.Form("ADUrl")) = "" Then ReturnMsgBox("An image or Flash ad needs its file address.", "")
            If ADType >= 2 And Trim(Request.Form("ADText")) = "" Then ReturnMsgBox("A text or code ad needs its text.", "")
            ' The placeholders are positional, so the Append calls below must follow the column
            ' order in this text. The insert has eight placeholders and fills AddTime itself with
            ' Now(); the update has nine, and the last one is for ID.
            cmd.CommandText = IIf(Action = "Add", "insert into Sytavex_AD (Title,ADType,ADUrl,LinkUrl,ADText,Width,Height,IsShow,AddTime) values (?,?,?,?,?,?,?,?,Now())", "update Sytavex_AD set Title=?,ADType=?,ADUrl=?,LinkUrl=?,ADText=?,Width=?,Height=?,IsShow=? where ID=?")
            ' ADO CreateParameter takes name, type, direction, size and value. Type 202 is
            ' adVarWChar, 3 is adInteger and 203 is adLongVarWChar, and direction 1 is
            ' adParamInput.
            cmd.Parameters.Append(cmd.CreateParameter("title", 202, 1, 255, Trim(Request.Form("Title"))))
            cmd.Parameters.Append(cmd.CreateParameter("type", 3, 1, 4, ADType))
            cmd.Parameters.Append(cmd.CreateParameter("adurl", 202, 1, 255, Trim(Request.Form("ADUrl") & "")))
            cmd.Parameters.Append(cmd.CreateParameter("linkurl", 202, 1, 255, Trim(Request.Form("LinkUrl") & "")))
            ' ADText is the only text field not trimmed, so leading and trailing whitespace in the
            ' ad text is kept as entered.
            cmd.Parameters.Append(cmd.CreateParameter("text", 203, 1, 0, Request.Form("ADText") & ""))
            ' Width and Height go through Val, so 300px gives 300 and a blank field gives 0.
            cmd.Parameters.Append(cmd.CreateParameter("width", 3, 1, 4, Val(Request.Form("Width"))))
            cmd.Parameters.Append(cmd.CreateParameter("height", 3, 1, 4, Val(Request.Form("Height"))))
            ' Only the exact string 1 turns IsShow on. A missing value, or any other string such
            ' as on, gives 0.
            cmd.Parameters.Append(cmd.CreateParameter("show", 3, 1, 4, IIf(Request.Form("IsShow") = "1", 1, 0)))
        ElseIf Action = "Del" Then
            ' The delete statement has a single placeholder, filled by the id parameter appended
            ' after the branch.
            cmd.CommandText = "delete from Sytavex_AD where ID=?"
        Else
            ReturnMsgBox("Unknown action.", "ADItem.aspx")
        End If
        ' This runs for Edit and Del, adding the id after all other parameters so it fills the
        ' trailing ID placeholder in both statements. Add has no ID placeholder, so it gets no id.
        If Action <> "Add" Then cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, i))
        cmd.Execute()
        ' This is reached only after Execute returns without throwing, so the Saved message
        ' follows a statement that ran.
        ReturnMsgBox("Saved.", "ADItem.aspx")
    End Sub
    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The page must be its own host before init, because Sytavex_Net_InitIncludeFiles copies
        ' this field into each helper.
        Sytavex_Net_Host_Class_Object = Me
        Sytavex_Net_InitIncludeFiles()
        ' This runs after init, so every helper and Conn exist when the request is processed.
        Sytavex_Net_Page_Init()
    End Sub
End Class
