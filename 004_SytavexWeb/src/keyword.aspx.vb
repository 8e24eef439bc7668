' Serves an admin page that lists every row of the Sytavex_Keyword table as an editable HTML form
' and ends with a form for adding a row. Page_Load registers the page as host, builds the
' connection, admin-check and function-library helpers, and then calls Sytavex_Net_Page_Init,
' which lets each helper run its own page init before it queries the table and writes the whole
' response. Each row form posts its Keyword, LinkUrl and Orders fields to KeywordUpdate.aspx with
' Action=Edit and the row ID in the query string. Each row also has a Delete link with Action=Del,
' and the add form posts with Action=Add. Almost every other member is a pass-through to one of
' the three helpers or to objects nested inside the function library, so it works only while those
' helpers exist. The shared properties return fixed strings and numbers and touch no helper.
Partial Public Class _Admin_Keyword
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Page_Load sets this to the page and hands it to each helper. Most members below hold no
    ''' value of their own and forward to those helpers. They throw NullReferenceException before
    ''' Sytavex_Net_InitIncludeFiles and after Sytavex_Net_UnloadIncludeFiles.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object As Object

#Region "//Sytavex.Net UI ( Web Form Designer Support )"
    ''' <summary>
    ''' Sytavex_Net_Page_Init fills sql with the listing query. rs receives whatever Conn.Execute
    ''' returns, and rs.EOF, rs("ID") and rs.MoveNext on that Object field are late bound, so a
    ''' wrong member name only fails at run time.
    ''' </summary>
    Public sql As Object
    Public rs As Object
    Public iii As Object
    ''' <summary>
    ''' In the listing loop this holds the current row's ID, and both the row form's action and its
    ''' Delete link are built from it.
    ''' </summary>
    Public i As Object
    Public IsSqlDataBase As Object
    Public HttpUrl As Object
    Public SytavexCopyRight As Object
    Public SytavexXMLConfig As Object
    Public DataBaseName As Object
    Public ExtName As Object
    Public SqlLocalName As Object
    Public SqlDatabaseName As Object
    Public SqlUsername As Object
    Public SqlPassword As Object
    Public AdminCheckID As Object
    Public AdminCheckUserName As Object
    Public AdminCheckPassWord As Object
    Public AdminCheckIsAdmin As Object
    Public AdminCheckLoginState As Object
    ''' <summary>
    ''' This is created by Sytavex_Net_InitIncludeFiles and set back to Nothing by
    ''' Sytavex_Net_UnloadIncludeFiles. Conn, ConnStr, DB, CloseConn and CloseRs all read through
    ''' it.
    ''' </summary>
    Public ASPX_Conn As _Conn
    Public ASPX_Admin_Admin As _Admin_Admin
    ''' <summary>
    ''' Most forwarders reach through this helper into its ASPX_Inc_MD5, ASPX_Inc_NoHack,
    ''' ASPX_Inc_Base64 or ASPX_Inc_Function members, so both this field and the nested member must
    ''' be non-Nothing when they are used.
    ''' </summary>
    Public ASPX_Admin_Function As _Admin_Function
    ''' <summary>
    ''' Page_Load calls this once, after the host is set and before Sytavex_Net_Page_Init. That
    ''' later step calls into all three helpers, so it needs every field this sub fills.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()
        ' The helpers are created in a fixed order: connection, admin check, then function
        ' library. Sytavex_Net_UnloadIncludeFiles releases them in the same order. Keep each
        ' helper's create, host and init steps together and in that order.
        ASPX_Conn = New _Conn()
        ' The host is assigned before the helper's own Sytavex_Net_InitIncludeFiles, so that call
        ' already sees the page rather than Nothing. The other two helpers follow the same
        ' pattern.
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
    ''' This needs Sytavex_Net_InitIncludeFiles to have run first. If any helper is still Nothing,
    ''' its unload call throws NullReferenceException, so calling this sub twice also fails. Each
    ''' helper is set to Nothing only after its own unload returns.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing
    End Sub
#Region "//Sytavex.Net UI ( Web Form Designer Support )"
    'ASPX_Inc_Const.asp/ASPX Inc Code
    Public Shared ReadOnly Property CE_Conn() As Object
        Get
            ' CE_Conn and the three CE_ properties after it return only the text of a script
            ' expression as a String. Reading them creates no ADODB, FileSystemObject or XMLHTTP
            ' object.
            Return "server.CreateObject(""ADODB.Connection"")"
        End Get
    End Property

    Public Shared ReadOnly Property CE_RS() As Object
        Get
            Return "server.CreateObject(""ADODB.RecordSet"")"
        End Get
    End Property

    Public Shared ReadOnly Property CE_FSO() As Object
        Get
            Return "server.CreateObject(""Scripting.FileSystemObject"")"
        End Get
    End Property

    Public Shared ReadOnly Property CE_HTTP() As Object
        Get
            Return "server.CreateObject(""MSXML.XMLHTTP"")"
        End Get
    End Property

    Public Shared ReadOnly Property Charsetutf8() As Object
        Get
            ' In VB, "\n" is a backslash followed by n, not a line break, and a doubled quote
            ' yields one quote. The result is "\ntype="text/html" charset="utf-8"\n.
            Return """\ntype=""text/html"" charset=""" & "utf-8" & """\n"
        End Get
    End Property


    ''' <summary>
    ''' BITS_TO_A_BYTE, BYTES_TO_A_WORD and BITS_TO_A_WORD are boxed Integers returned as Object,
    ''' and the third equals the product of the first two: 8 × 4 = 32.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_BYTE() As Object
        Get
            Return 8
        End Get
    End Property

    Public Shared ReadOnly Property BYTES_TO_A_WORD() As Object
        Get
            Return 4
        End Get
    End Property

    Public Shared ReadOnly Property BITS_TO_A_WORD() As Object
        Get
            Return 32
        End Get
    End Property

    ''' <summary>
    ''' This holds 64 characters, so each index 0 to 63 maps to one of them: A–Z are 0–25, a–z are
    ''' 26–51, the digits are 52–61, "+" is 62 and "/" is 63.
    ''' </summary>
    Public Shared ReadOnly Property BASE_64_CHARACTERS() As Object
        Get
            Return "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/"
        End Get
    End Property


    'ASPX_Inc_Function.asp/ASPX Inc Function library
    Public Property InstalledObjects() As Object
        Get
            ' The value is stored on the function-library helper, not on the page. Reading or
            ' writing it before Sytavex_Net_InitIncludeFiles or after
            ' Sytavex_Net_UnloadIncludeFiles throws.
            Return Me.ASPX_Admin_Function.InstalledObjects
        End Get
        Set(ByVal Value As Object)
            Me.ASPX_Admin_Function.InstalledObjects = Value
        End Set
    End Property

    Public Property o() As Object
        Get
            Return Me.ASPX_Admin_Function.o
        End Get
        Set(ByVal Value As Object)
            Me.ASPX_Admin_Function.o = Value
        End Set
    End Property


    ''//md5.asp
    Public Property m_lOnBits() As Object
        Get
            ' This MD5 state, like m_l2Power below, sits two levels down. Both ASPX_Admin_Function
            ' and its ASPX_Inc_MD5 must be non-Nothing for the get or the set to succeed.
            Return Me.ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal Value As Object)
            Me.ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = Value
        End Set
    End Property

    Public Property m_l2Power() As Object
        Get
            Return Me.ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal Value As Object)
            Me.ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = Value
        End Set
    End Property
    ''//NoSqlHack.asp
    Public Property server_v1() As Object
        Get
            ' The server_v and CSB_NoSqlHack_ properties all read and write fields of
            ' ASPX_Inc_NoHack directly. A value set here is the same value the helper's own code
            ' sees, because the page keeps no separate copy.
            Return Me.ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(ByVal Value As Object)
            Me.ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = Value
        End Set
    End Property
    Public Property server_v2() As Object
        Get
            Return Me.ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(ByVal Value As Object)
            Me.ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_AllStr() As Object
        Get
            Return Me.ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(ByVal Value As Object)
            Me.ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Str() As Object
        Get
            Return Me.ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(ByVal Value As Object)
            Me.ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlGet() As Object
        Get
            Return Me.ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(ByVal Value As Object)
            Me.ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlPost() As Object
        Get
            Return Me.ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(ByVal Value As Object)
            Me.ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Get() As Object
        Get
            Return Me.ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(ByVal Value As Object)
            Me.ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Post() As Object
        Get
            Return Me.ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(ByVal Value As Object)
            Me.ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_i() As Object
        Get
            Return Me.ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(ByVal Value As Object)
            Me.ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = Value
        End Set
    End Property
    ''//Base64.asp
    Public Property sBASE_64_CHARACTERS() As Object
        Get
            ' This is an instance value on the Base64 helper and is separate from the shared
            ' BASE_64_CHARACTERS property above, so changing one does not change the other.
            Return Me.ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal Value As Object)
            Me.ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = Value
        End Set
    End Property

    ''' <summary>
    ''' The parameters are untyped and ByRef and are passed straight on. Any assignment the helper
    ''' makes to message or gourl therefore reaches the caller's variable, and the same holds for
    ''' the other ByRef forwarders in this class.
    ''' </summary>
    Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
        Me.ASPX_Admin_Function.ReturnMsgBox(message, gourl)
    End Sub

    Public Sub ReturnNoBox(ByRef gourl)
        Me.ASPX_Admin_Function.ReturnNoBox(gourl)
    End Sub

    Public Sub ReturnHtmlInfo(ByRef title, ByRef info, ByRef gourl)
        Me.ASPX_Admin_Function.ReturnHtmlInfo(title, info, gourl)
    End Sub

    Public Sub ReturnHtmlInfo2(ByRef title, ByRef info)
        Me.ASPX_Admin_Function.ReturnHtmlInfo2(title, info)
    End Sub

    Public Sub ReturnErrMessage(ByRef title, ByRef info)
        Me.ASPX_Admin_Function.ReturnErrMessage(title, info)
    End Sub

    ''' <summary>
    ''' md5_FF, md5_GG, md5_HH and md5_II hand all seven ByRef arguments to the MD5 helper
    ''' unchanged. Any value the helper writes back into a, b, c or d lands in the caller's own
    ''' variable.
    ''' </summary>
    Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        Me.ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
    End Sub

    Public Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        Me.ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
    End Sub

    Public Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        Me.ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
    End Sub

    Public Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        Me.ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
    End Sub

    ''' <summary>
    ''' This returns whatever the function-library helper returns, typed as Object. The page adds no
    ''' check or conversion of its own.
    ''' </summary>
    Public Function CheckSytavexDomain() As Object
        Return Me.ASPX_Admin_Function.CheckSytavexDomain()
    End Function

    Public Function SytavexDomainFree() As Object
        Return Me.ASPX_Admin_Function.SytavexDomainFree()
    End Function

    Public Function CheckFile(ByRef FilePath) As Object
        Return Me.ASPX_Admin_Function.CheckFile(FilePath)
    End Function

    Public Function ReadText(ByRef Fileurl, ByRef Charset) As Object
        Return Me.ASPX_Admin_Function.ReadText(Fileurl, Charset)
    End Function

    Public Function IsObjInstalled(ByRef strClassString) As Object
        Return Me.ASPX_Admin_Function.IsObjInstalled(strClassString)
    End Function

    Public Function CreateDir(ByRef sPATH) As Object
        Return Me.ASPX_Admin_Function.CreateDir(sPATH)
    End Function

    Public Function CreateFolder(ByRef sPATH) As Object
        Return Me.ASPX_Admin_Function.CreateFolder(sPATH)
    End Function

    Public Function DelFile(ByRef fPath) As Object
        Return Me.ASPX_Admin_Function.DelFile(fPath)
    End Function

    Public Function rannumkey(ByRef digits) As Object
        Return Me.ASPX_Admin_Function.rannumkey(digits)
    End Function
    Public Function FormatDate(ByRef sTime, ByRef Types) As Object
        Return Me.ASPX_Admin_Function.FormatDate(sTime, Types)
    End Function
    Public Function gotTopic(ByRef Sytavex_Net_Str, ByRef strlen) As Object
        Return Me.ASPX_Admin_Function.gotTopic(Sytavex_Net_Str, strlen)
    End Function
    Public Function getFileInfo(ByRef FileName) As Object
        Return Me.ASPX_Admin_Function.getFileInfo(FileName)
    End Function
    Public Function getPathList(ByRef pathName) As Object
        Return Me.ASPX_Admin_Function.getPathList(pathName)
    End Function
    Public Function getFileIcons(ByRef Sytavex_Net_Str) As Object
        Return Me.ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
    End Function
    Public Function GetTotalSize(ByRef GetLocal, ByRef Sytavex_Net_GetType) As Object
        Return Me.ASPX_Admin_Function.GetTotalSize(GetLocal, Sytavex_Net_GetType)
    End Function
    Public Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType) As Object
        Return Me.ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function

    Public Function randomStr(ByRef intLength) As Object
        Return Me.ASPX_Admin_Function.randomStr(intLength)
    End Function
    Public Function CopyFiles(ByRef TempSource, ByRef TempEnd) As Object
        Return Me.ASPX_Admin_Function.CopyFiles(TempSource, TempEnd)
    End Function

    Public Function DeleteFiles(ByRef FilePath) As Object
        Return Me.ASPX_Admin_Function.DeleteFiles(FilePath)
    End Function

    Public Function FileExist(ByRef FilePath) As Object
        Return Me.ASPX_Admin_Function.FileExist(FilePath)
    End Function

    ''' <summary>
    ''' Like most forwarders here, this returns the helper's result unchanged. DisI, bc and getcode
    ''' add nothing of their own.
    ''' </summary>
    Public Function DisI(ByRef b) As Object
        Return Me.ASPX_Admin_Function.DisI(b)

    End Function
    ''' <summary>
    ''' RD and Path take their argument ByVal, unlike most of their neighbours, so a change the
    ''' helper makes to sPath is not seen by the caller.
    ''' </summary>
    Public Function RD(ByVal sPath) As Object
        Return Me.ASPX_Admin_Function.RD(sPath)
    End Function

    Public Function Path(ByVal sPath) As Object
        Return Me.ASPX_Admin_Function.Path(sPath)
    End Function

    Public Function bc(ByRef t, ByRef s) As Object
        Return Me.ASPX_Admin_Function.bc(t, s)

    End Function

    Public Function getcode() As Object
        Return Me.ASPX_Admin_Function.getcode()

    End Function

    ''' <summary>
    ''' All four mail arguments pass ByRef to the function-library helper. Whatever it returns comes
    ''' back as Object with no conversion.
    ''' </summary>
    Public Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content) As Object
        Return Me.ASPX_Admin_Function.SendMyMail(mailsend, tomail, title, content)
    End Function
    Public Function PermitLevelIF(ByRef levelstr) As Object
        Return Me.ASPX_Admin_Function.PermitLevelIF(levelstr)
    End Function

    Public Function LoadHtmlStr(ByRef sPath) As Object
        Return Me.ASPX_Admin_Function.LoadHtmlStr(sPath)
    End Function

    Public Function ReadFile(ByRef filePath, ByRef CharSet) As Object
        Return Me.ASPX_Admin_Function.ReadFile(filePath, CharSet)
    End Function
    ''' <summary>
    ''' datatable and wherestr are handed to the function-library helper exactly as given.
    ''' </summary>
    Public Function showcount(ByRef datatable, ByRef wherestr) As Object
        Return Me.ASPX_Admin_Function.showcount(datatable, wherestr)
    End Function

    Public Function GetContent(ByRef Sytavex_Net_Str, ByRef start, ByRef last, ByRef n) As Object
        Return Me.ASPX_Admin_Function.GetContent(Sytavex_Net_Str, start, last, n)
    End Function

    Public Function addzero(ByRef ID) As Object
        Return Me.ASPX_Admin_Function.addzero(ID)

    End Function

    Public Function CheckShowTimes(ByRef TheChar, ByRef TheString) As Object
        Return Me.ASPX_Admin_Function.CheckShowTimes(TheChar, TheString)
    End Function
    Public Function CopyFolders(ByRef fromfile, ByRef tofile) As Object
        Return Me.ASPX_Admin_Function.CopyFolders(fromfile, tofile)
    End Function
    Public Function SetArchiveBit(ByRef filepath) As Object
        Return Me.ASPX_Admin_Function.SetArchiveBit(filepath)
    End Function

    Public Function ReplaceBadChar(ByRef strChar) As Object
        Return Me.ASPX_Admin_Function.ReplaceBadChar(strChar)
    End Function

    '//md5.asp
    Public Function LShift(ByRef lValue, ByRef iShiftBits) As Object
        Return Me.ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
    End Function
    Public Function RShift(ByRef lValue, ByRef iShiftBits) As Object
        Return Me.ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
    End Function
    Public Function RotateLeft(ByRef lValue, ByRef iShiftBits) As Object
        Return Me.ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
    End Function
    Public Function AddUnsigned(ByRef lX, ByRef lY) As Object
        Return Me.ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function
    Public Function md5_F(ByRef x, ByRef y, ByRef z) As Object
        Return Me.ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x, y, z)
    End Function
    Public Function md5_G(ByRef x, ByRef y, ByRef z) As Object
        Return Me.ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x, y, z)
    End Function
    Public Function md5_H(ByRef x, ByRef y, ByRef z) As Object
        Return Me.ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x, y, z)
    End Function
    Public Function md5_I(ByRef x, ByRef y, ByRef z) As Object
        Return Me.ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x, y, z)
    End Function
    Public Function ConvertToWordArray(ByRef sMessage) As Object
        Return Me.ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    Public Function WordToHex(ByRef lValue) As Object
        Return Me.ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)

    End Function

    ''' <summary>
    ''' Both the message and stype go to the MD5 helper unchanged, and its result is returned as
    ''' Object.
    ''' </summary>
    Public Function MD5(ByRef sMessage, ByRef stype) As Object
        Return Me.ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)


    End Function
    '//ASPX_Inc_Function.asp
    Public Function InStrCheck(ByVal cValue, ByVal iValue) As Object
        ' InStrCheck and the Check* forwarders up to TitleSignIcon take ByVal parameters, so the
        ' caller's variables are never altered through them. DiffDay and the forwarders after it
        ' go back to ByRef.
        Return Me.ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function

    Public Function CheckRadio(ByVal sValue, ByVal cValue) As Object
        Return Me.ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)

    End Function

    Public Function MCheckRadio(ByVal sValue, ByVal cValue) As Object
        Return Me.ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function
    Public Function CheckSelect(ByVal sValue, ByVal cValue) As Object
        Return Me.ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)

    End Function

    Public Function CheckNull(ByVal sValue, ByVal cValue) As Object
        Return Me.ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function

    Public Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue) As Object
        Return Me.ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function
    Public Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue) As Object
        Return Me.ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function

    Public Function TitleSignIcon(ByVal tValue) As Object
        Return Me.ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function

    Public Function DiffDay(ByRef sTime) As Object
        Return Me.ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function
    Public Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay) As Object
        Return Me.ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function
    Public Function MyState(ByRef s) As Object
        Return Me.ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
    End Function
    ''' <summary>
    ''' FilterBadWord, StopBadWord and StopReg each pass both arguments ByRef to ASPX_Inc_Function
    ''' and return its result as is.
    ''' </summary>
    Public Function FilterBadWord(ByRef c, ByRef b) As Object
        Return Me.ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c, b)
    End Function
    Public Function StopBadWord(ByRef c, ByRef b) As Object
        Return Me.ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c, b)
    End Function
    Public Function StopReg(ByRef c, ByRef b) As Object
        Return Me.ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c, b)
    End Function
    Public Function htmlencode2(ByRef Sytavex_Net_Str) As Object
        Return Me.ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function
    Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen) As Object
        Return Me.ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function
    Public Function Base64Encode(ByVal asContents) As Object
        ' Base64Encode and the string-length and charset functions after it resolve through
        ' ASPX_Inc_Base64 rather than the function library's own members.
        Return Me.ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
    End Function

    Public Function Base64Decode(ByVal asContents) As Object
        Return Me.ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
    End Function

    Public Function strUnicodeLen(ByVal asContents) As Object
        Return Me.ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
    End Function

    Public Function strUnicode2Ansi(ByVal asContents) As Object
        Return Me.ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
    End Function

    Public Function strAnsi2Unicode(ByRef asContents) As Object
        Return Me.ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function
#End Region

#End Region
#Region "Conn"
    Public Property Conn() As Object
        Get
            ' The listing query in Sytavex_Net_Page_Init reaches the connection through this
            ' getter. Using it before the connection helper exists throws NullReferenceException.
            Return Me.ASPX_Conn.Conn
        End Get
        Set(ByVal Value As Object)
            Me.ASPX_Conn.Conn = Value
        End Set
    End Property

    Public Property ConnStr() As Object
        Get
            ' ConnStr and DB, like Conn, read and write fields of the connection helper directly,
            ' so the page keeps no copy of these values.
            Return Me.ASPX_Conn.ConnStr
        End Get
        Set(ByVal Value As Object)
            Me.ASPX_Conn.ConnStr = Value
        End Set
    End Property

    Public Property DB() As Object
        Get
            Return Me.ASPX_Conn.DB
        End Get
        Set(ByVal Value As Object)
            Me.ASPX_Conn.DB = Value
        End Set
    End Property

    Public Function CloseConn() As Object
        ' CloseConn and CloseRs return the connection helper's result unchanged.
        Return Me.ASPX_Conn.CloseConn()
    End Function

    Public Function CloseRs() As Object
        Return Me.ASPX_Conn.CloseRs()
    End Function

#End Region

    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This must come before Sytavex_Net_InitIncludeFiles. Each helper is given this reference
        ' when it is created, so setting it afterwards would leave every helper holding Nothing.
        Sytavex_Net_Host_Class_Object = Me
        ' Once the helpers exist, Sytavex_Net_Page_Init writes the entire response. Nothing after
        ' it on this page adds output.
        Sytavex_Net_InitIncludeFiles()
        Sytavex_Net_Page_Init()
    End Sub
    '关键字链接列表: 每行可改关键字、链接与排序或删除, 底部添加; 都提交到 KeywordUpdate.aspx(保存后重新生成)
    Public Sub Sytavex_Net_Page_Init()
        ' Each helper's page init runs in creation order and before any query or output. Whatever
        ' they prepare is therefore in place when Conn is first used below.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' The charset fragment is read from _Inc_Const.Charsetutf8, not from this class's own
        ' shared Charsetutf8 property.
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Keyword links</title></head><body><h3>Keyword links</h3>")
        ' Sorting on Orders first and then ID keeps the order stable when Orders values tie. For
        ' example, rows with Orders 0 and IDs 5 and 2 print as 2 then 5, and a row with Orders 1
        ' comes after both.
        sql = "select ID,Keyword,LinkUrl,Orders from Sytavex_Keyword order by Orders,ID"
        rs = Conn.Execute(sql)
        ' If the table is empty the loop body never runs. The page then holds only the heading and
        ' the add form.
        Do While Not rs.EOF
            i = rs("ID")
            ' Appending "" to the field turns a DBNull value into an empty string before
            ' HtmlEncode. The "&amp;" in the action is HTML for "&", so for ID 7 the browser posts
            ' to KeywordUpdate.aspx?Action=Edit&ID=7.
            Response.Write("<form method=""post"" action=""KeywordUpdate.aspx?Action=Edit&amp;ID=" & i & """><p>" & i & ": <input type=""text"" name=""Keyword"" value=""" & Server.HtmlEncode(rs("Keyword") & "") & """ />")
            Response.Write(" Link: <input type=""text"" name=""LinkUrl"" size=""40"" value=""" & Server.HtmlEncode(rs("LinkUrl") & "") & """ />")
            ' Each row is its own form. Only the row's own Keyword, LinkUrl and Orders fields are
            ' posted, and the ID travels in the query string rather than as a field. The Delete
            ' link is a plain GET to the same page with Action=Del.
            Response.Write(" Order: <input type=""text"" name=""Orders"" size=""4"" value=""" & rs("Orders") & """ /> <input type=""submit"" value=""Save"" /> <a href=""KeywordUpdate.aspx?Action=Del&amp;ID=" & i & """>Delete</a></p></form>")
            ' Without this advance rs.EOF never becomes true and the loop writes the first row
            ' forever.
            rs.MoveNext()
        Loop
        ' The recordset is closed once every row is written. Only the add form's static HTML
        ' follows, so rs is not needed again.
        rs.Close()
        Response.Write("<form method=""post"" action=""KeywordUpdate.aspx?Action=Add""><p>New keyword: <input type=""text"" name=""Keyword"" /> Link: <input type=""text"" name=""LinkUrl"" size=""40"" value=""http://"" />")
        Response.Write(" Order: <input type=""text"" name=""Orders"" size=""4"" value=""0"" /> <input type=""submit"" value=""Add"" /></p></form></body></html>")
    End Sub

End Class
