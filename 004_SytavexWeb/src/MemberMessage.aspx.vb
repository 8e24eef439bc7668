Partial Public Class _Admin_MemberMessage
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' This is set to this page at the start of every Page_Load and handed to each component as its
    ''' host.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    Public rsc, sqlc, IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig
    Public DataBaseName, ExtName, SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword
    Public AdminCheckID, AdminCheckUserName, AdminCheckPassWord, AdminCheckIsAdmin, AdminCheckLoginState


    ''' <summary>
    ''' These fields stay Nothing until Sytavex_Net_InitIncludeFiles runs, and every wrapper below
    ''' dereferences one of them.
    ''' </summary>
    Public ASPX_Conn As _Conn
    ''' <summary>
    ''' ASPX_Conn backs the Conn, ConnStr and DB properties and the CloseConn and CloseRs functions.
    ''' Sytavex_Net_Page_Init reaches the database only through this field.
    ''' </summary>
    Public ASPX_Admin_Admin As _Admin_Admin
    ''' <summary>
    ''' ASPX_Admin_Function backs every remaining instance wrapper. Many of them go one level
    ''' deeper, to the ASPX_Inc_MD5, ASPX_Inc_NoHack, ASPX_Inc_Base64 or ASPX_Inc_Function member it
    ''' holds, so both the outer field and that nested member must be non-Nothing for the call to
    ''' work.
    ''' </summary>
    Public ASPX_Admin_Function As _Admin_Function

    ''' <summary>
    ''' New component instances are created on every call. State held in them, such as the MD5 and
    ''' NoHack values reached through the properties below, belongs to this request's instances
    ''' only.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()
        ASPX_Conn = New _Conn
        ' The host is assigned before the component's own Sytavex_Net_InitIncludeFiles is called,
        ' so that call already sees this page as its host. The other two components keep the same
        ' order.
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ' During this call the page's ASPX_Admin_Admin and ASPX_Admin_Function fields still hold
        ' Nothing on a first run, because they are created after it returns. Any host wrapper that
        ' forwards to those two fields would throw if it were reached from inside ASPX_Conn's
        ' setup.
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()

        ASPX_Admin_Admin = New _Admin_Admin
        ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ' By now ASPX_Conn on the host is fully set up, so Conn and the other ASPX_Conn wrappers
        ' can be used from here. ASPX_Admin_Function is still Nothing until the next block runs.
        ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()

        ASPX_Admin_Function = New _Admin_Function
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ' This component is created last, so its setup is the first point where every field of the
        ' page is non-Nothing. All of the wrappers below become usable only after this line
        ' returns.
        ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
    End Sub

    ''' <summary>
    ''' Call only after Sytavex_Net_InitIncludeFiles has run. Otherwise ASPX_Conn is Nothing and the
    ''' first line throws a NullReferenceException. Each component is unloaded before its field is
    ''' cleared, since clearing first would leave nothing to call the unload on.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ' Unloading runs in the same order as creation, not in reverse. By the time
        ' ASPX_Admin_Admin and ASPX_Admin_Function are unloaded, the page's ASPX_Conn is already
        ' Nothing, so reaching Conn through the host at that stage would throw.
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing
        ' This is the last component unloaded. Once its field is cleared, every wrapper in the
        ' class throws again, just as before Sytavex_Net_InitIncludeFiles was called.
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing
    End Sub

    '发送短消息的表单: MemberID 预选收件会员; 提交到 MemberMessageList.aspx?Action=Add
    Public Sub Sytavex_Net_Page_Init()
        ' The components run their page setup in the same order they were created. The page then
        ' writes its own markup, so anything those calls write to Response comes before the html
        ' tag below.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Send a message</title></head><body>")
        ' The placeholder option with value 0 comes first. When no member option is marked by
        ' CheckSelect, the browser shows the placeholder and posts MemberID=0.
        Response.Write("<form method=""post"" action=""MemberMessageList.aspx?Action=Add""><p>To: <select name=""MemberID""><option value=""0"">Choose a member</option>")
        ' Sorting by UserName makes the list follow the database's ordering of names, not the
        ' order of the ID values.
        sqlc = "select ID,UserName from Sytavex_Member order by UserName"
        ' Conn forwards to ASPX_Conn.Conn and is untyped, so Execute is resolved late-bound at run
        ' time. The resulting recordset is kept in the public field rsc, not in a local variable.
        rsc = Conn.Execute(sqlc)
        ' When Sytavex_Member has no rows, EOF is true at once. The loop body never runs and the
        ' list holds only the placeholder option.
        Do While Not rsc.EOF
            ' Appending "" turns a database Null, or the Nothing that Request.QueryString returns
            ' for a missing key, into a string before it is passed on. For example, with
            ' MemberID=5 in the URL and a row whose ID is 5, the call is CheckSelect("5", "5").
            ' Its return value is written into the option tag right after the value attribute.
            Response.Write("<option value=""" & rsc("ID") & """" & CheckSelect(rsc("ID") & "", Request.QueryString("MemberID") & "") & ">" & Server.HtmlEncode(rsc("UserName") & "") & "</option>")
            ' Without MoveNext the recordset never reaches EOF, and the loop would write the same
            ' option forever.
            rsc.MoveNext()
        Loop
        ' Only the recordset is closed here. The connection behind Conn is left as it is for later
        ' use by this request.
        rsc.Close()
        ' The posted field names MemberID, Title and Content are what the Add action of
        ' MemberMessageList.aspx receives from this form.
        Response.Write("</select></p><p>Title: <input type=""text"" name=""Title"" size=""50"" /></p>")
        Response.Write("<p><textarea name=""Content"" rows=""8"" cols=""70""></textarea></p><p><input type=""submit"" value=""Send"" /></p></form></body></html>")
    End Sub

    ''' <summary>
    ''' Handles Me.Load binds this method to the page's Load event. All of the page's output is
    ''' produced during that event by the Response.Write calls in Sytavex_Net_Page_Init.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' The host reference must be set before Sytavex_Net_InitIncludeFiles, because each
        ' component is given this value right after it is created. If it were set later, every
        ' component would hold Nothing as its host.
        Sytavex_Net_Host_Class_Object = Me

        '///////////////////////////////////////////////////////
        Sytavex_Net_InitIncludeFiles()

        ' This runs only after all three components exist, so page setup can rely on the
        ' delegating members of this class.
        Sytavex_Net_Page_Init()
        '///////////////////////////////////////////////////////
    End Sub

    ''' <summary>
    ''' This property forwards to ASPX_Conn, so reading or setting it before
    ''' Sytavex_Net_InitIncludeFiles throws a NullReferenceException. The same precondition applies
    ''' to every delegating member below.
    ''' </summary>
    Public Property Conn
        Get
            ' The property has no As clause, so it is Object. Whatever object ASPX_Conn holds is
            ' returned, and callers use it late-bound.
            Return ASPX_Conn.Conn
        End Get
        Set(ByVal value)
            ASPX_Conn.Conn = value
        End Set
    End Property
    ''' <summary>
    ''' ConnStr and DB follow the same forwarding as Conn. A value assigned through the page is
    ''' stored on the ASPX_Conn instance and is lost when that instance is replaced or unloaded.
    ''' </summary>
    Public Property ConnStr
        Get
            Return ASPX_Conn.ConnStr
        End Get
        Set(ByVal value)
            ASPX_Conn.ConnStr = value
        End Set
    End Property
    Public Property DB
        Get
            Return ASPX_Conn.DB
        End Get
        Set(ByVal value)
            ASPX_Conn.DB = value
        End Set
    End Property
    ''' <summary>
    ''' The function result is set by assigning to the function name. CloseConn and CloseRs
    ''' therefore return whatever the ASPX_Conn methods return, unchanged.
    ''' </summary>
    Public Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn()
    End Function
    Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs()
    End Function

    ''' <summary>
    ''' These constants are Shared, so they can be read without a page instance and before the
    ''' components are initialised.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn
        Get
            Return ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS
        Get
            Return ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO
        Get
            Return ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP
        Get
            Return ""
        End Get
    End Property
    Public Shared ReadOnly Property Charsetutf8
        Get
            Return ""
        End Get
    End Property
    Public Shared ReadOnly Property BITS_TO_A_BYTE
        Get
            Return 8
        End Get
    End Property
    Public Shared ReadOnly Property BYTES_TO_A_WORD
        Get
            Return 4
        End Get
    End Property
    ''' <summary>
    ''' This equals BITS_TO_A_BYTE times BYTES_TO_A_WORD, 8 * 4 = 32. Keep the three consistent if
    ''' one of them changes.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_WORD
        Get
            Return 32
        End Get
    End Property
    Public Shared ReadOnly Property BASE_64_CHARACTERS
        Get
            Return ""
        End Get
    End Property

    Public Property InstalledObjects
        Get
            ' InstalledObjects lives on the ASPX_Admin_Function instance. A value set here lasts
            ' only until Sytavex_Net_InitIncludeFiles creates a new instance or
            ' Sytavex_Net_UnloadIncludeFiles clears the field.
            Return ASPX_Admin_Function.InstalledObjects
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.InstalledObjects = value
        End Set
    End Property
    Public Property o
        Get
            Return ASPX_Admin_Function.o
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.o = value
        End Set
    End Property
    ''' <summary>
    ''' Reads and writes go to the MD5 component held by ASPX_Admin_Function, and the page keeps no
    ''' value of its own. A value set here is what that component's MD5 functions see.
    ''' </summary>
    Public Property m_lOnBits
        Get
            ' The getter and setter each dereference two fields in turn. A NullReferenceException
            ' here can come either from ASPX_Admin_Function being Nothing or from its ASPX_Inc_MD5
            ' member being Nothing.
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property
    Public Property m_l2Power
        Get
            ' m_l2Power follows the same two-level path as m_lOnBits, to the same ASPX_Inc_MD5
            ' instance.
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property
    ''' <summary>
    ''' The NoHack properties follow the same pattern: each CSB_NoSqlHack property below reads and
    ''' writes that component's member, not a field of this page.
    ''' </summary>
    Public Property server_v1
        Get
            ' server_v1 and server_v2 use the same two-level path as the CSB_NoSqlHack properties,
            ' through ASPX_Admin_Function to its ASPX_Inc_NoHack member.
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
        End Set
    End Property
    Public Property server_v2
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_AllStr
        Get
            ' All of the CSB_NoSqlHack properties point at one ASPX_Inc_NoHack instance. Setting
            ' one through the page changes what that component's own code sees on its next read.
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Str
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlGet
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlPost
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Get
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Post
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_i
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
        End Set
    End Property
    Public Property sBASE_64_CHARACTERS
        Get
            ' This instance property is separate from the Shared BASE_64_CHARACTERS above. It
            ' reads and writes the member of ASPX_Inc_Base64, and neither property's value affects
            ' the other.
            Return ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property

    '----------------------------- ASPX_Inc_Function.asp -----------------------------------------
    Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
        ' message and gourl are forwarded ByRef. Any change ASPX_Admin_Function makes to them
        ' reaches the caller's variables, and the same holds for the other Return wrappers in this
        ' group.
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
    ''QB_code_md5.asp 函数调用
    Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ' ByRef arguments are passed straight on, so whatever the component assigns to a, b, c or
        ' d reaches the caller's variables. Changing these parameters to ByVal here would silently
        ' drop those changes; the same holds for every ByRef wrapper in this class.
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ' md5_GG, md5_HH and md5_II forward ByRef in the same way as md5_FF. Values the component
        ' writes back to a, b, c or d reach the caller.
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
    End Sub


    '----------------------------- ASPX_Inc_Function.vb -----------------------------------------

    Public Function CheckSytavexDomain()
        ' CheckSytavexDomain and SytavexDomainFree take no arguments. The member access on
        ' ASPX_Admin_Function calls the component's function and returns its result unchanged.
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
    ''' <summary>
    ''' Like most wrappers in this section, rannumkey passes its argument ByRef. The component's
    ''' function therefore works on the caller's own variable, not a copy.
    ''' </summary>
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
    ''' Unlike most wrappers here, RD and Path take sPath ByVal, so the component cannot change the
    ''' caller's variable through it.
    ''' </summary>
    Public Function RD(ByVal sPath)
        RD = ASPX_Admin_Function.RD(sPath)
    End Function
    Public Function Path(ByVal sPath)
        Path = ASPX_Admin_Function.Path(sPath)
    End Function
    ''' <summary>
    ''' bc passes both t and s ByRef to the ASPX_Admin_Function member of the same name and returns
    ''' its result unchanged.
    ''' </summary>
    Public Function bc(ByRef t, ByRef s)
        bc = ASPX_Admin_Function.bc(t, s)
    End Function
    Public Function getcode()
        getcode = ASPX_Admin_Function.getcode()
    End Function
    ''' <summary>
    ''' All four arguments go ByRef to ASPX_Admin_Function.SendMyMail, and its return value is
    ''' handed back as is.
    ''' </summary>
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

    ''QB_code_md5.asp 函数调用
    Public Function LShift(ByRef lValue, ByRef iShiftBits)
        ' LShift through MD5 run on the same ASPX_Inc_MD5 instance that m_lOnBits and m_l2Power
        ' reach. They use whatever values were last stored there, whether set through the page or
        ' by the component itself.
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
    ''' sMessage and stype are forwarded ByRef, so the caller's variables are the ones the MD5
    ''' component receives.
    ''' </summary>
    Public Function MD5(ByRef sMessage, ByRef stype)
        MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function

    ''QB_Inc_Function.asp 函数调用
    Public Function InStrCheck(ByVal cValue, ByVal iValue)
        ' The wrappers for ASPX_Inc_Function from here through CheckIsValue, and TitleSignIcon,
        ' take their arguments ByVal. The component gets copies and cannot change the caller's
        ' variables through these calls.
        InStrCheck = ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function

    Public Function CheckRadio(ByVal sValue, ByVal cValue)
        CheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function
    Public Function MCheckRadio(ByVal sValue, ByVal cValue)
        MCheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function
    Public Function CheckSelect(ByVal sValue, ByVal cValue)
        ' Sytavex_Net_Page_Init calls this once for each member row. Its result is concatenated
        ' straight into the option tag after the value attribute.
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
    ''' <summary>
    ''' DiffDay and the wrappers after it in this group switch back to ByRef. Unlike the ByVal
    ''' wrappers above, the component receives the caller's variables themselves.
    ''' </summary>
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

    ''QB_Inc_Base64.asp 函数调用
    Public Function Base64Encode(ByVal asContents)
        ' Base64Encode, Base64Decode, strUnicodeLen and strUnicode2Ansi take asContents ByVal, so
        ' the caller's variable is copied before the component sees it.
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
    ''' strAnsi2Unicode alone in this group takes asContents ByRef. A change the Base64 component
    ''' makes to it reaches the caller's variable.
    ''' </summary>
    Public Function strAnsi2Unicode(ByRef asContents)
        strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function

End Class
