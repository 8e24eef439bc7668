' Renders an admin page for reordering catalog entries by hand. On load it builds and initializes
' its helper modules, lists every row of sytavex_catalog in an HTML table, and writes a form whose
' h_orders box is prefilled with the current pairs and posts to CatalogUpdate.aspx?RotType=6.
' Page_Load fixes the required order: store the host reference, build and initialize the modules,
' then run page init. Most remaining members pass reads, writes and calls straight through to
' ASPX_Conn or to ASPX_Admin_Function and its MD5, NoHack, Function and Base64 sub-modules, so
' they only work while those modules exist. The shared properties return fixed values and need no
' instance or initialized module.
Partial Public Class _Admin_CatalogNOrder
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Declared without a type, so it is a late-bound Object. Page_Load stores the page itself
    ''' here, and Sytavex_Net_InitIncludeFiles hands that same reference to each module it creates.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    ''' <summary>
    ''' These are also untyped Objects. Trs receives the result of Conn.Execute in
    ''' Sytavex_Net_Page_Init and is read through EOF, MoveNext, Close and its field-name indexer,
    ''' so whatever Execute returns must support those members.
    ''' </summary>
    Public sql, rs, Trs
    ''' <summary>
    ''' Bn is rebuilt on every page init into the pair string that becomes the value of the h_orders
    ''' input.
    ''' </summary>
    Public Uporders, Doorders, i, Bn '''''''保存元素
    Public IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig, DataBaseName, ExtName
    Public SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword
    Public AdminCheckID, AdminCheckUserName, AdminCheckPassWord, AdminCheckIsAdmin, AdminCheckLoginState
    ''' <summary>
    ''' This is Nothing until Sytavex_Net_InitIncludeFiles runs. Conn, ConnStr, DB, CloseConn and
    ''' CloseRs all dereference it and throw NullReferenceException if used before then.
    ''' </summary>
    Public ASPX_Conn As _Conn
    ''' <summary>
    ''' Like ASPX_Conn, this is Nothing until the include files are initialized. This page itself
    ''' calls only its Sytavex_Net_Page_Init and Sytavex_Net_UnloadIncludeFiles.
    ''' </summary>
    Public ASPX_Admin_Admin As _Admin_Admin
    ''' <summary>
    ''' Forwards both ways to ASPX_Conn.Conn, and the page keeps no value of its own. Assigning here
    ''' changes what the module holds, and the catalog query in Sytavex_Net_Page_Init runs through
    ''' whatever is stored there.
    ''' </summary>
    Public Property Conn
        Get
            Conn = ASPX_Conn.Conn
        End Get
        Set(ByVal value)
            ASPX_Conn.Conn = value
        End Set
    End Property
    ''' <summary>
    ''' Uses the same pass-through pattern as Conn, here for the connection string.
    ''' </summary>
    Public Property ConnStr
        Get
            ConnStr = ASPX_Conn.ConnStr
        End Get
        Set(ByVal value)
            ASPX_Conn.ConnStr = value
        End Set
    End Property
    ''' <summary>
    ''' The value is typed Object, so any value is accepted and handed to the module's DB as it is.
    ''' </summary>
    Public Property DB
        Get
            DB = ASPX_Conn.DB
        End Get
        Set(ByVal value)
            ASPX_Conn.DB = value
        End Set
    End Property
    ''' <summary>
    ''' Returns whatever the module's CloseConn returns. With no As clause, the result is an Object;
    ''' CloseRs below works the same way.
    ''' </summary>
    Public Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn()
    End Function
    Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs()
    End Function
    ''' <summary>
    ''' The host reference must be set first. Sytavex_Net_InitIncludeFiles copies it into each
    ''' module, and reading it any earlier would copy an empty value.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Sytavex_Net_Host_Class_Object = Me
        Me.Sytavex_Net_InitIncludeFiles()
        ' Runs after initialization because Sytavex_Net_Page_Init immediately calls into
        ' ASPX_Conn, ASPX_Admin_Admin and ASPX_Admin_Function. Those stay Nothing until the call
        ' above creates them.
        Me.Sytavex_Net_Page_Init()
    End Sub
    '手动排序: 按 "ID,排序|ID,排序" 填写 h_orders(已填好现有的排序); 提交到 CatalogUpdate.aspx?RotType=6
    Public Sub Sytavex_Net_Page_Init()
        ' The three modules' page-init steps run before any output or query, in the order the
        ' modules were created. Conn is first used only after all three have run.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' Cleared on each init so the separator test below starts fresh and the form value holds
        ' only this request's rows.
        Bn = ""
        ' The charset fragment comes from _Inc_Const, not from this class's shared Charsetutf8
        ' property, which returns a number.
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Hand order</title></head><body>")
        Response.Write("<table border=""1""><tr><th>ID</th><th>Parent</th><th>Title</th><th>Order</th></tr>")
        ' Sorting by MainID, then ShowOrders, then ID groups siblings under their parent in
        ' display order. ID breaks ties, so rows sharing an order value always print the same way,
        ' and the same sequence fixes the order of pairs in Bn.
        Trs = Conn.Execute("select ID,MainID,title,ShowOrders from sytavex_catalog order by MainID,ShowOrders,ID")
        ' On an empty table the loop body never runs, leaving the table with only its header row
        ' and Bn as the empty string.
        Do While Not Trs.EOF
            ' Appending "" turns a DBNull title into an empty string before Server.HtmlEncode sees
            ' it. ID, MainID and ShowOrders are concatenated as they come from the recordset.
            Response.Write("<tr><td>" & Trs("ID") & "</td><td>" & Trs("MainID") & "</td><td>" & Server.HtmlEncode(Trs("title") & "") & "</td><td>" & Trs("ShowOrders") & "</td></tr>")
            ' A separator is added only when Bn already holds a pair. For example, rows (ID 3,
            ' order 1) then (ID 7, order 2) give "3,1" after the first pass and "3,1|7,2" after
            ' the second, matching the table rows above.
            Bn = Bn & IIf(Bn = "", "", "|") & Trs("ID") & "," & Trs("ShowOrders")
            Trs.MoveNext()
        Loop
        ' Closed once the last row has been read; the Trs field keeps the closed object until the
        ' next page init replaces it.
        Trs.Close()
        ' Bn is written into the value attribute as built, so the box starts out showing exactly
        ' the pairs listed in the table, in the same order.
        Response.Write("</table><form method=""post"" action=""CatalogUpdate.aspx?RotType=6""><p>ID,order pairs separated by |: <input type=""text"" name=""h_orders"" size=""80"" value=""" & Bn & """ /></p>")
        Response.Write("<p><input type=""submit"" value=""Save order"" /></p></form></body></html>")
    End Sub
    ''' <summary>
    ''' Each module is created, given the host reference, then initialized, so its
    ''' Sytavex_Net_InitIncludeFiles already sees the host. Modules are built in the order
    ''' ASPX_Conn, ASPX_Admin_Admin, ASPX_Admin_Function, so while one initializes, the host's
    ''' fields for the later modules are still Nothing.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()
        ASPX_Conn = New _Conn
        Me.ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Admin = New _Admin_Admin
        Me.ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Function = New _Admin_Function
        Me.ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        Me.ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
    End Sub
    ''' <summary>
    ''' Tears down in creation order, calling each module's unload before dropping the reference.
    ''' Afterwards every forwarding member here throws NullReferenceException until
    ''' Sytavex_Net_InitIncludeFiles runs again; calling this before initialization throws on its
    ''' first line.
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
    ''' Shared constants need no page instance and no initialized modules, so unlike the forwarding
    ''' members they can be read at any time. With no As clause, each returns its number boxed as an
    ''' Object.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn
        Get
            CE_Conn = 130304
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS
        Get
            CE_RS = 130340
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO
        Get
            CE_FSO = 130374
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP
        Get
            CE_HTTP = 130430
        End Get
    End Property

    Public Shared ReadOnly Property Charsetutf8
        Get
            Charsetutf8 = 130468
        End Get
    End Property
    ''' <summary>
    ''' BITS_TO_A_BYTE times BYTES_TO_A_WORD gives BITS_TO_A_WORD: 8 × 4 = 32.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_BYTE
        Get
            BITS_TO_A_BYTE = 8
        End Get
    End Property
    Public Shared ReadOnly Property BYTES_TO_A_WORD
        Get
            BYTES_TO_A_WORD = 4
        End Get
    End Property
    Public Shared ReadOnly Property BITS_TO_A_WORD
        Get
            BITS_TO_A_WORD = 32
        End Get
    End Property
    ''' <summary>
    ''' This shared value is separate from sBASE_64_CHARACTERS below, which is read and written in
    ''' the Base64 module rather than fixed here.
    ''' </summary>
    Public Shared ReadOnly Property BASE_64_CHARACTERS
        Get
            BASE_64_CHARACTERS = 130610
        End Get
    End Property
    ''' <summary>
    ''' This is Nothing until Sytavex_Net_InitIncludeFiles creates it. Every property and method
    ''' below forwards through it and throws if called earlier.
    ''' </summary>
    Public ASPX_Admin_Function As _Admin_Function
    ''' <summary>
    ''' Passes through to ASPX_Admin_Function with no copy on the page, so a read always reflects
    ''' the module's current value.
    ''' </summary>
    Public Property InstalledObjects
        Get
            InstalledObjects = ASPX_Admin_Function.InstalledObjects
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.InstalledObjects = value
        End Set
    End Property
    Public Property o
        Get
            o = ASPX_Admin_Function.o
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.o = value
        End Set
    End Property
    ''' <summary>
    ''' Reaches two levels deep, so both ASPX_Admin_Function and its ASPX_Inc_MD5 member must be
    ''' set. If either is Nothing, the get or set throws.
    ''' </summary>
    Public Property m_lOnBits
        Get
            m_lOnBits = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property
    Public Property m_l2Power
        Get
            m_l2Power = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property
    ''' <summary>
    ''' Uses the same two-level forwarding, here through ASPX_Inc_NoHack. The CSB_NoSqlHack
    ''' properties below follow the same path and carry the same requirement.
    ''' </summary>
    Public Property server_v1
        Get
            server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
        End Set
    End Property
    Public Property server_v2
        Get
            server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_AllStr
        Get
            CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Str
        Get
            CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlGet
        Get
            CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlPost
        Get
            CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Get
        Get
            CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Post
        Get
            CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_i
        Get
            CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
        End Set
    End Property
    Public Property sBASE_64_CHARACTERS
        Get
            sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property
    ''' <summary>
    ''' Parameters are declared ByRef and passed ByRef onward, so any assignment the module makes to
    ''' message or gourl reaches the caller's own variables. The other Return helpers pass their
    ''' arguments the same way.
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
    ''' Each of the four round helpers passes all seven arguments ByRef into ASPX_Inc_MD5. A change
    ''' the module makes to a or any other argument therefore shows up in the caller's variable.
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
    ''' The module member is referenced without parentheses, which VB still treats as a call. The
    ''' untyped result is returned as an Object.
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
    ''' RD and Path take ByVal, unlike most wrappers here, so nothing the module does to sPath
    ''' reaches the caller's variable.
    ''' </summary>
    Public Function RD(ByVal sPath)
        RD = ASPX_Admin_Function.RD(sPath)
    End Function
    Public Function Path(ByVal sPath)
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
    ''' <summary>
    ''' These shift, rotate and add helpers forward into ASPX_Inc_MD5 with ByRef arguments, like the
    ''' round helpers above.
    ''' </summary>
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
    ''' <summary>
    ''' Forwards both the message and stype as given. The result is whatever ASPX_Inc_MD5.MD5
    ''' returns, typed as an Object.
    ''' </summary>
    Public Function MD5(ByRef sMessage, ByRef stype)
        MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function
    ''' <summary>
    ''' These helpers take ByVal parameters and reach one level further, through
    ''' ASPX_Admin_Function.ASPX_Inc_Function, so that sub-module must exist as well.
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
    ''' <summary>
    ''' From here the ASPX_Inc_Function wrappers switch back to ByRef parameters, so module-side
    ''' changes to an argument reach the caller.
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
    ''' <summary>
    ''' The encode and decode wrappers take ByVal, but strAnsi2Unicode at the end takes ByRef. Of
    ''' the Base64 wrappers, only that one lets the module change the caller's argument.
    ''' </summary>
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
End Class
