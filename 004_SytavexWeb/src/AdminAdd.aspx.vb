' Serves a page that writes an HTML form for adding an administrator. On Load the page stores
' itself as the host object, then builds three components and initializes each one. It then runs
' each component's Page_Init before writing the form markup. Every other instance property and
' method only forwards to one of those components, or to a helper reached through
' ASPX_Admin_Function, so they work only between initialization and unload. The Shared read-only
' properties return fixed literals and need neither an instance nor initialization.
Imports System.IO
Imports Microsoft.VisualBasic
Imports System.Web
Partial Public Class _Admin_AdminAdd
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' These fields have no As clause, so they are Object and late-bound.
    ''' Sytavex_Net_Host_Class_Object is the only one assigned in this class: Page_Load sets it to
    ''' the page, and Sytavex_Net_InitIncludeFiles copies it into each component.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object, IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig, DataBaseName, ExtName, SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword
    ''' <summary>
    ''' Nothing in this class assigns or reads these fields. Any value they hold must come from
    ''' outside the class, for example through the host reference the components receive.
    ''' </summary>
    Public AdminCheckID, AdminCheckUserName, AdminCheckPassWord, AdminCheckIsAdmin, AdminCheckLoginState
    ''' <summary>
    ''' Components stay Nothing until Sytavex_Net_InitIncludeFiles runs, and become Nothing again
    ''' after Sytavex_Net_UnloadIncludeFiles.
    ''' </summary>
    Public ASPX_Conn As _Conn
    ''' <summary>
    ''' Created second in Sytavex_Net_InitIncludeFiles, after ASPX_Conn and before
    ''' ASPX_Admin_Function.
    ''' </summary>
    Public ASPX_Admin_Admin As _Admin_Admin
    Public ASPX_Admin_Function As _Admin_Function

    ''' <summary>
    ''' Each component gets the host reference before its own Sytavex_Net_InitIncludeFiles runs, so
    ''' that init can already reach back into this page. Components are set up in a fixed order:
    ''' Conn, then Admin_Admin, then Admin_Function. If the host field were still Nothing here,
    ''' every component would receive Nothing.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()
        ASPX_Conn = New _Conn
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Admin = New _Admin_Admin
        ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Function = New _Admin_Function
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
    End Sub

    ''' <summary>
    ''' Assumes Sytavex_Net_InitIncludeFiles has run. Otherwise the first line throws
    ''' NullReferenceException. A second call also throws, because the fields are already Nothing.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ' Components are unloaded in the same order they were created, not in reverse. Each field
        ' is cleared only after that component's own unload returns, so during its unload the
        ' component is still reachable through this page.
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing
    End Sub

    '添加管理员表单,提交到 AdminUpdate.aspx?Action=Add
    Public Sub Sytavex_Net_Page_Init()
        ' The components' Page_Init calls run before any markup is written. Anything they send to
        ' Response therefore appears ahead of the opening html tag.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' The head uses _Inc_Const.Charsetutf8, a member of another class, not the Charsetutf8
        ' declared on this page. Whatever it returns is inserted into the head as raw text.
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Add administrator</title></head><body>")
        ' The posted body carries two keys, AdminName and PassWord. The Action=Add query string
        ' travels in the URL, not in the form fields.
        Response.Write("<form method=""post"" action=""AdminUpdate.aspx?Action=Add"">")
        ' maxlength only limits typing in the browser. It places no bound on the values
        ' AdminUpdate.aspx receives.
        Response.Write("<p>Name: <input type=""text"" name=""AdminName"" maxlength=""50"" /></p>")
        Response.Write("<p>Password: <input type=""password"" name=""PassWord"" maxlength=""50"" /></p>")
        Response.Write("<p><input type=""submit"" value=""Add"" /></p></form></body></html>")
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This must run before Sytavex_Net_InitIncludeFiles, which copies this field into each
        ' component. Sytavex_Net_Page_Init must run after initialization, or its first line hits a
        ' Nothing component.
        Sytavex_Net_Host_Class_Object = Me
        Call Sytavex_Net_InitIncludeFiles()
        Call Sytavex_Net_Page_Init()
    End Sub

    ''' <summary>
    ''' Like every instance member below, this holds no state of its own; it reads and writes the
    ''' component's member. Called before Sytavex_Net_InitIncludeFiles or after unload, it throws
    ''' NullReferenceException.
    ''' </summary>
    Public Property Conn()
        Get
            Return ASPX_Conn.Conn
        End Get
        Set(ByVal value)
            ASPX_Conn.Conn = value
        End Set
    End Property
    Public Property ConnStr()
        Get
            Return ASPX_Conn.ConnStr
        End Get
        Set(ByVal value)
            ASPX_Conn.ConnStr = value
        End Set
    End Property
    Public Property DB()
        Get
            Return ASPX_Conn.DB
        End Get
        Set(ByVal value)
            ASPX_Conn.DB = value
        End Set
    End Property
    ''' <summary>
    ''' Has no As clause, so it returns Object, passing through whatever ASPX_Conn.CloseConn
    ''' returns.
    ''' </summary>
    Public Function CloseConn()
        Return ASPX_Conn.CloseConn()
    End Function
    Public Function CloseRs()
        Return ASPX_Conn.CloseRs()
    End Function
    ''' <summary>
    ''' The Shared literals from here down are available without a page instance and do not depend
    ''' on any component being initialized.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn()
        Get
            Return "Connection"
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS()
        Get
            Return "Recordset"
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO()
        Get
            Return "Scripting.FileSystemObject"
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP()
        Get
            Return "MSXML2.XMLHTTP"
        End Get
    End Property
    Public Shared ReadOnly Property Charsetutf8()
        Get
            Return "utf-8"
        End Get
    End Property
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

    ''' <summary>
    ''' Kept consistent with the two previous values: 8 bits per byte times 4 bytes per word gives
    ''' 32.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_WORD()
        Get
            Return 32
        End Get
    End Property
    Public Shared ReadOnly Property BASE_64_CHARACTERS()
        Get
            Return "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789+/"
        End Get
    End Property
    ''' <summary>
    ''' InstalledObjects and o forward to the same-named members of ASPX_Admin_Function. An
    ''' assignment here changes the value that component itself reads.
    ''' </summary>
    Public Property InstalledObjects()
        Get
            Return ASPX_Admin_Function.InstalledObjects
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.InstalledObjects = value
        End Set
    End Property
    Public Property o()
        Get
            Return ASPX_Admin_Function.o
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.o = value
        End Set
    End Property
    ''' <summary>
    ''' This reaches two levels deep, through ASPX_Admin_Function into its ASPX_Inc_MD5, so that
    ''' inner member must already be set by the function component's own initialization. An
    ''' assignment replaces the value the MD5 helper uses.
    ''' </summary>
    Public Property m_lOnBits()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property

    Public Property m_l2Power()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property

    ''' <summary>
    ''' The server_v and CSB_NoSqlHack properties all forward to
    ''' ASPX_Admin_Function.ASPX_Inc_NoHack. Reading or writing them here is the same as reading or
    ''' writing them on that helper.
    ''' </summary>
    Public Property server_v1()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
        End Set
    End Property
    Public Property server_v2()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_AllStr()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Str()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlGet()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlPost()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Get()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Post()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_i()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
        End Set
    End Property
    ''' <summary>
    ''' This is the Base64 helper's own instance value and is separate storage from the Shared
    ''' BASE_64_CHARACTERS literal on this page. Assigning one does not change the other.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property

    ''' <summary>
    ''' The arguments are ByRef. If the component's parameters are also ByRef, any assignment it
    ''' makes to message or gourl flows back to the caller's variables.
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
    ''' The four md5 round Subs return nothing. Because every argument is ByRef, any result can only
    ''' reach the caller through assignments the MD5 helper makes to its arguments, such as a,
    ''' provided its parameters are ByRef as well.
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
    ''' The functions from here to ReplaceBadChar forward to ASPX_Admin_Function and return its
    ''' result unchanged, as Object.
    ''' </summary>
    Public Function CheckSytavexDomain()
        Return ASPX_Admin_Function.CheckSytavexDomain()
    End Function
    Public Function SytavexDomainFree()
        Return ASPX_Admin_Function.SytavexDomainFree()
    End Function
    ''' <summary>
    ''' As with every ByRef wrapper here, the caller's variable is exposed to reassignment by the
    ''' component.
    ''' </summary>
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
    ''' RD and Path take ByVal, unlike their neighbours, so the component cannot change the caller's
    ''' variable through them.
    ''' </summary>
    Public Function RD(ByVal sPath)
        Return ASPX_Admin_Function.RD(sPath)
    End Function
    Public Function Path(ByVal sPath)
        Return ASPX_Admin_Function.Path(sPath)
    End Function
    Public Function bc(ByRef t, ByRef s)
        Return ASPX_Admin_Function.bc(t, s)
    End Function
    Public Function getcode()
        Return ASPX_Admin_Function.getcode()
    End Function
    ''' <summary>
    ''' All four arguments are forwarded as given. No defaults or checks are applied at this level.
    ''' </summary>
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
    ''' <summary>
    ''' datatable and wherestr reach ASPX_Admin_Function.showcount unchanged, with no filtering in
    ''' this wrapper.
    ''' </summary>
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
    ''' LShift through WordToHex forward to the MD5 helper inside ASPX_Admin_Function, the same
    ''' object that m_lOnBits and m_l2Power expose.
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
    ''' <summary>
    ''' The result is whatever the MD5 helper returns for sMessage and stype. This wrapper adds no
    ''' encoding or formatting.
    ''' </summary>
    Public Function MD5(ByRef sMessage, ByRef stype)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function

    ''' <summary>
    ''' The functions from InStrCheck through cutStr forward to
    ''' ASPX_Admin_Function.ASPX_Inc_Function. The ones declared ByVal cannot write back to the
    ''' caller's variables.
    ''' </summary>
    Public Function InStrCheck(ByVal cValue, ByVal iValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function
    Public Function CheckRadio(ByVal sValue, ByVal cValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function

    Public Function MCheckRadio(ByVal sValue, ByVal cValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function

    Public Function CheckSelect(ByVal sValue, ByVal cValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function
    Public Function CheckNull(ByVal sValue, ByVal cValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function

    Public Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function
    Public Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function

    Public Function TitleSignIcon(ByVal tValue)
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

    ''' <summary>
    ''' FilterBadWord, StopBadWord and StopReg take the same two ByRef arguments, c and b, and
    ''' forward them as given.
    ''' </summary>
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
    ''' The Base64 and string-conversion functions go to ASPX_Admin_Function.ASPX_Inc_Base64. That
    ''' helper reads its own sBASE_64_CHARACTERS member, not the Shared BASE_64_CHARACTERS literal
    ''' of this page.
    ''' </summary>
    Public Function Base64Encode(ByVal asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
    End Function

    Public Function Base64Decode(ByVal asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
    End Function
    Public Function strUnicodeLen(ByVal asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
    End Function
    Public Function strUnicode2Ansi(ByVal asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
    End Function
    ''' <summary>
    ''' Unlike the other Base64 wrappers, which are ByVal, this one passes asContents ByRef, so the
    ''' helper may change the caller's variable.
    ''' </summary>
    Public Function strAnsi2Unicode(ByRef asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function
End Class
