' Renders an admin product list: on each load the page stores itself as the host object, builds
' four helpers (connection, admin checks, utility functions, paging), then writes a search form
' and one page of a product table straight into the response. Nearly every other member is a thin
' pass-through that forwards a call or a property read or write to ASPX_Conn, ASPX_Admin_Function
' (or its MD5, NoHack, Base64 and Function sub-objects) or ASPX_Admin_Page. Those pass-throughs
' work only while the helpers exist. The required call order is therefore Page_Load, then
' Sytavex_Net_InitIncludeFiles, then Sytavex_Net_Page_Init.
Imports System.Web
Imports System.Web.UI
Partial Public Class _Admin_ProShowList
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' These are declared without As, so each is an Object and late bound. In
    ''' Sytavex_Net_Page_Init, rs holds the product recordset, iii counts the rows written on the
    ''' current page, and i holds the current product ID.
    ''' </summary>
    Public sql, rs, iii, i, rs_c, j, showclass '内置变量申明
    '以下参数要手工在子类的Load中赋值, 变量: i, Total, Num, P
    Public sqlcon, csqlcon, cid, cids, KeyWord, ParentID
    ''' <summary>
    ''' This is the page size of the product table: it becomes rs.PageSize, so at most 12 rows are
    ''' written per request.
    ''' </summary>
    Public Const Max As Integer = 12
    ''' <summary>
    ''' P is the requested page number, Total is the record count, and Num starts at 0 before
    ''' ShowPage. The clamp after ShowPage relies on ShowPage leaving a page count in Num through
    ''' its ByRef parameter; if Num stayed 0, any P of 1 or more would drop to 0 and the first page
    ''' would show.
    ''' </summary>
    Public P, Total, Num
    Public IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig, DataBaseName, ExtName
    Public SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword
    Public AdminCheckID, AdminCheckUserName, AdminCheckPassWord, AdminCheckIsAdmin, AdminCheckLoginState

    ''' <summary>
    ''' Stays Nothing until Sytavex_Net_InitIncludeFiles runs, and becomes Nothing again after
    ''' Sytavex_Net_UnloadIncludeFiles. Conn, ConnStr, DB, CloseConn and CloseRs all go through it.
    ''' </summary>
    Public ASPX_Conn As _Conn 'SQL库联接类
    ''' <summary>
    ''' Getter and setter pass straight through, so assigning Conn here replaces the helper's
    ''' connection object. The ADODB command in Sytavex_Net_Page_Init reads this property as its
    ''' ActiveConnection.
    ''' </summary>
    Public Shadows Property Conn As Object
        Get
            Return ASPX_Conn.Conn
        End Get
        Set(value As Object)
            ASPX_Conn.Conn = value
        End Set
    End Property
    Public Shadows Property ConnStr As Object
        Get
            Return ASPX_Conn.ConnStr
        End Get
        Set(value As Object)
            ASPX_Conn.ConnStr = value
        End Set
    End Property
    Public Shadows Property DB As Object
        Get
            Return ASPX_Conn.DB
        End Get
        Set(value As Object)
            ASPX_Conn.DB = value
        End Set
    End Property
    ''' <summary>
    ''' With no return type these return Object, and the value is whatever the connection helper
    ''' returns.
    ''' </summary>
    Public Shadows Function CloseConn()
        Return ASPX_Conn.CloseConn()
    End Function
    Public Shadows Function CloseRs()
        Return ASPX_Conn.CloseRs
    End Function
    ''' <summary>
    ''' Each of these shared properties returns a string equal to its own name, so code comparing
    ''' against them compares plain text.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn()
        Get
            Return "CE_Conn"
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS()
        Get
            Return "CE_RS"
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO()
        Get
            Return "CE_FSO"
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP()
        Get
            Return "CE_HTTP"
        End Get
    End Property
    ''' <summary>
    ''' This property returns the literal text "Charsetutf8". The page head is written with
    ''' _Inc_Const.Charsetutf8 instead, so changing this property does not change the page output.
    ''' </summary>
    Public Shared ReadOnly Property Charsetutf8()
        Get
            Return "Charsetutf8"
        End Get
    End Property
    ''' <summary>
    ''' These three fit together: BITS_TO_A_WORD 32 = BITS_TO_A_BYTE 8 × BYTES_TO_A_WORD 4, which
    ''' matches the 32-bit words that MD5 works on.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_BYTE()
        Get
            Return 8  'BITS_TO_A_BYTE
        End Get
    End Property
    Public Shared ReadOnly Property BYTES_TO_A_WORD()
        Get
            Return 4  'BYTES_TO_A_WORD
        End Get
    End Property
    Public Shared ReadOnly Property BITS_TO_A_WORD()
        Get
            Return 32 ' BITS_TO_A_WORD
        End Get
    End Property
    ''' <summary>
    ''' This is the standard 64-character Base64 alphabet followed by '=' as the padding character,
    ''' 65 characters in all, so index 64 is the pad.
    ''' </summary>
    Public Shared ReadOnly Property BASE_64_CHARACTERS()
        Get
            Return "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/="
        End Get
    End Property
    ''' <summary>
    ''' Unlike most forwarders these two are not Shadows. Both read and write the state held by the
    ''' function helper, not by the page.
    ''' </summary>
    Public Property InstalledObjects() As Object
        Get
            Return ASPX_Admin_Function.InstalledObjects
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.InstalledObjects = value
        End Set
    End Property
    Public Property o() As Object
        Get
            Return ASPX_Admin_Function.o
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.o = value
        End Set
    End Property
    ''' <summary>
    ''' These forward to tables inside the MD5 sub-helper, so setting them here changes the values
    ''' used by every later hash computed through MD5.
    ''' </summary>
    Public Property m_lOnBits() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property
    Public Property m_l2Power() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property
    ''' <summary>
    ''' Each of these NoHack properties reads or writes the NoHack sub-helper's state directly, so a
    ''' value set through the page is what that helper sees on its next use.
    ''' </summary>
    Public Shadows Property server_v1() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
        End Set
    End Property
    Public Shadows Property server_v2() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
        End Set
    End Property
    Public Shadows Property CSB_NoSqlHack_AllStr() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
        End Set
    End Property
    Public Shadows Property CSB_NoSqlHack_Str() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
        End Set
    End Property
    Public Shadows Property CSB_NoSqlHack_ComeUrlGet() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
        End Set
    End Property
    Public Shadows Property CSB_NoSqlHack_ComeUrlPost() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
        End Set
    End Property
    Public Shadows Property CSB_NoSqlHack_Get() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
        End Set
    End Property
    Public Shadows Property CSB_NoSqlHack_Post() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
        End Set
    End Property
    Public Shadows Property CSB_NoSqlHack_i() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
        End Set
    End Property
    ''' <summary>
    ''' This forwards to the Base64 sub-helper's own alphabet. It is separate from the shared
    ''' BASE_64_CHARACTERS above, whose value is fixed text and cannot be set.
    ''' </summary>
    Public Shadows Property sBASE_64_CHARACTERS() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property
    ''' <summary>
    ''' The arguments are untyped and ByRef, so when a caller passes a variable, any change the
    ''' helper makes to it is visible to the caller afterwards.
    ''' </summary>
    Public Shadows Sub ReturnMsgBox(ByRef message, ByRef gourl)
        ASPX_Admin_Function.ReturnMsgBox(message, gourl)
    End Sub
    Public Shadows Sub ReturnNoBox(ByRef gourl)
        ASPX_Admin_Function.ReturnNoBox(gourl)
    End Sub
    Public Shadows Sub ReturnHtmlInfo(ByRef title, ByRef info, ByRef gourl)
        ASPX_Admin_Function.ReturnHtmlInfo(title, info, gourl)
    End Sub
    Public Shadows Sub ReturnHtmlInfo2(ByRef title, ByRef info)
        ASPX_Admin_Function.ReturnHtmlInfo2(title, info)
    End Sub
    Public Shadows Sub ReturnErrMessage(ByRef title, ByRef info)
        ASPX_Admin_Function.ReturnErrMessage(title, info)
    End Sub
    ''' <summary>
    ''' Being Subs, these return nothing. Any result reaches the caller only through the ByRef
    ''' arguments, such as a, or through the MD5 sub-helper's own state.
    ''' </summary>
    Public Shadows Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
    End Sub
    Public Shadows Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
    End Sub
    Public Shadows Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
    End Sub
    Public Shadows Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
    End Sub
    ''' <summary>
    ''' From here the functions return whatever ASPX_Admin_Function returns, typed Object, and they
    ''' throw if that helper is Nothing.
    ''' </summary>
    Public Shadows Function CheckSytavexDomain() As Object
        Return ASPX_Admin_Function.CheckSytavexDomain()
    End Function
    Public Shadows Function SytavexDomainFree() As Object
        Return ASPX_Admin_Function.SytavexDomainFree()
    End Function
    Public Shadows Function CheckFile(ByRef FilePath) As Object
        Return ASPX_Admin_Function.CheckFile(FilePath)
    End Function
    Public Shadows Function ReadText(ByRef Fileurl, ByRef Charset) As Object
        Return ASPX_Admin_Function.ReadText(Fileurl, Charset)
    End Function
    Public Shadows Function IsObjInstalled(ByRef strClassString) As Object
        Return ASPX_Admin_Function.IsObjInstalled(strClassString)
    End Function
    Public Shadows Function CreateDir(ByRef sPATH) As Object
        Return ASPX_Admin_Function.CreateDir(sPATH)
    End Function
    Public Shadows Function CreateFolder(ByRef sPATH) As Object
        Return ASPX_Admin_Function.CreateFolder(sPATH)
    End Function
    Public Shadows Function DelFile(ByRef fPath) As Object
        Return ASPX_Admin_Function.DelFile(fPath)
    End Function
    Public Shadows Function rannumkey(ByRef digits) As Object
        Return ASPX_Admin_Function.rannumkey(digits)
    End Function
    Public Shadows Function FormatDate(ByRef sTime, ByRef Types) As Object
        Return ASPX_Admin_Function.FormatDate(sTime, Types)
    End Function
    Public Shadows Function gotTopic(ByRef Sytavex_Net_Str, ByRef strlen) As Object
        Return ASPX_Admin_Function.gotTopic(Sytavex_Net_Str, strlen)
    End Function
    Public Shadows Function getFileInfo(ByRef FileName) As Object
        Return ASPX_Admin_Function.getFileInfo(FileName)
    End Function
    Public Shadows Function getPathList(ByRef pathName) As Object
        Return ASPX_Admin_Function.getPathList(pathName)
    End Function
    Public Shadows Function getFileIcons(ByRef Sytavex_Net_Str) As Object
        Return ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
    End Function
    Public Shadows Function GetTotalSize(ByRef GetLocal, ByRef Sytavex_Net_GetType) As Object
        Return ASPX_Admin_Function.GetTotalSize(GetLocal, Sytavex_Net_GetType)
    End Function
    Public Shadows Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType) As Object
        Return ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function
    Public Shadows Function randomStr(ByRef intLength) As Object
        Return ASPX_Admin_Function.randomStr(intLength)
    End Function
    Public Shadows Function CopyFiles(ByRef TempSource, ByRef TempEnd) As Object
        Return ASPX_Admin_Function.CopyFiles(TempSource, TempEnd)
    End Function
    Public Shadows Function DeleteFiles(ByRef FilePath) As Object
        Return ASPX_Admin_Function.DeleteFiles(FilePath)
    End Function
    Public Shadows Function FileExist(ByRef FilePath) As Object
        Return ASPX_Admin_Function.FileExist(FilePath)
    End Function
    Public Shadows Function DisI(ByRef b) As Object
        Return ASPX_Admin_Function.DisI(b)
    End Function
    ''' <summary>
    ''' RD and Path take sPath ByVal, unlike their neighbours, so a change the helper makes to sPath
    ''' does not reach the caller.
    ''' </summary>
    Public Shadows Function RD(sPath) As Object
        Return ASPX_Admin_Function.RD(sPath)
    End Function
    Public Shadows Function Path(sPath) As Object
        Return ASPX_Admin_Function.Path(sPath)
    End Function
    Public Shadows Function bc(ByRef t, ByRef s) As Object
        Return ASPX_Admin_Function.bc(t, s)
    End Function
    Public Shadows Function getcode() As Object
        Return ASPX_Admin_Function.getcode()
    End Function
    Public Shadows Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content) As Object
        Return ASPX_Admin_Function.SendMyMail(mailsend, tomail, title, content)
    End Function
    Public Shadows Function PermitLevelIF(ByRef levelstr) As Object
        Return ASPX_Admin_Function.PermitLevelIF(levelstr)
    End Function
    Public Shadows Function LoadHtmlStr(ByRef sPath) As Object
        Return ASPX_Admin_Function.LoadHtmlStr(sPath)
    End Function
    Public Shadows Function ReadFile(ByRef filePath, ByRef CharSet) As Object
        Return ASPX_Admin_Function.ReadFile(filePath, CharSet)
    End Function
    Public Shadows Function showcount(ByRef datatable, ByRef wherestr) As Object
        Return ASPX_Admin_Function.showcount(datatable, wherestr)
    End Function
    Public Shadows Function GetContent(ByRef Sytavex_Net_Str, ByRef start, ByRef last, ByRef n) As Object
        Return ASPX_Admin_Function.GetContent(Sytavex_Net_Str, start, last, n)
    End Function
    Public Shadows Function addzero(ByRef ID) As Object
        Return ASPX_Admin_Function.addzero(ID)
    End Function
    Public Shadows Function CheckShowTimes(ByRef TheChar, ByRef TheString) As Object
        Return ASPX_Admin_Function.CheckShowTimes(TheChar, TheString)
    End Function
    Public Shadows Function CopyFolders(ByRef fromfile, ByRef tofile) As Object
        Return ASPX_Admin_Function.CopyFolders(fromfile, tofile)
    End Function
    Public Shadows Function SetArchiveBit(ByRef filepath) As Object
        Return ASPX_Admin_Function.SetArchiveBit(filepath)
    End Function
    Public Shadows Function ReplaceBadChar(ByRef strChar) As Object
        Return ASPX_Admin_Function.ReplaceBadChar(strChar)
    End Function
    ''' <summary>
    ''' These bit and word routines go to the MD5 sub-helper, the same object that m_lOnBits and
    ''' m_l2Power write into.
    ''' </summary>
    Public Shadows Function LShift(ByRef lValue, ByRef iShiftBits) As Object
        Return ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
    End Function
    Public Shadows Function RShift(ByRef lValue, ByRef iShiftBits) As Object
        Return ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
    End Function
    Public Shadows Function RotateLeft(ByRef lValue, ByRef iShiftBits) As Object
        Return ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
    End Function
    Public Shadows Function AddUnsigned(ByRef lX, ByRef lY) As Object
        Return ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function
    Public Shadows Function md5_F(ByRef x, ByRef y, ByRef z) As Object
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x, y, z)
    End Function
    Public Shadows Function md5_G(ByRef x, ByRef y, ByRef z) As Object
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x, y, z)
    End Function
    Public Shadows Function md5_H(ByRef x, ByRef y, ByRef z) As Object
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x, y, z)
    End Function
    Public Shadows Function md5_I(ByRef x, ByRef y, ByRef z) As Object
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x, y, z)
    End Function
    Public Shadows Function ConvertToWordArray(ByRef sMessage) As Object
        Return ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    Public Shadows Function WordToHex(ByRef lValue) As Object
        Return ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function
    ''' <summary>
    ''' MD5 is the entry point that the bit routines above support. The stype value is passed
    ''' through unchanged to the sub-helper.
    ''' </summary>
    Public Shadows Function MD5(ByRef sMessage, ByRef stype) As Object
        Return ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)

    End Function
    ''' <summary>
    ''' These helpers take their arguments ByVal (the default), so the helper cannot alter the
    ''' caller's variables.
    ''' </summary>
    Public Shadows Function InStrCheck(cValue, iValue) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function
    Public Shadows Function CheckRadio(sValue, cValue) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function
    Public Shadows Function MCheckRadio(sValue, cValue) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)

    End Function
    Public Shadows Function CheckSelect(sValue, cValue) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)

    End Function
    Public Shadows Function CheckNull(sValue, cValue) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)

    End Function
    Public Shadows Function CheckIsNo(sValue, isValue, noValue) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function
    Public Shadows Function CheckIsValue(cValue, tValue, isValue) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function
    Public Shadows Function TitleSignIcon(tValue) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function
    Public Shadows Function DiffDay(ByRef sTime) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)

    End Function
    Public Shadows Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)

    End Function
    Public Shadows Function MyState(ByRef s) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)

    End Function
    Public Shadows Function FilterBadWord(ByRef c, ByRef b) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c, b)

    End Function
    Public Shadows Function StopBadWord(ByRef c, ByRef b) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c, b)

    End Function
    Public Shadows Function StopReg(ByRef c, ByRef b) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c, b)

    End Function
    Public Shadows Function htmlencode2(ByRef Sytavex_Net_Str) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)

    End Function
    Public Shadows Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)

    End Function
    ''' <summary>
    ''' Base64Encode and Base64Decode use the sub-helper whose alphabet sBASE_64_CHARACTERS exposes.
    ''' </summary>
    Public Shadows Function Base64Encode(asContents) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)

    End Function
    Public Shadows Function Base64Decode(asContents) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)

    End Function
    Public Shadows Function strUnicodeLen(asContents) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)

    End Function
    Public Shadows Function strUnicode2Ansi(asContents) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)

    End Function
    Public Shadows Function strAnsi2Unicode(ByRef asContents) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)

    End Function
    ''' <summary>
    ''' This is not Shadows and is the only member that forwards to ASPX_Admin_Page. Its parameters
    ''' Total, Max, P and Num hide the same-named fields inside this method, and being ByRef they
    ''' let the paging helper write back into the caller's variables, which is how Num gets its page
    ''' count.
    ''' </summary>
    Public Function ShowPage(ByRef Total, ByRef Max, ByRef P, ByRef Num) As Object
        Return ASPX_Admin_Page.ShowPage(Total, Max, P, Num)
    End Function

    ''' <summary>
    ''' Created only by Sytavex_Net_InitIncludeFiles and set back to Nothing by
    ''' Sytavex_Net_UnloadIncludeFiles.
    ''' </summary>
    Public ASPX_Admin_Admin As _Admin_Admin
    ''' <summary>
    ''' ASPX_Admin_Function receives most of the forwarding calls, and ASPX_Admin_Page receives only
    ''' ShowPage. ASPX_Admin_Admin is not used by any forwarder and is touched only in init, unload
    ''' and page init.
    ''' </summary>
    Public ASPX_Admin_Function As _Admin_Function
    Public ASPX_Admin_Page As _Admin_Page

    ''' <summary>
    ''' Builds the four helpers in a fixed order: connection, admin checks, utility functions,
    ''' paging. Each helper gets the host reference before its own Sytavex_Net_InitIncludeFiles is
    ''' called, so the reference is already in place when that call runs. Every forwarding member in
    ''' this class dereferences one of these fields, so none of them may be used before this routine
    ''' has run; doing so raises a NullReferenceException.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()
        ASPX_Conn = New _Conn  '联接数据库类
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()

        ASPX_Admin_Admin = New _Admin_Admin
        ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()

        ASPX_Admin_Function = New _Admin_Function
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()

        ASPX_Admin_Page = New _Admin_Page
        ASPX_Admin_Page.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Page.Sytavex_Net_InitIncludeFiles()
    End Sub
    ''' <summary>
    ''' Tears down in the same order as set-up and sets each field back to Nothing. There are no
    ''' Nothing checks, so a call before Sytavex_Net_InitIncludeFiles or a second call raises a
    ''' NullReferenceException on ASPX_Conn, and the remaining helpers are then not unloaded. After
    ''' this returns, every forwarding member fails the same way until init runs again.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing

        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing

        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing

        ASPX_Admin_Page.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Page = Nothing
    End Sub


    ''' <summary>
    ''' Holds the page itself once Page_Load has run. Sytavex_Net_InitIncludeFiles copies it into
    ''' each helper. It is typed Object, so anything reached through it is late bound.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object As Object

    '产品列表: cid 按栏目筛选, KeyWord 按名称查找, 每页 Max 条; 修改 ProShowEdit.aspx?ID=, 图片 ProImage.aspx?ID=, 删除 ProShowUpdate.aspx?Action=Del&ID=, 预览 RedirectPage.aspx
    Public Sub Sytavex_Net_Page_Init()
        ' Only three helpers get a page-init call. ASPX_Admin_Page is used here solely through
        ' ShowPage.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' Val gives 0 for a missing or non-numeric value and reads only the leading number, so
        ' "abc" gives 0 and "7x" gives 7. A cid of 0 means all catalogs, matching the All option's
        ' value.
        cid = Val(Request.QueryString("cid"))
        ' Appending "" turns a missing query value into an empty string before Trim. An empty
        ' KeyWord yields the pattern "%%", which matches every non-null title.
        KeyWord = Trim(Request.QueryString("KeyWord") & "")
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Products</title></head><body>")
        Response.Write("<form method=""get"" action=""ProShowList.aspx"">Catalog <select name=""cid""><option value=""0"">All</option>")
        ' The option markup comes from the function helper and is given the current cid. It is
        ' written between the All option and the closing select tag.
        Response.Write(ASPX_Admin_Function.CatalogOptions(cid))
        ' The keyword is echoed back HTML-encoded, so quotes or angle brackets typed into the
        ' search box cannot break out of the quoted value attribute.
        Response.Write("</select> Name <input type=""text"" name=""KeyWord"" value=""" & Server.HtmlEncode(KeyWord) & """ /> <input type=""submit"" value=""Search"" /></form>")
        Response.Write("<p><a href=""ProShowAdd.aspx?cid=" & cid & """>Add product</a></p>")
        ' The command is created late bound through COM. Its ? placeholders are positional, so
        ' parameters bind in the order they are appended.
        Dim cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        ' The clause (?=0 or P.ParentID=?) turns the catalog filter off when cid is 0; with cid 5,
        ' 5=0 is false, so only ParentID 5 rows pass. The left join keeps products with no
        ' matching catalog, leaving CatalogName null. Rows are ordered with IsTop rows first, then
        ' by ID descending.
        cmd.CommandText = "select P.ID,P.ParentID,P.Title,P.CodeID,P.Price,P.Hits,C.title as CatalogName from Sytavex_Product P left join sytavex_catalog C on P.ParentID=C.ID where (?=0 or P.ParentID=?) and P.Title like ? order by P.IsTop desc,P.ID desc"
        ' The two placeholders each need their own value, so cid is appended twice, in order. In
        ' ADO, type 3 is adInteger and direction 1 is adParamInput.
        cmd.Parameters.Append(cmd.CreateParameter("cid", 3, 1, 4, cid))
        cmd.Parameters.Append(cmd.CreateParameter("cid", 3, 1, 4, cid))
        ' Type 202 is adVarWChar. Wrapping the value in % makes this a substring match, and any %
        ' or _ typed into KeyWord keeps its LIKE meaning.
        cmd.Parameters.Append(cmd.CreateParameter("key", 202, 1, 255, "%" & KeyWord & "%"))
        rs = cmd.Execute()
        ' Setting PageSize to Max is what lets AbsolutePage later jump in steps of 12 rows.
        rs.PageSize = Max
        ' A missing page argument gives P = 0, which the checks below treat like page 1. Total is
        ' taken from the recordset's RecordCount.
        P = Val(Request.QueryString("page")) : Total = rs.RecordCount : Num = 0
        ' The pager is written above the table, and rs.PageSize is passed as the Max argument.
        Response.Write("<p>" & ShowPage(Total, rs.PageSize, P, Num) & "</p><table border=""1"">")
        Response.Write("<tr><th>ID</th><th>Catalog</th><th>Name</th><th>Code</th><th>Price</th><th>Hits</th><th></th></tr>")
        ' Example: with 30 rows, 12 per page and Num left at 3, a request for page=9 is clamped to
        ' page 3.
        If P > Num Then P = Num
        ' The jump happens only when rows exist and P is above 1. Pages 0 and 1 start at the first
        ' row, and the EOF check keeps AbsolutePage from being set on an empty result.
        If Not rs.EOF And P > 1 Then rs.AbsolutePage = P
        iii = 0
        ' The loop ends at whichever comes first, the end of the data or PageSize rows. Example:
        ' page 3 of 30 rows writes rows 25 to 30, six rows, and stops on EOF.
        Do While Not rs.EOF And iii < rs.PageSize
            ' The ID is read once because it is reused in the ID cell and in all four action
            ' links.
            i = rs("ID")
            ' The text columns get & "" so a database null becomes an empty string before
            ' HtmlEncode. ID, Price and Hits are written as they come.
            Response.Write("<tr><td>" & i & "</td><td>" & Server.HtmlEncode(rs("CatalogName") & "") & "</td><td>" & Server.HtmlEncode(rs("Title") & "") & "</td><td>" & Server.HtmlEncode(rs("CodeID") & "") & "</td><td>" & rs("Price") & "</td><td>" & rs("Hits"))
            ' Inside href attributes &amp; is the HTML-escaped ampersand, so the browser sends a
            ' plain & between query arguments. The Preview link passes the product's ParentID as
            ' SID.
            Response.Write("</td><td><a href=""ProShowEdit.aspx?ID=" & i & """>Edit</a> <a href=""ProImage.aspx?ID=" & i & """>Images</a> <a href=""ProShowUpdate.aspx?Action=Del&amp;ID=" & i & """>Delete</a> <a href=""RedirectPage.aspx?SID=" & rs("ParentID") & "&amp;PostID=" & i & """ target=""_blank"">Preview</a></td></tr>")
            iii = iii + 1
            ' Without MoveNext the loop would write the same row until iii reached PageSize.
            rs.MoveNext()
        Loop
        ' Only the recordset is closed here; the connection behind Conn is left as it is.
        rs.Close()
        ' This closes the table, body and html elements opened earlier in this routine.
        Response.Write("</table></body></html>")
    End Sub

    ''' <summary>
    ''' Runs on every page load, postbacks included. The host reference must be set before
    ''' Sytavex_Net_InitIncludeFiles, because that routine copies it into each helper; if the order
    ''' were reversed, every helper would receive Nothing. Sytavex_Net_Page_Init comes last so that
    ''' the page work can rely on all four helpers existing.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        Sytavex_Net_Host_Class_Object = Me
        Me.Sytavex_Net_InitIncludeFiles()
        Me.Sytavex_Net_Page_Init()
    End Sub

End Class
