' Renders an admin page with a form for adding a member, whose level drop-down is filled from the
' Sytavex_MemberLevel table. Page_Load points the host field at the page, builds three helper
' objects that each receive the page, then writes the whole HTML response with Response.Write. The
' submitted form goes to MemberUpdate.aspx, so this page only produces markup and does not process
' input. The rest of the class is shared constants plus properties and methods that read or write
' the matching member of a helper at call time, so they work only while the helpers exist, between
' Sytavex_Net_InitIncludeFiles and Sytavex_Net_UnloadIncludeFiles.
Partial Public Class _Admin_MemberAdd
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Set to the page itself in Page_Load and copied into each helper as it is created, so each
    ''' helper is handed this page as its host.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object As Object
    ''' <summary>
    ''' Late-bound Object fields; within this page only sqlc and rsc are used, holding the level
    ''' query's text and then the recordset Conn.Execute returns for it.
    ''' </summary>
    Public rsc, sqlc, IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig As Object
    Public DataBaseName, ExtName, SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword As Object
    Public AdminCheckID, AdminCheckUserName, AdminCheckPassWord, AdminCheckIsAdmin, AdminCheckLoginState As Object
    ''' <summary>
    ''' Target of the Conn, ConnStr, DB, CloseConn and CloseRs members below, which hold no state of
    ''' their own.
    ''' </summary>
    Public ASPX_Conn As _Conn
    Public ASPX_Admin_Admin As _Admin_Admin
    ''' <summary>
    ''' Target of most forwarding members below, some reached one level further through its
    ''' ASPX_Inc_MD5, ASPX_Inc_NoHack, ASPX_Inc_Base64 and ASPX_Inc_Function members.
    ''' </summary>
    Public ASPX_Admin_Function As _Admin_Function

    ''' <summary>
    ''' Creates the helpers in a fixed order: connection helper, then admin helper, then function
    ''' helper. For each one it gives the host object before calling that helper's own
    ''' Sytavex_Net_InitIncludeFiles, so the helper can already see its host during that call.
    ''' </summary>
    Sub Sytavex_Net_InitIncludeFiles()
        ASPX_Conn = New _Conn()
        ' Must come before the next line; calling the helper's init first would run it with its
        ' host field still unset.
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
    ''' Only call this after Sytavex_Net_InitIncludeFiles. Each helper is unloaded while its
    ''' reference is still held and only then cleared, so a helper that was never created makes the
    ''' first call fail with a NullReferenceException. Once this has run, every forwarding member on
    ''' the page fails the same way.
    ''' </summary>
    Sub Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing
    End Sub


    '添加会员表单, 提交到 MemberUpdate.aspx?Action=Add; 后台添加的会员直接通过审核
    Public Sub Sytavex_Net_Page_Init()
        ' Each helper's Page_Init runs before any output is written and before the level query
        ' reads Conn, so whatever those calls prepare is in place first.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' The head, title and body are written by hand; nothing here uses server controls, so the
        ' page markup adds nothing around this.
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Add member</title></head><body>")
        ' The form posts with the field names below, so the names UserName, PassWord, LevelID,
        ' Gender and the rest must match what the receiving page reads.
        Response.Write("<form method=""post"" action=""MemberUpdate.aspx?Action=Add"">")
        ' User name and password are capped at 50 characters only by the browser's maxlength; the
        ' form does no other checking.
        Response.Write("<p>User name: <input type=""text"" name=""UserName"" maxlength=""50"" /></p>")
        Response.Write("<p>Password: <input type=""password"" name=""PassWord"" maxlength=""50"" /></p>")
        Response.Write("<p>Level: <select name=""LevelID"">")
        ' Levels are listed by Orders ascending and then by ID, so two levels sharing an Orders
        ' value appear in ID order. An empty table leaves the select with no options.
        sqlc = "select ID,LevelName from Sytavex_MemberLevel order by Orders,ID"
        ' Conn is the property below, so this runs on the connection object the connection helper
        ' holds; rsc is Object, so EOF, MoveNext and the field lookups are bound at run time.
        rsc = Conn.Execute(sqlc)
        Do While Not rsc.EOF
            ' The ID goes into the value attribute as it is, while LevelName is HTML-encoded;
            ' appending an empty string first turns the field into a string before HtmlEncode gets
            ' it.
            Response.Write("<option value=""" & rsc("ID") & """>" & Server.HtmlEncode(rsc("LevelName") & "") & "</option>")
            ' Without this step EOF would never turn true and the loop would write the same option
            ' forever.
            rsc.MoveNext()
        Loop
        ' The recordset is closed once all rows are written; the connection it came from stays
        ' open.
        rsc.Close()
        Response.Write("</select></p>")
        Response.Write("<p>Real name: <input type=""text"" name=""TrueName"" /></p>")
        ' Male, value 1, is checked in advance, so a submitted form carries Gender as 1 or 0 and
        ' never leaves it out.
        Response.Write("<p>Gender: <input type=""radio"" name=""Gender"" value=""1"" checked=""checked"" />Male <input type=""radio"" name=""Gender"" value=""0"" />Female</p>")
        Response.Write("<p>E-mail: <input type=""text"" name=""Email"" /></p><p>Telephone: <input type=""text"" name=""Tel"" /></p><p>Mobile: <input type=""text"" name=""Mobile"" /></p>")
        Response.Write("<p>QQ: <input type=""text"" name=""QQ"" /></p><p>MSN: <input type=""text"" name=""MSN"" /></p><p>Company: <input type=""text"" name=""Company"" /></p>")
        Response.Write("<p>Address: <input type=""text"" name=""Address"" /></p><p>Post code: <input type=""text"" name=""PostCode"" /></p><p>Home page: <input type=""text"" name=""Http"" /></p>")
        ' Closes the form, body and html elements opened in the writes above.
        Response.Write("<p><input type=""submit"" value=""Add"" /></p></form></body></html>")
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This must stay before Sytavex_Net_InitIncludeFiles. Each helper is handed whatever this
        ' field holds at the moment it is created, so setting the field afterwards would hand
        ' every helper Nothing.
        Sytavex_Net_Host_Class_Object = Me
        ' Helpers must exist before the next call, since Sytavex_Net_Page_Init calls each of them
        ' and reads Conn through the connection helper.
        Sytavex_Net_InitIncludeFiles()
        ' Runs on every load of this page, writing the full form each time.
        Sytavex_Net_Page_Init()
    End Sub


    '-----------------------------------------------------------------------


    Public Property Conn As Object
        Get
            ' In a VB Get, assigning to the property's own name sets its return value; each read
            ' goes to the helper's field at that moment, so the page never holds a copy.
            Conn = ASPX_Conn.Conn
        End Get
        Set(value As Object)
            ' Writing here changes the connection helper's field, so the page and that helper
            ' always see the same value.
            ASPX_Conn.Conn = value
        End Set
    End Property
    Public Property ConnStr As Object
        Get
            ConnStr = ASPX_Conn.ConnStr
        End Get
        Set(value As Object)
            ASPX_Conn.ConnStr = value
        End Set
    End Property
    Public Property DB As Object
        Get
            DB = ASPX_Conn.DB
        End Get
        Set(value As Object)
            ASPX_Conn.DB = value
        End Set
    End Property
    ''' <summary>
    ''' No return type is declared, so the result is Object and is whatever the connection helper's
    ''' CloseConn returns.
    ''' </summary>
    Public Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn()
    End Function
    Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs()
    End Function
    '==============================================================================


    Public Shared ReadOnly Property CE_Conn()
        Get
            ' Shared and fixed, so this and the constants below can be read without an instance
            ' and before the helpers exist.
            CE_Conn = "CE36c7uBc905f261e33823f0e9df3a4771fa"
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS()
        Get
            CE_RS = "CEd98366593aa15f994a25c6ffaaff25c37b"
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO()
        Get
            CE_FSO = "CE532908743a253ae68c84202a4c8c942c13"
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP()
        Get
            CE_HTTP = "CE947c0a31c9e66f714197ab3005958eb60e"
        End Get
    End Property
    '-----------------------------------------------------------------------

    Public Shared ReadOnly Property Charsetutf8()
        Get
            ' This class's own value; the form's head writes _Inc_Const.Charsetutf8, a different
            ' member.
            Charsetutf8 = "UTF-8"
        End Get
    End Property

    Public Shared ReadOnly Property BITS_TO_A_BYTE()
        Get
            ' With BYTES_TO_A_WORD this gives BITS_TO_A_WORD: 8 bits times 4 bytes is 32.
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
            ' Fixed at 32, not computed from the two values above, so changing one of those leaves
            ' this unchanged.
            BITS_TO_A_WORD = 32
        End Get
    End Property

    Public Shared ReadOnly Property BASE_64_CHARACTERS()
        Get
            ' Sixty-four characters, where a 6-bit value is an index into the string: 0 gives A,
            ' 25 gives Z, 26 gives a and 63 gives the slash.
            BASE_64_CHARACTERS = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/"
        End Get
    End Property


    Public Property InstalledObjects()
        Get
            ' Declared without a type, so it is Object, read from and written to the function
            ' helper.
            InstalledObjects = ASPX_Admin_Function.InstalledObjects
        End Get
        Set(value)
            ASPX_Admin_Function.InstalledObjects = value
        End Set
    End Property

    Public Property o As Object
        Get
            o = ASPX_Admin_Function.o
        End Get
        Set(value As Object)
            ASPX_Admin_Function.o = value
        End Set
    End Property

    Public Property m_lOnBits As Object
        Get
            ' Reaches two levels down, into the MD5 member of the function helper; it fails if
            ' that nested member is Nothing.
            m_lOnBits = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property
    Public Property m_l2Power As Object
        Get
            m_l2Power = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property

    Public Property server_v1 As Object
        Get
            ' These NoHack properties read and write fields of the function helper's
            ' ASPX_Inc_NoHack member, so a value set through the page is the one that member sees.
            server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
        End Set
    End Property
    Public Property server_v2 As Object
        Get
            server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_AllStr As Object
        Get
            CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Str As Object
        Get
            CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlGet As Object
        Get
            CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlPost As Object
        Get
            CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Get As Object
        Get
            CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Post As Object
        Get
            CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_i As Object
        Get
            CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
        End Set
    End Property

    Public Property sBASE_64_CHARACTERS As Object
        Get
            ' An instance property on the Base64 member of the function helper; setting it does
            ' not change the shared BASE_64_CHARACTERS above, which always returns the same
            ' string.
            sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property

    Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
        ' Arguments are ByRef and passed straight on, so if the helper assigns to message or gourl
        ' the caller's variables change too.
        Call ASPX_Admin_Function.ReturnMsgBox(message, gourl)
    End Sub
    Public Sub ReturnNoBox(ByRef gourl)
        Call ASPX_Admin_Function.ReturnNoBox(gourl)
    End Sub
    Public Sub ReturnHtmlInfo(ByRef title, ByRef info, ByRef gourl)
        Call ASPX_Admin_Function.ReturnHtmlInfo(title, info, gourl)
    End Sub
    Public Sub ReturnHtmlInfo2(ByRef title, ByRef info)
        Call ASPX_Admin_Function.ReturnHtmlInfo2(title, info)
    End Sub
    Public Sub ReturnErrMessage(ByRef title, ByRef info)
        Call ASPX_Admin_Function.ReturnErrMessage(title, info)
    End Sub
    '=============================================================================
    '-----MD5
    Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ' The four round helpers take a, b, c and d ByRef and pass them straight on, so any update
        ' the MD5 member makes to them reaches the caller's variables.
        Call ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        Call ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        Call ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        Call ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
    End Sub
    '-------------------------------------------------------------------------------
    Public Function CheckSytavexDomain()
        ' Returns whatever the function helper returns, as Object, since no return type is
        ' declared.
        CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain()
    End Function
    Public Function SytavexDomainFree()
        SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree()
    End Function
    '-------------------------------------------------------------------------------
    Public Function CheckFile(ByRef FilePath) ''检查文件
        ' The file and folder members that follow hand the path to the function helper as it is;
        ' the page does no path handling of its own.
        CheckFile = ASPX_Admin_Function.CheckFile(FilePath)
    End Function
    Public Function ReadText(ByRef Fileurl, ByRef Charset) ''读取文件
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
    Public Function rannumkey(ByRef digits) '' 取随机数
        rannumkey = ASPX_Admin_Function.rannumkey(digits)
    End Function
    Public Function FormatDate(ByRef sTime, ByRef Types) ''整理时间
        FormatDate = ASPX_Admin_Function.FormatDate(sTime, Types)
    End Function
    Public Function gotTopic(ByRef Sytavex_Net_Str, ByRef strlen) ''截取字符串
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
    Public Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType) ''时间转字符串
        DateToStr = ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function
    Public Function randomStr(ByRef intLength) ''随机字符串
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
    ''' RD and Path take their argument ByVal, so unlike most members here the caller's variable
    ''' stays unchanged whatever the helper does with it.
    ''' </summary>
    Public Function RD(ByVal sPath)
        RD = ASPX_Admin_Function.RD(sPath)
    End Function
    Public Function Path(ByVal sPath)
        Path = ASPX_Admin_Function.Path(sPath)
    End Function
    ''' <summary>
    ''' With no access modifier, bc and getcode are Public like the rest, since that is the default
    ''' for methods in a VB class.
    ''' </summary>
    Function bc(ByRef t, ByRef s)
        bc = ASPX_Admin_Function.bc(t, s)
    End Function
    Function getcode()
        getcode = ASPX_Admin_Function.getcode()
    End Function
    Public Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
        SendMyMail = ASPX_Admin_Function.SendMyMail(mailsend, tomail, title, content)
    End Function
    Public Function PermitLevelIF(ByRef levelstr)
        PermitLevelIF = ASPX_Admin_Function.PermitLevelIF(levelstr)
    End Function
    Public Function LoadHtmlStr(ByRef sPath) ''读取HTML文件
        LoadHtmlStr = ASPX_Admin_Function.LoadHtmlStr(sPath)
    End Function
    Public Function ReadFile(ByRef filePath, ByRef CharSet)
        ReadFile = ASPX_Admin_Function.ReadFile(filePath, CharSet)
    End Function
    ''' <summary>
    ''' The table name and where text go to the function helper as given; the page adds no quoting
    ''' or checking.
    ''' </summary>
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
        ' The bit and round functions of the MD5 member are exposed one by one, so code given this
        ' page as host can call them without a reference to that member.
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
    ''' <summary>
    ''' Returns the MD5 member's result for sMessage, with stype passed through unchanged.
    ''' </summary>
    Public Function MD5(ByRef sMessage, ByRef stype)
        MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function

    ''Inc_Function
    Public Function InStrCheck(ByVal cValue, ByVal iValue)
        ' These members take their arguments ByVal and forward to the function helper's
        ' ASPX_Inc_Function member.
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

    ''Inc_Base64
    Public Function Base64Encode(ByVal asContents)
        ' The Base64 and ANSI conversion members forward to the function helper's ASPX_Inc_Base64
        ' member, the same one that holds sBASE_64_CHARACTERS.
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
    ''' <summary>
    ''' The only member of this group that takes its argument ByRef, so an assignment the helper
    ''' makes to it reaches the caller's variable.
    ''' </summary>
    Public Function strAnsi2Unicode(ByRef asContents)
        strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function

End Class
