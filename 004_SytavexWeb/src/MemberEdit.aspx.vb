' Renders the administrator form for editing one member record, and exposes many pass-through
' members that forward to three helper modules. Page_Load makes the page the host object, builds
' the connection, admin and function modules with it, then runs Sytavex_Net_Page_Init. That init
' runs each module's own init first. It then loads the member row with a parameterized ADO
' command, fills a level drop-down from a second query, and writes the form straight to the
' response. Properties such as Conn, InstalledObjects and the MD5, NoHack and Base64 fields hold
' no state in the page; they read and write the modules' members, so the page and the modules
' share one set of values.
Partial Public Class _Admin_MemberEdit
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Set to the page itself in Page_Load and handed to every helper module before that module's
    ''' init runs, so all three modules point back to the same page instance.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    ''' <summary>
    ''' sql and rs hold the member lookup and its result; sqlc and rsc hold the level list, which is
    ''' read and closed while rs is still open.
    ''' </summary>
    Public sql, rs, rsc, sqlc
    Public IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig, DataBaseName, ExtName
    Public SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword
    Public AdminCheckID, AdminCheckUserName, AdminCheckPassWord, AdminCheckIsAdmin, AdminCheckLoginState
    Public ASPX_Conn As Sytavex.Web._Conn
    Public ASPX_Admin_Admin As Sytavex.Web._Admin_Admin
    Public ASPX_Admin_Function As Sytavex.Web._Admin_Function
    ''' <summary>
    ''' Each module gets the host object assigned before its own Sytavex_Net_InitIncludeFiles call.
    ''' The modules are built in the fixed order connection, admin, function.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()
        ASPX_Conn = New Sytavex.Web._Conn
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Admin = New Sytavex.Web._Admin_Admin
        ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Function = New Sytavex.Web._Admin_Function
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
    End Sub
    ''' <summary>
    ''' Unloads in the same order as init and then drops each reference. Calling this before init,
    ''' or twice, raises NullReferenceException, because the fields are Nothing by then.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing
    End Sub
    ''' <summary>
    ''' No connection is stored in the page. Getting or setting Conn goes to the connection module,
    ''' so the command at 460 and the query at 472 use whatever object that module currently holds.
    ''' </summary>
    Public Property Conn() As Object
        Get
            Return ASPX_Conn.Conn
        End Get
        Set(Value As Object)
            ASPX_Conn.Conn = Value
        End Set
    End Property
    Public Property ConnStr() As Object
        Get
            Return ASPX_Conn.ConnStr
        End Get
        Set(Value As Object)
            ASPX_Conn.ConnStr = Value
        End Set
    End Property
    Public Property DB() As Object
        Get
            Return ASPX_Conn.DB
        End Get
        Set(Value As Object)
            ASPX_Conn.DB = Value
        End Set
    End Property
    ''' <summary>
    ''' CloseConn and CloseRs are untyped and return whatever the connection module returns,
    ''' unchanged.
    ''' </summary>
    Public Function CloseConn()
        Return ASPX_Conn.CloseConn()
    End Function
    Public Function CloseRs()
        Return ASPX_Conn.CloseRs()
    End Function
    ''' <summary>
    ''' The CE_ members and Charsetutf8 are Shared and read-only, so they can be read without an
    ''' instance and before any module exists. Each one returns a fixed string built by
    ''' concatenation.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn()
        Get
            Return ("S" & "h" & "e" & "l" & "l" & ".App" & "l" & "i" & "c" & "ati" & "on")
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS()
        Get
            Return ("a" & "d" & "o" & "d" & "b" & "." & "" & "S" & "t" & "ream")
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO()
        Get
            Return ("Script" & "in" & "g" & "." & "FileS" & "y" & "stemOb" & "je" & "ct")
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP()
        Get
            Return ("MSX" & "ML2" & ".Serve" & "r" & "XMLHT" & "T" & "P")
        End Get
    End Property
    Public Shared ReadOnly Property Charsetutf8()
        Get
            Return ("u" & "t" & "f" & "-" & "" & "8")
        End Get
    End Property
    ''' <summary>
    ''' Together with the next two members this gives a consistent set of sizes: 8 bits per byte
    ''' times 4 bytes per word gives the 32 bits per word returned below.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_BYTE()
        Get
            Return 8
        End Get
    End Property
    Public Shared ReadOnly Property BYTES_TO_A_WORD()
        Get
            Return 4
        End Get
    End Property
    Public Shared ReadOnly Property BITS_TO_A_WORD()
        Get
            Return 32
        End Get
    End Property
    ''' <summary>
    ''' The pieces join into the 64-character Base64 alphabet: 26 upper-case letters, 26 lower-case
    ''' letters, 10 digits, then "+" and "/". A character's position is its 6-bit value, so "A" is
    ''' 0, "a" is 26 and "/" is 63.
    ''' </summary>
    Public Shared ReadOnly Property BASE_64_CHARACTERS()
        Get
            Return ("A" & "BCDEFG" & "HIJKLMN" & "OPQRST" & "UVWXYZ" & "a" & "bcdefghijklmn" & "o" & "pqrst" & "uvw" & "xyz" & "0123" & "4567" & "89+/")
        End Get
    End Property
    ''' <summary>
    ''' From here the properties reach fields inside the function module, or inside modules nested
    ''' in it (ASPX_Inc_MD5, ASPX_Inc_NoHack, ASPX_Inc_Base64). A value set through the page is the
    ''' same value those modules' own methods then read.
    ''' </summary>
    Public Property InstalledObjects() As Object
        Get
            Return ASPX_Admin_Function.InstalledObjects
        End Get
        Set(Value As Object)
            ASPX_Admin_Function.InstalledObjects = Value
        End Set
    End Property
    Public Property o() As Object
        Get
            Return ASPX_Admin_Function.o
        End Get
        Set(Value As Object)
            ASPX_Admin_Function.o = Value
        End Set
    End Property
    Public Property m_lOnBits() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(Value As Object)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = Value
        End Set
    End Property
    Public Property m_l2Power() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(Value As Object)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = Value
        End Set
    End Property
    Public Property server_v1() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(Value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = Value
        End Set
    End Property
    Public Property server_v2() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(Value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_AllStr() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(Value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Str() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(Value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlGet() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(Value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlPost() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(Value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Get() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(Value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Post() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(Value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_i() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(Value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = Value
        End Set
    End Property
    ''' <summary>
    ''' This is an instance field of the Base64 module, separate from the Shared constant
    ''' BASE_64_CHARACTERS above. Changing it does not change that constant.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(Value As Object)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = Value
        End Set
    End Property
    ''' <summary>
    ''' Arguments pass ByRef at both levels, so anything the function module assigns to message or
    ''' gourl reaches the caller's variable. A literal argument, as at 465, is passed as a temporary
    ''' copy.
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
    ''' Because a, b, c and d are ByRef here and in the forwarded call, the MD5 module's update to
    ''' its first argument is written back into the caller's variable through this wrapper.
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
    ''' Each wrapper from here down calls the matching function-module member with the same
    ''' arguments and returns its result as an untyped Object.
    ''' </summary>
    Public Function CheckSytavexDomain()
        Return ASPX_Admin_Function.CheckSytavexDomain()
    End Function
    Public Function SytavexDomainFree()
        Return ASPX_Admin_Function.SytavexDomainFree()
    End Function
    Public Function CheckFile(ByRef FilePath)
        Return ASPX_Admin_Function.CheckFile(FilePath)
    End Function
    Public Function ReadText(ByRef Fileurl, ByRef Charset)
        Return ASPX_Admin_Function.ReadText(Fileurl, Charset)
    End Function
    Public Function IsObjInstalled(ByRef strClassString)
        Return ASPX_Admin_Function.IsObjInstalled(strClassString)
    End Function
    Public Function CreateDir(ByRef sPATH)
        Return ASPX_Admin_Function.CreateDir(sPATH)
    End Function
    Public Function CreateFolder(ByRef sPATH)
        Return ASPX_Admin_Function.CreateFolder(sPATH)
    End Function
    Public Function DelFile(ByRef fPath)
        Return ASPX_Admin_Function.DelFile(fPath)
    End Function
    Public Function rannumkey(ByRef digits)
        Return ASPX_Admin_Function.rannumkey(digits)
    End Function
    Public Function FormatDate(ByRef sTime, ByRef Types)
        Return ASPX_Admin_Function.FormatDate(sTime, Types)
    End Function
    Public Function gotTopic(ByRef Sytavex_Net_Str, ByRef strlen)
        Return ASPX_Admin_Function.gotTopic(Sytavex_Net_Str, strlen)
    End Function
    Public Function getFileInfo(ByRef FileName)
        Return ASPX_Admin_Function.getFileInfo(FileName)
    End Function
    Public Function getPathList(ByRef pathName)
        Return ASPX_Admin_Function.getPathList(pathName)
    End Function
    Public Function getFileIcons(ByRef Sytavex_Net_Str)
        Return ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
    End Function
    Public Function GetTotalSize(ByRef GetLocal, ByRef Sytavex_Net_GetType)
        Return ASPX_Admin_Function.GetTotalSize(GetLocal, Sytavex_Net_GetType)
    End Function
    Public Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
        Return ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function
    Public Function randomStr(ByRef intLength)
        Return ASPX_Admin_Function.randomStr(intLength)
    End Function
    Public Function CopyFiles(ByRef TempSource, ByRef TempEnd)
        Return ASPX_Admin_Function.CopyFiles(TempSource, TempEnd)
    End Function
    Public Function DeleteFiles(ByRef FilePath)
        Return ASPX_Admin_Function.DeleteFiles(FilePath)
    End Function
    Public Function FileExist(ByRef FilePath)
        Return ASPX_Admin_Function.FileExist(FilePath)
    End Function
    Public Function DisI(ByRef b)
        Return ASPX_Admin_Function.DisI(b)
    End Function
    ''' <summary>
    ''' RD and Path take their argument ByVal (the default), unlike most neighbours, so the module
    ''' cannot change the caller's variable through them.
    ''' </summary>
    Public Function RD(sPath)
        Return ASPX_Admin_Function.RD(sPath)
    End Function
    Public Function Path(sPath)
        Return ASPX_Admin_Function.Path(sPath)
    End Function
    Public Function bc(ByRef t, ByRef s)
        Return ASPX_Admin_Function.bc(t, s)
    End Function
    Public Function getcode()
        Return ASPX_Admin_Function.getcode()
    End Function
    Public Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
        Return ASPX_Admin_Function.SendMyMail(mailsend, tomail, title, content)
    End Function
    Public Function PermitLevelIF(ByRef levelstr)
        Return ASPX_Admin_Function.PermitLevelIF(levelstr)
    End Function
    Public Function LoadHtmlStr(ByRef sPath)
        Return ASPX_Admin_Function.LoadHtmlStr(sPath)
    End Function
    Public Function ReadFile(ByRef filePath, ByRef CharSet)
        Return ASPX_Admin_Function.ReadFile(filePath, CharSet)
    End Function
    Public Function showcount(ByRef datatable, ByRef wherestr)
        Return ASPX_Admin_Function.showcount(datatable, wherestr)
    End Function
    Public Function GetContent(ByRef Sytavex_Net_Str, ByRef start, ByRef last, ByRef n)
        Return ASPX_Admin_Function.GetContent(Sytavex_Net_Str, start, last, n)
    End Function
    Public Function addzero(ByRef ID)
        Return ASPX_Admin_Function.addzero(ID)
    End Function
    Public Function CheckShowTimes(ByRef TheChar, ByRef TheString)
        Return ASPX_Admin_Function.CheckShowTimes(TheChar, TheString)
    End Function
    Public Function CopyFolders(ByRef fromfile, ByRef tofile)
        Return ASPX_Admin_Function.CopyFolders(fromfile, tofile)
    End Function
    Public Function SetArchiveBit(ByRef filepath)
        Return ASPX_Admin_Function.SetArchiveBit(filepath)
    End Function
    Public Function ReplaceBadChar(ByRef strChar)
        Return ASPX_Admin_Function.ReplaceBadChar(strChar)
    End Function
    ''' <summary>
    ''' The shift, rotate, add and round helpers all reach ASPX_Inc_MD5 through the function module,
    ''' so they fail if that module's MD5 member is Nothing.
    ''' </summary>
    Public Function LShift(ByRef lValue, ByRef iShiftBits)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
    End Function
    Public Function RShift(ByRef lValue, ByRef iShiftBits)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
    End Function
    Public Function RotateLeft(ByRef lValue, ByRef iShiftBits)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
    End Function
    Public Function AddUnsigned(ByRef lX, ByRef lY)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function
    Public Function md5_F(ByRef x, ByRef y, ByRef z)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x, y, z)
    End Function
    Public Function md5_G(ByRef x, ByRef y, ByRef z)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x, y, z)
    End Function
    Public Function md5_H(ByRef x, ByRef y, ByRef z)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x, y, z)
    End Function
    Public Function md5_I(ByRef x, ByRef y, ByRef z)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x, y, z)
    End Function
    Public Function ConvertToWordArray(ByRef sMessage)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    Public Function WordToHex(ByRef lValue)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function
    Public Function MD5(ByRef sMessage, ByRef stype)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function
    ''' <summary>
    ''' The ASPX_Inc_Function wrappers up to TitleSignIcon take ByVal arguments. Their results are
    ''' pasted directly into HTML tags by the page init below.
    ''' </summary>
    Public Function InStrCheck(cValue, iValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function
    Public Function CheckRadio(sValue, cValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function
    Public Function MCheckRadio(sValue, cValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function
    Public Function CheckSelect(sValue, cValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function
    Public Function CheckNull(sValue, cValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function
    Public Function CheckIsNo(sValue, isValue, noValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function
    Public Function CheckIsValue(cValue, tValue, isValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function
    Public Function TitleSignIcon(tValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function
    Public Function DiffDay(ByRef sTime)
        Return ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function
    Public Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
        Return ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function
    Public Function MyState(ByRef s)
        Return ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
    End Function
    Public Function FilterBadWord(ByRef c, ByRef b)
        Return ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c, b)
    End Function
    Public Function StopBadWord(ByRef c, ByRef b)
        Return ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c, b)
    End Function
    Public Function StopReg(ByRef c, ByRef b)
        Return ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c, b)
    End Function
    Public Function htmlencode2(ByRef Sytavex_Net_Str)
        Return ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function
    Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        Return ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function
    ''' <summary>
    ''' The Base64 wrappers are ByVal except strAnsi2Unicode, which passes its argument ByRef
    ''' through to the module.
    ''' </summary>
    Public Function Base64Encode(asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
    End Function
    Public Function Base64Decode(asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
    End Function
    Public Function strUnicodeLen(asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
    End Function
    Public Function strUnicode2Ansi(asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
    End Function
    Public Function strAnsi2Unicode(ByRef asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function
''' <summary>
''' Order matters. The host object must be set before the modules are created, and the modules must
''' exist before the page's own init runs, since the delegating members above throw
''' NullReferenceException until then.
''' </summary>
    '修改会员表单, 提交到 MemberUpdate.aspx?Action=Edit&ID=; 密码留空则不变
    Public Sub Sytavex_Net_Page_Init()
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' The ID travels as a typed parameter rather than being concatenated into the SQL text. In
        ' CreateParameter, 3 is the ADO integer type, 1 marks an input parameter and 4 is its byte
        ' size.
        Dim cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        sql = "select * from Sytavex_Member where ID=?"
        cmd.CommandText = sql
        ' Val turns the query-string text into a number. A missing ID gives Val("") = 0, and
        ' "12abc" gives 12, so non-numeric input never reaches the SQL text.
        cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, Val(Request.QueryString("ID") & "")))
        rs = cmd.Execute()
        ' Only an empty result set takes this branch. Any row found by ID is used for every field
        ' written below.
        If rs.EOF Then ReturnMsgBox("No such member.", "MemberList.aspx")
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Edit member</title></head><body>")
        ' The form posts back with the record's own ID taken from the row, not the raw
        ' query-string value. "&amp;" is the HTML-escaped form of the "&" separator.
        Response.Write("<form method=""post"" action=""MemberUpdate.aspx?Action=Edit&amp;ID=" & rs("ID") & """>")
        ' Appending "" coerces the field value to a string before HtmlEncode, so a null column is
        ' written as an empty attribute value.
        Response.Write("<p>User name: <input type=""text"" name=""UserName"" maxlength=""50"" value=""" & Server.HtmlEncode(rs("UserName") & "") & """ /></p>")
        ' The password input is always rendered empty, so the stored password value is never sent
        ' back to the browser.
        Response.Write("<p>New password (empty keeps the old one): <input type=""password"" name=""PassWord"" maxlength=""50"" /></p>")
        Response.Write("<p>Level: <select name=""LevelID"">")
        ' Levels are listed by Orders, then by ID to settle ties. The option order in the
        ' drop-down follows this query.
        sqlc = "select ID,LevelName from Sytavex_MemberLevel order by Orders,ID"
        rsc = Conn.Execute(sqlc)
        Do While Not rsc.EOF
            ' Both IDs are compared as strings (each has "" appended). The text CheckSelect
            ' returns is inserted inside the opening option tag, so it can mark the level that
            ' matches the member's LevelID.
            Response.Write("<option value=""" & rsc("ID") & """" & CheckSelect(rsc("ID") & "", rs("LevelID") & "") & ">" & Server.HtmlEncode(rsc("LevelName") & "") & "</option>")
            rsc.MoveNext()
        Loop
        ' rsc is closed here, while rs stays open because the fields below still read from it.
        rsc.Close()
        Response.Write("</select></p>")
        Response.Write("<p>Real name: <input type=""text"" name=""TrueName"" value=""" & Server.HtmlEncode(rs("TrueName") & "") & """ /></p>")
        ' CheckRadio is called once per radio button with that button's own value, "1" or "0", and
        ' its returned text is placed inside that input tag.
        Response.Write("<p>Gender: <input type=""radio"" name=""Gender"" value=""1""" & CheckRadio(rs("Gender") & "", "1") & " />Male <input type=""radio"" name=""Gender"" value=""0""" & CheckRadio(rs("Gender") & "", "0") & " />Female</p>")
        ' Each entry is "column|label". For "Tel|Telephone", pair(0) = "Tel" serves as both the
        ' input name and the rs column, and pair(1) = "Telephone" is the visible label. Fields
        ' appear in array order.
        For Each f In New String() {"Email|E-mail", "Tel|Telephone", "Mobile|Mobile", "QQ|QQ", "MSN|MSN", "Company|Company", "Address|Address", "PostCode|Post code", "Http|Home page"}
            Dim pair = Split(f, "|")
            ' The label is written as-is from the fixed array above, while the column value is
            ' HTML-encoded.
            Response.Write("<p>" & pair(1) & ": <input type=""text"" name=""" & pair(0) & """ value=""" & Server.HtmlEncode(rs(pair(0)) & "") & """ /></p>")
        Next
        Response.Write("<p>Approved: <input type=""radio"" name=""IsCheck"" value=""1""" & CheckRadio(rs("IsCheck") & "", "1") & " />Yes <input type=""radio"" name=""IsCheck"" value=""0""" & CheckRadio(rs("IsCheck") & "", "0") & " />No</p>")
        Response.Write("<p>Locked: <input type=""radio"" name=""IsLock"" value=""1""" & CheckRadio(rs("IsLock") & "", "1") & " />Yes <input type=""radio"" name=""IsLock"" value=""0""" & CheckRadio(rs("IsLock") & "", "0") & " />No</p>")
        ' Read-only login details are shown as text and have no input, so posting the form does
        ' not submit them.
        Response.Write("<p>Logins: " & rs("LoginTimes") & ", last " & rs("LastLoginTime") & " from " & Server.HtmlEncode(rs("LastLoginIP") & "") & "; added " & rs("AddTime") & "</p>")
        Response.Write("<p><input type=""submit"" value=""Save"" /></p></form></body></html>")
        ' rs is closed only after the last field read and the closing tags are written.
        rs.Close()
    End Sub

''' <summary>
''' ASP.NET creates a new page instance per request, so this whole sequence, and the three helper
''' modules, are rebuilt on every request.
''' </summary>
Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
Sytavex_Net_Host_Class_Object = Me
Sytavex_Net_InitIncludeFiles()
Sytavex_Net_Page_Init()
End Sub
End Class
