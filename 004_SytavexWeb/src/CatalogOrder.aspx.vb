' Renders an admin page that lists every row of sytavex_catalog in a table with an editable order
' box per row, inside a form posting to CatalogUpdate.aspx?RotType=4. On load the page stores
' itself as the host object, builds three helper objects (_Conn, _Admin_Admin, _Admin_Function),
' runs their page-init calls and then writes the HTML directly to the response. Nearly all
' remaining members are pass-throughs that forward to those helpers or to sub-objects of
' ASPX_Admin_Function. Those pass-throughs work only between Sytavex_Net_InitIncludeFiles and
' Sytavex_Net_UnloadIncludeFiles. The shared read-only properties return fixed values and work
' without any helper.
Partial Public Class _Admin_CatalogOrder
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Untyped, so it holds an Object. Page_Load sets it to the page itself, and
    ''' Sytavex_Net_InitIncludeFiles copies it into each helper.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object

    ''' <summary>
    ''' Untyped late-bound fields. Within this class only sql and rs are used, both by
    ''' Sytavex_Net_Page_Init. The remaining fields are never read or written by this class's own
    ''' code.
    ''' </summary>
    Public sql, rs, IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig, DataBaseName, ExtName, SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword, AdminCheckID, AdminCheckUserName, AdminCheckPassWord, AdminCheckIsAdmin, AdminCheckLoginState

    ''' <summary>
    ''' These stay Nothing until Sytavex_Net_InitIncludeFiles runs, and are set back to Nothing by
    ''' Sytavex_Net_UnloadIncludeFiles.
    ''' </summary>
    Public ASPX_Conn As _Conn
    ''' <summary>
    ''' In this class it receives only the init, page-init and unload calls. No forwarding member
    ''' reads through it.
    ''' </summary>
    Public ASPX_Admin_Admin As _Admin_Admin
    ''' <summary>
    ''' Backs almost every forwarding member below, either directly or through its ASPX_Inc_MD5,
    ''' ASPX_Inc_NoHack, ASPX_Inc_Base64 and ASPX_Inc_Function sub-objects.
    ''' </summary>
    Public ASPX_Admin_Function As _Admin_Function

    ''' <summary>
    ''' Builds the helpers in a fixed order: connection, admin, then functions. Each helper gets the
    ''' host reference before its own Sytavex_Net_InitIncludeFiles runs, so the value is already set
    ''' during that call. If a constructor or init call throws, the helpers after it stay Nothing.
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
    ''' Call this only after Sytavex_Net_InitIncludeFiles. Before that, each helper field is Nothing
    ''' and the first unload call would throw a NullReferenceException. Afterwards, every forwarding
    ''' member throws the same way until init runs again.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ' Clears the helpers in the same order they were built, running each one's own unload
        ' before dropping the reference. If one unload throws, the later helpers keep their
        ' references.
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing
    End Sub

    ''' <summary>
    ''' Nothing in this class calls Sytavex_Net_UnloadIncludeFiles, so the helpers stay set for the
    ''' rest of the request once Page_Load finishes.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The host reference must be set before the helpers are built. Sytavex_Net_InitIncludeFiles
        ' copies this field into each helper at that moment, so setting it afterwards would leave
        ' every helper holding Nothing.
        Sytavex_Net_Host_Class_Object = Me
        Sytavex_Net_InitIncludeFiles()
        ' This must follow the init call, because Sytavex_Net_Page_Init first calls into all three
        ' helpers and reads Conn through ASPX_Conn.
        Sytavex_Net_Page_Init()
    End Sub

    '栏目排序: 每个栏目一个排序框 showorders<ID>, checkboxid 列出全部栏目 ID; 提交到 CatalogUpdate.aspx?RotType=4
    Public Sub Sytavex_Net_Page_Init()
        ' Runs each helper's page init before any HTML is written, in the same order the helpers
        ' were built.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' The charset text comes from the shared member of _Inc_Const, not from this class's own
        ' Charsetutf8 property.
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Catalog order</title></head><body>")
        Response.Write("<form method=""post"" action=""CatalogUpdate.aspx?RotType=4""><table border=""1""><tr><th>ID</th><th>Parent</th><th>Title</th><th>Order</th></tr>")
        ' Sorting by MainID, then ShowOrders, then ID groups rows by parent and breaks order ties
        ' by ID. For example, rows (ID 5, MainID 0, order 1), (ID 3, MainID 0, order 1) and (ID 2,
        ' MainID 1, order 0) render as 3, 5, 2.
        sql = "select ID,MainID,title,ShowOrders from sytavex_catalog order by MainID,ShowOrders,ID"
        ' Conn reads ASPX_Conn.Conn, so rs is late-bound and EOF, MoveNext and Close are resolved
        ' at run time.
        rs = Conn.Execute(sql)
        ' On an empty table the loop body never runs. The form then has only the header row and
        ' the submit button, and posts no checkboxid values.
        Do While Not rs.EOF
            ' Each row writes a hidden checkboxid field with its ID, so the post carries every
            ' listed ID in display order. Only the title passes through HtmlEncode, after being
            ' concatenated with an empty string so that a string is encoded.
            Response.Write("<tr><td><input type=""hidden"" name=""checkboxid"" value=""" & rs("ID") & """ />" & rs("ID") & "</td><td>" & rs("MainID") & "</td><td>" & Server.HtmlEncode(rs("title") & ""))
            ' The box name joins "showorders" with the row ID, so ID 7 gives showorders7. The
            ' receiving page can pair each posted checkboxid with its box by name. The box starts
            ' with the stored ShowOrders value.
            Response.Write("</td><td><input type=""text"" name=""showorders" & rs("ID") & """ value=""" & rs("ShowOrders") & """ size=""4"" /></td></tr>")
            ' Without this advance the loop would test the same row forever.
            rs.MoveNext()
        Loop
        ' Closes the record set only after the last row has been written.
        rs.Close()
        Response.Write("</table><p><input type=""submit"" value=""Save order"" /></p></form></body></html>")
    End Sub

    '-------定义include文件常量
    Public Property Conn()
        Get
            ' Reads ASPX_Conn at each call, so this property throws before init and after unload.
            ' Because it is untyped, callers get an Object.
            Return ASPX_Conn.Conn
        End Get
        Set(value)
            ASPX_Conn.Conn = value
        End Set
    End Property

    ''' <summary>
    ''' Pass-through to ASPX_Conn.ConnStr in both directions, with nothing cached on the page.
    ''' </summary>
    Public Property ConnStr()
        Get
            Return ASPX_Conn.ConnStr
        End Get
        Set(value)
            ASPX_Conn.ConnStr = value
        End Set
    End Property

    ''' <summary>
    ''' Both get and set pass straight through to ASPX_Conn.
    ''' </summary>
    Public Property DB()
        Get
            Return ASPX_Conn.DB
        End Get
        Set(value)
            ASPX_Conn.DB = value
        End Set
    End Property

    ''' <summary>
    ''' Returns whatever the connection helper's CloseConn returns. This page itself never calls it.
    ''' </summary>
    Public Function CloseConn()
        Return ASPX_Conn.CloseConn
    End Function

    ''' <summary>
    ''' Returns whatever the connection helper's CloseRs returns.
    ''' </summary>
    Public Function CloseRs()
        Return ASPX_Conn.CloseRs
    End Function

    ''' <summary>
    ''' Shared members need no page instance and no helpers. Each returns a fixed integer boxed as
    ''' Object, so it can be read even before init.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn As Object
        Get
            Return 134520
        End Get
    End Property

    Public Shared ReadOnly Property CE_RS As Object
        Get
            Return 134556
        End Get
    End Property


    Public Shared ReadOnly Property CE_FSO As Object
        Get
            Return 134590
        End Get
    End Property

    Public Shared ReadOnly Property CE_HTTP As Object
        Get
            Return 134646
        End Get
    End Property

    Public Shared ReadOnly Property Charsetutf8 As Object
        Get
            Return 134684
        End Get
    End Property


    ''' <summary>
    ''' These three are mutually consistent: 8 bits per byte times 4 bytes per word gives the 32
    ''' bits per word returned below.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_BYTE As Object
        Get
            Return 8
        End Get
    End Property

    Public Shared ReadOnly Property BYTES_TO_A_WORD As Object
        Get
            Return 4
        End Get
    End Property

    Public Shared ReadOnly Property BITS_TO_A_WORD As Object
        Get
            Return 32
        End Get
    End Property

    ''' <summary>
    ''' A shared fixed number, separate from the instance property sBASE_64_CHARACTERS, which
    ''' forwards to the Base64 helper.
    ''' </summary>
    Public Shared ReadOnly Property BASE_64_CHARACTERS As Object
        Get
            Return 134826
        End Get
    End Property

    '---定义include文件函数
    Public Property InstalledObjects()
        Get
            ' From here on, each accessor re-reads ASPX_Admin_Function at call time, so values
            ' always reflect the helper and nothing is stored on the page.
            Return ASPX_Admin_Function.InstalledObjects
        End Get
        Set(value)
            ASPX_Admin_Function.InstalledObjects = value
        End Set
    End Property

    Public Property o()
        Get
            Return ASPX_Admin_Function.o
        End Get
        Set(value)
            ASPX_Admin_Function.o = value
        End Set
    End Property

    Public Property m_lOnBits()
        Get
            ' Goes two hops, through ASPX_Admin_Function and then its ASPX_Inc_MD5. A
            ' NullReferenceException follows if either one is Nothing.
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property

    Public Property m_l2Power()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property


    Public Property server_v1()
        Get
            ' The setter writes straight into the NoHack helper, so any code holding that helper
            ' sees the new value at once.
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
        End Set
    End Property

    Public Property server_v2()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
        End Set
    End Property

    ''' <summary>
    ''' Like the other CSB_NoSqlHack_ members, this passes both get and set through to the
    ''' same-named member of ASPX_Inc_NoHack.
    ''' </summary>
    Public Property CSB_NoSqlHack_AllStr()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
        End Set
    End Property

    Public Property CSB_NoSqlHack_Str()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
        End Set
    End Property

    Public Property CSB_NoSqlHack_ComeUrlGet()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
        End Set
    End Property

    Public Property CSB_NoSqlHack_ComeUrlPost()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
        End Set
    End Property

    Public Property CSB_NoSqlHack_Get()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
        End Set
    End Property

    Public Property CSB_NoSqlHack_Post()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
        End Set
    End Property

    Public Property CSB_NoSqlHack_i()
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
        End Set
    End Property

    Public Property sBASE_64_CHARACTERS()
        Get
            ' Reads and writes the Base64 helper's member, not the shared BASE_64_CHARACTERS
            ' above.
            Return ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(value)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property

    ''' <summary>
    ''' The parameters are ByRef and passed on ByRef. If the helper reassigns message or gourl, the
    ''' caller's variables change too.
    ''' </summary>
    Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
        ASPX_Admin_Function.ReturnMsgBox(message, gourl)
    End Sub


    Public Sub ReturnNoBox(ByRef gourl)
        ASPX_Admin_Function.ReturnNoBox(gourl)
    End Sub


    ''' <summary>
    ''' Same ByRef pass-through pattern as ReturnMsgBox, with title, info and gourl reaching the
    ''' helper unchanged.
    ''' </summary>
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
    ''' A Sub with every argument ByRef, so any result it produces can only come back through those
    ''' arguments, such as a.
    ''' </summary>
    Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
    End Sub

    Public Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        '->名称:md5_GG
        '->参数:a,b,c,d,x,s,ac
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
    End Sub

    Public Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        '->名称:md5_HH
        '->参数:a,b,c,d,x,s,ac
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
    End Sub

    Public Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        '->名称:md5_II
        '->参数:a,b,c,d,x,s,ac
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
    End Sub

    ''' <summary>
    ''' Returns the helper's result unchanged and takes no input from the page.
    ''' </summary>
    Public Function CheckSytavexDomain()
        Return ASPX_Admin_Function.CheckSytavexDomain
    End Function

    Public Function SytavexDomainFree()
        Return ASPX_Admin_Function.SytavexDomainFree
    End Function

    ''' <summary>
    ''' This and the following file and string helpers forward their arguments ByRef and return the
    ''' helper's result as an untyped Object.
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


    ''' <summary>
    ''' Forwards digits ByRef. Any reassignment inside the helper is visible to the caller.
    ''' </summary>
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
    ''' Unlike most neighbours, RD and Path take ByVal, so a reassignment inside the helper leaves
    ''' the caller's variable unchanged.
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
        Return ASPX_Admin_Function.getcode
    End Function


    ''' <summary>
    ''' All four arguments go to the helper ByRef, and its return value is handed back untouched.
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
    ''' Forwards the table name and condition string unchanged to the helper.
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
    ''' The shift and rotate pass-throughs reach ASPX_Inc_MD5 rather than the general function
    ''' helper.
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


    ''' <summary>
    ''' Forwards to the MD5 helper, passing both operands ByRef.
    ''' </summary>
    Public Function AddUnsigned(ByRef lX, ByRef lY)
        '->名称:AddUnsigned
        '->参数:lX,lY
        Return ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function


    Public Function md5_F(ByRef x, ByRef y, ByRef z)
        '->名称:md5_F
        '->参数:x,y,z
        '->功能:FF变换与f函数是MD5算法的核心。F函数为非线性函数，实现数据位的逻辑运算,其运算规则为 : F(X, Y, Z)=(X&Y)|((~X)&Z)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x, y, z)
    End Function


    Public Function md5_G(ByRef x, ByRef y, ByRef z)
        '->名称:md5_G
        '->参数:x,y,z
        '->功能:FF变换与f函数是MD5算法的核心。
        '       G函数也是非线性函数，实现数据位之间的逻辑运算，
        '        其运算规则为:G(X, Y, Z)=(X&Z)|(Y&(~Z))
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x, y, z)
    End Function

    Public Function md5_H(ByRef x, ByRef y, ByRef z)
        '->名称:md5_H
        '->参数:x,y,z
        '->功能:FF变换与f函数是MD5算法的核心。
        '       H函数也是非线性函数，实现数据位之间的逻辑运算，其运算规则为:H(X, Y, Z)=X^Y^Z
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x, y, z)
    End Function

    Public Function md5_I(ByRef x, ByRef y, ByRef z)
        '->名称:md5_I
        '->参数:x,y,z
        '->功能:FF变换与f函数是MD5算法的核心。
        '        其运算规则为:I(X, Y, Z)=Y^(X|(~Z))
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x, y, z)
    End Function


    ''' <summary>
    ''' Forwards the message ByRef to the MD5 helper's converter.
    ''' </summary>
    Public Function ConvertToWordArray(ByRef sMessage)
        '->名称:ConvertToWordArray
        '->参数:sMessage
        Return ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function


    Public Function WordToHex(ByRef lValue)
        '->名称:WordToHex
        '->参数:lValue
        '->功能:把字节码转换为字符串
        Return ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function


    ''' <summary>
    ''' Forwards both arguments to ASPX_Inc_MD5.MD5 and returns its result as Object.
    ''' </summary>
    Public Function MD5(ByRef sMessage, ByRef stype)
        '->名称:MD5
        '->参数:sMessage,stype
        Return ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function

    ''' <summary>
    ''' The ASPX_Inc_Function pass-throughs from here up to TitleSignIcon take ByVal, so the
    ''' caller's values are never changed through them.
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

    ''' <summary>
    ''' DiffDay and the members after it go back to ByRef parameters while still targeting
    ''' ASPX_Inc_Function.
    ''' </summary>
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
    ''' With no access modifier, a Function in a class defaults to Public, so these Base64
    ''' pass-throughs are as reachable as the rest.
    ''' </summary>
    Function Base64Encode(ByVal asContents) '加密
        Return ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
    End Function

    Function Base64Decode(ByVal asContents) '解密
        Return ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
    End Function

    Function strUnicodeLen(ByVal asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
    End Function

    Function strUnicode2Ansi(ByVal asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
    End Function

    ''' <summary>
    ''' Takes its argument ByRef, unlike the three ByVal Base64 pass-throughs above it.
    ''' </summary>
    Function strAnsi2Unicode(ByRef asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function

End Class
