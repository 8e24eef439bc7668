' Renders an admin form for editing one catalog row. Page_Load points the host field at this page
' and builds four helper objects, each of which receives that host. Sytavex_Net_Page_Init then
' runs each helper's own init, loads the row by the numeric ID in the query string, and writes an
' HTML form prefilled from the row's columns. Many other members are one-line forwarders to
' ASPX_Conn, to ASPX_Admin_Function (and through it to its ASPX_Inc_MD5, ASPX_Inc_NoHack,
' ASPX_Inc_Function and ASPX_Inc_Base64 members), or to ASPX_Inc_ConfigSetting, so the page
' exposes helper state and routines under its own names. The forwarders keep no state of their own
' and work only between Sytavex_Net_InitIncludeFiles and Sytavex_Net_UnloadIncludeFiles; outside
' that window the helper fields are Nothing and any access throws.
Partial Public Class _Admin_CatalogEdit
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Reference that every helper receives as its host. Page_Load sets it to this page before any
    ''' helper is created, and Sytavex_Net_InitIncludeFiles copies it into each one.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    ''' <summary>
    ''' These page fields are untyped, so every use of them is late bound. Sytavex_Net_Page_Init
    ''' stores the catalog recordset in rs and uses i as its loop counter. Because they are fields
    ''' rather than locals, both keep their last values after that method returns, and rs still
    ''' refers to the recordset after it is closed.
    ''' </summary>
    Public sql, rs, founderr, rs_c, i




    Public Style_Option, TempOption, iCssName, iCssID, iStyleName

    ''' <summary>
    ''' Runs on every request, postbacks included, since nothing here checks IsPostBack. The form it
    ''' writes posts to CatalogUpdate.aspx, not back to this page.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Must come before Sytavex_Net_InitIncludeFiles, which reads this field when it hands the
        ' host to each helper. Swapping the two lines would give every helper Nothing as its host.
        Me.Sytavex_Net_Host_Class_Object = Me
        Call Sytavex_Net_InitIncludeFiles()
        ' Page_Init calls into all four helpers created on the line above, so it must stay after
        ' that line. Run alone on a fresh page, it would throw at its first use of ASPX_Conn.
        Call Sytavex_Net_Page_Init()
    End Sub

    '修改栏目表单: 按 ID 读出栏目, 提交到 CatalogUpdate.aspx?RotType=2(checkboxid 为栏目 ID); 文件名不能修改
    Public Sub Sytavex_Net_Page_Init()
        ' The helpers are initialised in the same order they were created. ASPX_Conn goes first,
        ' so whatever its init sets up is in place before the Conn property is read for the
        ' command below.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ASPX_Inc_ConfigSetting.Sytavex_Net_Page_Init()
        ' An ADODB.Command created through late-bound COM. The ? in the command text is a
        ' positional placeholder filled by the single parameter appended next, so the ID value
        ' never becomes part of the SQL string.
        Dim cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        cmd.CommandText = "select * from sytavex_catalog where ID=?"
        ' CreateParameter takes name, type, direction, size and value; in ADO, type 3 is a 4-byte
        ' integer and direction 1 is input. Val reads the leading number of the query value: ID=12
        ' gives 12, ID=12abc also gives 12, and a missing or non-numeric ID gives 0.
        cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, Val(Request.QueryString("ID"))))
        ' Execute returns a recordset positioned on the first matching row, or with EOF already
        ' true when no row matches.
        rs = cmd.Execute()
        ' If the query matched no row, control passes to ReturnMsgBox with CatalogList.aspx as its
        ' target. Every line below reads columns of the current row of rs.
        If rs.EOF Then ReturnMsgBox("No such catalog.", "CatalogList.aspx")
        ' The charset text comes from the Charsetutf8 member of _Inc_Const, not from the shared
        ' property of the same name declared on this page.
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Edit catalog</title></head><body>")
        ' The hidden field carries the ID of the row just read, which lets the update page tell
        ' which catalog the posted values belong to.
        Response.Write("<form method=""post"" action=""CatalogUpdate.aspx?RotType=2""><input type=""hidden"" name=""checkboxid"" value=""" & rs("ID") & """ />")
        ' The file name appears as plain text with no input, so it is not part of the posted form.
        ' HtmlEncode keeps characters such as < and & in the stored name from being read as
        ' markup.
        Response.Write("<p>ID: " & rs("ID") & ", file name: " & Server.HtmlEncode(rs("filename") & "") & "</p>")
        ' 名称, 标签; 是否项填 1(是)或 0(否)
        Dim fields = {{"title", "Title"}, {"enname", "English name"}, {"titstyle", "Title style"}, {"filetype", "File type"}, {"linkurl", "Link URL (instead of a page)"}, {"likenum", "Related"}, _
            {"Hide", "Hidden (1/0)"}, {"showlist", "Show as list (1/0)"}, {"catalogtemp", "Content template"}, {"listtemp", "List template"}, {"class", "Kind"}, {"newinfo", "Mark new items (1/0)"}, _
            {"pagesize", "Items per page"}, {"order_class", "Item order"}, {"ColumnPower", "Member levels"}, {"isbottom", "In the bottom menu (1/0)"}}
        ' fields is a 16 by 2 array: column 0 is the database column and the input name, and
        ' column 1 is the visible label. UBound with no dimension argument gives the upper bound
        ' of the first dimension, 15 here, so i runs over all 16 rows. Adding a pair to the array
        ' adds an input with no other change, but its name must match a column of sytavex_catalog,
        ' or rs(...) raises an error for that row.
        For i = 0 To UBound(fields)
            ' Each input's name equals its column name, so the posted form carries one value per
            ' column under that name. The stored value is HTML-encoded because it sits inside a
            ' double-quoted value attribute; a quote in a title would otherwise end the attribute
            ' early.
            Response.Write("<p>" & fields(i, 1) & ": <input type=""text"" name=""" & fields(i, 0) & """ value=""" & Server.HtmlEncode(rs(fields(i, 0)) & "") & """ /></p>")
        Next
        Response.Write("<p><input type=""submit"" value=""Save"" /></p></form></body></html>")
        ' Only the recordset is closed here. The command object goes out of scope with the method,
        ' and this method does not close the connection.
        rs.Close()
    End Sub

    ''' <summary>
    ''' Conn, ConnStr and DB keep no value of their own: each get reads the field on ASPX_Conn and
    ''' each set writes it, so the page and the helper always see the same value. Before
    ''' Sytavex_Net_InitIncludeFiles, or after Sytavex_Net_UnloadIncludeFiles, ASPX_Conn is Nothing
    ''' and any access throws a NullReferenceException.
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
    ''' CloseConn and CloseRs return whatever the ASPX_Conn methods of the same names return; the
    ''' page adds nothing around the call.
    ''' </summary>
    Public Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn
    End Function
    Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs
    End Function
    ''' <summary>
    ''' Shared and read-only, so these fixed values can be read through the class name without a
    ''' page instance and never depend on helper state.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn
        Get
            CE_Conn = ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS
        Get
            CE_RS = ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO
        Get
            CE_FSO = ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP
        Get
            CE_HTTP = ""
        End Get
    End Property
    Public Shared ReadOnly Property Charsetutf8
        Get
            Charsetutf8 = ""
        End Get
    End Property

    ''' <summary>
    ''' The three sizes are consistent: BITS_TO_A_WORD equals BITS_TO_A_BYTE times BYTES_TO_A_WORD,
    ''' 8 × 4 = 32. Changing one without the others breaks that relation. Being Shared, they can be
    ''' read as _Admin_CatalogEdit.BITS_TO_A_BYTE without an instance.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_BYTE()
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
    ''' Not the same member as sBASE_64_CHARACTERS further down. That one forwards to
    ''' ASPX_Inc_Base64 and can be set, while this one is shared and fixed.
    ''' </summary>
    Public Shared ReadOnly Property BASE_64_CHARACTERS
        Get
            BASE_64_CHARACTERS = ""
        End Get

    End Property
    ''' <summary>
    ''' Created third in Sytavex_Net_InitIncludeFiles. Many forwarders below go through it, some two
    ''' levels deep into its ASPX_Inc_MD5, ASPX_Inc_NoHack, ASPX_Inc_Function and ASPX_Inc_Base64
    ''' members.
    ''' </summary>
    Public ASPX_Admin_Function As _Admin_Function
    ''' <summary>
    ''' InstalledObjects and o read and write the matching fields of ASPX_Admin_Function directly,
    ''' so a value set here is visible to that helper at once.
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
        Set(value)
            ASPX_Admin_Function.o = value
        End Set
    End Property
    ''' <summary>
    ''' These reach two levels down, through ASPX_Admin_Function to its ASPX_Inc_MD5 member. Both
    ''' references must be non-Nothing for a get or set to succeed.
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
    ''' server_v1, server_v2 and the CSB_NoSqlHack properties below forward to
    ''' ASPX_Admin_Function.ASPX_Inc_NoHack in the same two-level way; the page stores none of these
    ''' values.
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
    ''' <summary>
    ''' Unlike the shared BASE_64_CHARACTERS above, this can be set. A set here changes the value
    ''' held by the ASPX_Inc_Base64 instance, which every forwarder routed through that helper then
    ''' sees.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS
        Get
            sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property
    ''' <summary>
    ''' These Subs pass their arguments straight to ASPX_Admin_Function. Because the page's
    ''' parameters are ByRef, an assignment the helper makes to a parameter reaches the caller's
    ''' variable only if the helper's own parameter is ByRef too.
    ''' </summary>
    Sub ReturnMsgBox(ByRef message, ByRef gourl)

        ASPX_Admin_Function.ReturnMsgBox(message, gourl)
    End Sub
    Sub ReturnNoBox(ByRef gourl)

        ASPX_Admin_Function.ReturnNoBox(gourl)
    End Sub
    Sub ReturnHtmlInfo(ByRef title, ByRef info, ByRef gourl)
        ASPX_Admin_Function.ReturnHtmlInfo(title, info, gourl)
    End Sub
    Sub ReturnHtmlInfo2(ByRef title, ByRef info)
        ASPX_Admin_Function.ReturnHtmlInfo2(title, info)
    End Sub
    Sub ReturnErrMessage(ByRef title, ByRef info)
        ASPX_Admin_Function.ReturnErrMessage(title, info)
    End Sub

    ''' <summary>
    ''' The four md5 step Subs pass every argument on ByRef and unchanged. If the helper's
    ''' parameters are also ByRef, its updates to a, b, c or d land in the caller's variables; the
    ''' page keeps no copy.
    ''' </summary>
    Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
    End Sub
    Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
    End Sub
    Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
    End Sub
    Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
    End Sub
    ''' <summary>
    ''' From here on, each Function returns whatever the same-named method on ASPX_Admin_Function
    ''' returns, assigned through the function name. No argument is checked or changed on the way.
    ''' </summary>
    Function CheckSytavexDomain()
        CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain
    End Function

    Function SytavexDomainFree()
        SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree
    End Function
    Function CheckFile(ByRef FilePath)
        CheckFile = ASPX_Admin_Function.CheckFile(FilePath)
    End Function
    Function ReadText(ByRef Fileurl, ByRef Charset)
        ReadText = ASPX_Admin_Function.ReadText(Fileurl, Charset)
    End Function
    Function IsObjInstalled(ByRef strClassString)
        IsObjInstalled = ASPX_Admin_Function.IsObjInstalled(strClassString)
    End Function
    Function CreateDir(ByRef sPATH)

        CreateDir = ASPX_Admin_Function.CreateDir(sPATH)
    End Function
    Function CreateFolder(ByRef sPATH)

        CreateFolder = ASPX_Admin_Function.CreateFolder(sPATH)
    End Function
    Function DelFile(ByRef fPath)
        DelFile = ASPX_Admin_Function.DelFile(fPath)
    End Function

    Function rannumkey(ByRef digits)
        rannumkey = ASPX_Admin_Function.rannumkey(digits)
    End Function
    Function FormatDate(ByRef sTime, ByRef Types)
        FormatDate = ASPX_Admin_Function.FormatDate(sTime, Types)
    End Function
    Function gotTopic(ByRef Sytavex_Net_Str, ByRef strlen)
        gotTopic = ASPX_Admin_Function.gotTopic(Sytavex_Net_Str, strlen)
    End Function
    Function getFileInfo(ByRef FileName)
        getFileInfo = ASPX_Admin_Function.getFileInfo(FileName)
    End Function
    Function getPathList(ByRef pathName)
        getPathList = ASPX_Admin_Function.getPathList(pathName)
    End Function
    Function getFileIcons(ByRef Sytavex_Net_Str)
        getFileIcons = ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
    End Function
    Function GetTotalSize(ByRef GetLocal, ByRef Sytavex_Net_GetType)

        GetTotalSize = ASPX_Admin_Function.GetTotalSize(GetLocal, Sytavex_Net_GetType)
    End Function
    Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
        DateToStr = ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function
    Function randomStr(ByRef intLength)
        randomStr = ASPX_Admin_Function.randomStr(intLength)
    End Function
    Function CopyFiles(ByRef TempSource, ByRef TempEnd)
        CopyFiles = ASPX_Admin_Function.CopyFiles(TempSource, TempEnd)
    End Function
    Function DeleteFiles(ByRef FilePath)

        DeleteFiles = ASPX_Admin_Function.DeleteFiles(FilePath)
    End Function
    Function FileExist(ByRef FilePath)

        FileExist = ASPX_Admin_Function.FileExist(FilePath)
    End Function
    Function DisI(ByRef b)

        DisI = ASPX_Admin_Function.DisI(b)
    End Function

    ''' <summary>
    ''' RD and Path take sPath ByVal, unlike the forwarders just above them, so any change the
    ''' helper makes to that parameter never reaches the caller.
    ''' </summary>
    Function RD(ByVal sPath)
        RD = ASPX_Admin_Function.RD(sPath)
    End Function
    Function Path(ByVal sPath)
        Path = ASPX_Admin_Function.Path(sPath)
    End Function

    Function bc(ByRef t, ByRef s)
        bc = ASPX_Admin_Function.bc(t, s)
    End Function

    Function getcode()
        getcode = ASPX_Admin_Function.getcode
    End Function
    Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
        SendMyMail = ASPX_Admin_Function.SendMyMail(mailsend, tomail, title, content)
    End Function
    Function PermitLevelIF(ByRef levelstr)
        PermitLevelIF = ASPX_Admin_Function.PermitLevelIF(levelstr)
    End Function
    Function LoadHtmlStr(ByRef sPath)
        LoadHtmlStr = ASPX_Admin_Function.LoadHtmlStr(sPath)
    End Function


    Function ReadFile(ByRef filePath, ByRef CharSet)
        ReadFile = ASPX_Admin_Function.ReadFile(filePath, CharSet)
    End Function


    Function showcount(ByRef datatable, ByRef wherestr)
        showcount = ASPX_Admin_Function.showcount(datatable, wherestr)
    End Function

    Function GetContent(ByRef Sytavex_Net_Str, ByRef start, ByRef last, ByRef n)
        GetContent = ASPX_Admin_Function.GetContent(Sytavex_Net_Str, start, last, n)
    End Function
    Function addzero(ByRef ID)
        addzero = ASPX_Admin_Function.addzero(ID)
    End Function
    Function CheckShowTimes(ByRef TheChar, ByRef TheString)

        CheckShowTimes = ASPX_Admin_Function.CheckShowTimes(TheChar, TheString)
    End Function
    Function CopyFolders(ByRef fromfile, ByRef tofile)
        CopyFolders = ASPX_Admin_Function.CopyFolders(fromfile, tofile)
    End Function
    Function SetArchiveBit(ByRef filepath)

        SetArchiveBit = ASPX_Admin_Function.SetArchiveBit(filepath)
    End Function
    Function ReplaceBadChar(ByRef strChar)
        ReplaceBadChar = ASPX_Admin_Function.ReplaceBadChar(strChar)
    End Function
    ''' <summary>
    ''' LShift through MD5 reach ASPX_Admin_Function.ASPX_Inc_MD5 directly, the same two-level path
    ''' as m_lOnBits and m_l2Power, so they work against the same helper instance and its state.
    ''' </summary>
    Function LShift(ByRef lValue, ByRef iShiftBits)
        LShift = ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
    End Function
    Function RShift(ByRef lValue, ByRef iShiftBits)
        RShift = ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
    End Function
    Function RotateLeft(ByRef lValue, ByRef iShiftBits)
        RotateLeft = ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
    End Function
    Function AddUnsigned(ByRef lX, ByRef lY)
        AddUnsigned = ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function
    Function md5_F(ByRef x, ByRef y, ByRef z)
        md5_F = ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x, y, z)
    End Function
    Function md5_G(ByRef x, ByRef y, ByRef z)
        md5_G = ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x, y, z)
    End Function
    Function md5_H(ByRef x, ByRef y, ByRef z)
        md5_H = ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x, y, z)
    End Function
    Function md5_I(ByRef x, ByRef y, ByRef z)
        md5_I = ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x, y, z)
    End Function
    Function ConvertToWordArray(ByRef sMessage)
        ConvertToWordArray = ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    Function WordToHex(ByRef lValue)

        WordToHex = ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function
    ''' <summary>
    ''' The result is whatever ASPX_Inc_MD5.MD5 returns for sMessage and stype. The page passes both
    ''' by reference and does no formatting of its own.
    ''' </summary>
    Function MD5(ByRef sMessage, ByRef stype)
        MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function
    ''' <summary>
    ''' These Functions forward to ASPX_Admin_Function.ASPX_Inc_Function and take their arguments
    ''' ByVal, so the helper receives copies of the caller's values or references, and reassigning a
    ''' parameter there leaves the caller's variable alone.
    ''' </summary>
    Function InStrCheck(ByVal cValue, ByVal iValue)
        InStrCheck = ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function
    Function CheckRadio(ByVal sValue, ByVal cValue)

        CheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function
    Function MCheckRadio(ByVal sValue, ByVal cValue)
        MCheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function
    Function CheckSelect(ByVal sValue, ByVal cValue)
        CheckSelect = ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function
    Function CheckNull(ByVal sValue, ByVal cValue)
        CheckNull = ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function
    Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue)
        CheckIsNo = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function
    Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue)
        CheckIsValue = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function


    Function TitleSignIcon(ByVal tValue)

        TitleSignIcon = ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function

    ''' <summary>
    ''' From DiffDay through cutStr the parameters go back to ByRef, while the calls still forward
    ''' to ASPX_Inc_Function.
    ''' </summary>
    Function DiffDay(ByRef sTime)
        DiffDay = ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function
    Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
        IsNewIcon = ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function
    Function MyState(ByRef s)
        MyState = ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
    End Function
    Function FilterBadWord(ByRef c, ByRef b)

        FilterBadWord = ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c, b)
    End Function

    Function StopBadWord(ByRef c, ByRef b)
        StopBadWord = ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c, b)
    End Function
    Function StopReg(ByRef c, ByRef b)
        StopReg = ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c, b)
    End Function
    Function htmlencode2(ByRef Sytavex_Net_Str)
        htmlencode2 = ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function
    Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        cutStr = ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function
    ''' <summary>
    ''' The Base64 and string-conversion Functions forward to ASPX_Admin_Function.ASPX_Inc_Base64.
    ''' All take their argument ByVal except strAnsi2Unicode, which takes it ByRef.
    ''' </summary>
    Function Base64Encode(ByVal asContents)
        Base64Encode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
    End Function
    Function Base64Decode(ByVal asContents)
        Base64Decode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
    End Function
    Function strUnicodeLen(ByVal asContents)
        strUnicodeLen = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
    End Function
    Function strUnicode2Ansi(ByVal asContents)
        strUnicode2Ansi = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
    End Function
    Function strAnsi2Unicode(ByRef asContents)
        strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function


    ''' <summary>
    ''' Created in Sytavex_Net_InitIncludeFiles. The fields after it are plain page members, not
    ''' forwarding properties, so they hold only what is assigned to them on this page.
    ''' </summary>
    Public ASPX_Admin_Admin As _Admin_Admin
    Public IsSqlDataBase
    Public HttpUrl
    Public SytavexCopyRight
    Public SytavexXMLConfig
    Public DataBaseName
    Public ExtName
    Public SqlLocalName
    Public SqlDatabaseName
    Public SqlUsername
    Public SqlPassword
    Public AdminCheckID
    Public AdminCheckUserName
    Public AdminCheckPassWord
    Public AdminCheckIsAdmin
    Public AdminCheckLoginState

    ''' <summary>
    ''' Created first in Sytavex_Net_InitIncludeFiles. Conn, ConnStr, DB, CloseConn and CloseRs all
    ''' go through it.
    ''' </summary>
    Public ASPX_Conn As _Conn


    ''' <summary>
    ''' Builds the four helpers in a fixed order: ASPX_Conn, ASPX_Admin_Admin, ASPX_Admin_Function,
    ''' ASPX_Inc_ConfigSetting. Each one gets the host before its own Sytavex_Net_InitIncludeFiles
    ''' runs, so that init can already use the host. Calling this again replaces every helper with a
    ''' new one without unloading the old ones, and any value set earlier through a forwarding
    ''' property is lost with the old helper.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()
        '控件应用初始化
        ASPX_Conn = New _Conn
        ' This copies the page's host field rather than Me. Page_Load has just made the two equal,
        ' but if the field were set to another object before this call, that object would be
        ' passed on instead.
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Me.Sytavex_Net_Host_Class_Object
        Call ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Admin = New _Admin_Admin
        ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Me.Sytavex_Net_Host_Class_Object
        Call ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Function = New _Admin_Function
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Me.Sytavex_Net_Host_Class_Object
        Call ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
        ' Created last, so on a first run every config forwarder on the page throws until this
        ' line has run, including during the earlier helpers' init calls.
        ASPX_Inc_ConfigSetting = New _Inc_ConfigSetting
        ASPX_Inc_ConfigSetting.Sytavex_Net_Host_Class_Object = Me.Sytavex_Net_Host_Class_Object
        Call ASPX_Inc_ConfigSetting.Sytavex_Net_InitIncludeFiles()


    End Sub

    ''' <summary>
    ''' Precondition: Sytavex_Net_InitIncludeFiles has already run, otherwise the first call on
    ''' ASPX_Conn throws. Each helper unloads before its field is cleared. After this runs, every
    ''' forwarding member on the page throws until the helpers are created again.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()

        ' Each unload call happens while its field still holds the helper; reversing a pair would
        ' call Sytavex_Net_UnloadIncludeFiles on Nothing. A second call of this Sub throws here,
        ' because ASPX_Conn is already Nothing.
        Call ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        Call ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing
        Call ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing
        Call ASPX_Inc_ConfigSetting.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Inc_ConfigSetting = Nothing
    End Sub
    ''' <summary>
    ''' From here to the end, each Property reads or writes the same-named member of
    ''' ASPX_Inc_ConfigSetting. The page stores none of these values, so a set here is seen by any
    ''' code that reads that helper, and any access before the helper exists throws.
    ''' </summary>
    Public Property sqlsetting
        Get
            sqlsetting = ASPX_Inc_ConfigSetting.sqlsetting
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.sqlsetting = value
        End Set
    End Property
    Public Property rssetting
        Get
            rssetting = ASPX_Inc_ConfigSetting.rssetting
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.rssetting = value
        End Set
    End Property
    Public Property cachesysdata
        Get
            cachesysdata = ASPX_Inc_ConfigSetting.cachesysdata
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.cachesysdata = value
        End Set
    End Property
    Public Property TemplateHtml
        Get
            TemplateHtml = ASPX_Inc_ConfigSetting.TemplateHtml
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.TemplateHtml = value
        End Set
    End Property
    Public Property FName
        Get
            FName = ASPX_Inc_ConfigSetting.FName
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.FName = value
        End Set
    End Property
    Public Property MainMenuID
        Get
            MainMenuID = ASPX_Inc_ConfigSetting.MainMenuID
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.MainMenuID = value
        End Set
    End Property
    Public Property SiteName
        Get
            SiteName = ASPX_Inc_ConfigSetting.SiteName
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.SiteName = value
        End Set
    End Property
    Public Property SiteIsClose
        Get
            SiteIsClose = ASPX_Inc_ConfigSetting.SiteIsClose
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.SiteIsClose = value
        End Set
    End Property
    Public Property CloseIntro
        Get
            CloseIntro = ASPX_Inc_ConfigSetting.CloseIntro
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.CloseIntro = value
        End Set
    End Property
    Public Property CompanyName
        Get
            CompanyName = ASPX_Inc_ConfigSetting.CompanyName
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.CompanyName = value
        End Set
    End Property
    Public Property CreatTime
        Get
            CreatTime = ASPX_Inc_ConfigSetting.CreatTime
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.CreatTime = value
        End Set
    End Property
    Public Property SiteICP
        Get
            SiteICP = ASPX_Inc_ConfigSetting.SiteICP
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.SiteICP = value
        End Set
    End Property
    Public Property AdminMail
        Get
            AdminMail = ASPX_Inc_ConfigSetting.AdminMail
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.AdminMail = value
        End Set
    End Property
    Public Property HtmlPath
        Get
            HtmlPath = ASPX_Inc_ConfigSetting.HtmlPath
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.HtmlPath = value
        End Set
    End Property
    Public Property FNExtName
        Get
            FNExtName = ASPX_Inc_ConfigSetting.FNExtName
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.FNExtName = value
        End Set
    End Property
    Public Property FNType
        Get
            FNType = ASPX_Inc_ConfigSetting.FNType
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.FNType = value
        End Set
    End Property
    Public Property ProFNType
        Get
            ProFNType = ASPX_Inc_ConfigSetting.ProFNType
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.ProFNType = value
        End Set
    End Property
    Public Property PerPageInfo
        Get
            PerPageInfo = ASPX_Inc_ConfigSetting.PerPageInfo
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.PerPageInfo = value
        End Set
    End Property
    Public Property PerPagePic
        Get
            PerPagePic = ASPX_Inc_ConfigSetting.PerPagePic
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.PerPagePic = value
        End Set
    End Property
    Public Property PerPagePro
        Get
            PerPagePro = ASPX_Inc_ConfigSetting.PerPagePro
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.PerPagePro = value
        End Set
    End Property
    Public Property PerPageShop
        Get
            PerPageShop = ASPX_Inc_ConfigSetting.PerPageShop
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.PerPageShop = value
        End Set
    End Property
    Public Property PerPageDown
        Get
            PerPageDown = ASPX_Inc_ConfigSetting.PerPageDown
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.PerPageDown = value
        End Set
    End Property
    Public Property PerPageJob
        Get
            PerPageJob = ASPX_Inc_ConfigSetting.PerPageJob
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.PerPageJob = value
        End Set
    End Property
    Public Property NewIsClose
        Get
            NewIsClose = ASPX_Inc_ConfigSetting.NewIsClose
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.NewIsClose = value
        End Set
    End Property
    Public Property NewDays
        Get
            NewDays = ASPX_Inc_ConfigSetting.NewDays
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.NewDays = value
        End Set
    End Property
    Public Property SysSkinID
        Get
            SysSkinID = ASPX_Inc_ConfigSetting.SysSkinID
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.SysSkinID = value
        End Set
    End Property
    Public Property CateJobID
        Get
            CateJobID = ASPX_Inc_ConfigSetting.CateJobID
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.CateJobID = value
        End Set
    End Property
    Public Property IndexTitle
        Get
            IndexTitle = ASPX_Inc_ConfigSetting.IndexTitle
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.IndexTitle = value
        End Set
    End Property
    Public Property IndexFileName
        Get
            IndexFileName = ASPX_Inc_ConfigSetting.IndexFileName
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.IndexFileName = value
        End Set
    End Property
    Public Property IndexKeywords
        Get
            IndexKeywords = ASPX_Inc_ConfigSetting.IndexKeywords
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.IndexKeywords = value
        End Set
    End Property
    Public Property IndexDescription
        Get
            IndexDescription = ASPX_Inc_ConfigSetting.IndexDescription
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.IndexDescription = value
        End Set
    End Property
    Public Property SplitText
        Get
            SplitText = ASPX_Inc_ConfigSetting.SplitText
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.SplitText = value
        End Set
    End Property
    Public Property rsskin
        Get
            rsskin = ASPX_Inc_ConfigSetting.rsskin
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.rsskin = value
        End Set
    End Property
    Public Property sqlskin
        Get
            sqlskin = ASPX_Inc_ConfigSetting.sqlskin
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.sqlskin = value
        End Set
    End Property
    Public Property show_indextemplate
        Get
            show_indextemplate = ASPX_Inc_ConfigSetting.show_indextemplate
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.show_indextemplate = value
        End Set
    End Property
    Public Property show_cssjs
        Get
            show_cssjs = ASPX_Inc_ConfigSetting.show_cssjs
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.show_cssjs = value
        End Set
    End Property
    Public Property show_header
        Get
            show_header = ASPX_Inc_ConfigSetting.show_header
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.show_header = value
        End Set
    End Property
    Public Property show_bottom
        Get
            show_bottom = ASPX_Inc_ConfigSetting.show_bottom
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.show_bottom = value
        End Set
    End Property
    Public Property show_searchtemplate
        Get
            show_searchtemplate = ASPX_Inc_ConfigSetting.show_searchtemplate
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.show_searchtemplate = value
        End Set
    End Property
    Public Property show_sitemaptemplate
        Get
            show_sitemaptemplate = ASPX_Inc_ConfigSetting.show_sitemaptemplate
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.show_sitemaptemplate = value
        End Set
    End Property
    Public Property dataskin
        Get
            dataskin = ASPX_Inc_ConfigSetting.dataskin
        End Get
        Set(value)
            ASPX_Inc_ConfigSetting.dataskin = value
        End Set
    End Property
    ''' <summary>
    ''' Declared after the members that use it. Field position in the class has no effect on when it
    ''' can be used; only the assignment in Sytavex_Net_InitIncludeFiles does.
    ''' </summary>
    Public ASPX_Inc_ConfigSetting As _Inc_ConfigSetting
End Class
