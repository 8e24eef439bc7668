' Renders the admin form for adding an article or editing an existing one, and exposes the state
' and routines of four helper objects through forwarding members. Page_Load first makes the page
' the host object and builds the connection, admin, function and config helpers. It then runs
' Sytavex_Net_Page_Init, which reads the article by ID from Sytavex_Info, lists display classes
' from Sytavex_ShowClass and writes the whole HTML form with Response.Write. Apart from the shared
' constants, the properties and functions below keep no state of their own and read, write or call
' through ASPX_Conn, ASPX_Admin_Function (and its nested helpers) or ASPX_Inc_ConfigSetting. None
' of those members works until Sytavex_Net_InitIncludeFiles has run.
Partial Public Class _Admin_InfoAdd
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Set to Me in Page_Load and handed to every helper before that helper's own init runs, so the
    ''' helpers can reach back into this page.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    Public sql
    ''' <summary>
    ''' Recordset holding the article row, or no row in add mode. It stays open for the whole form
    ''' render because the field lambda reads from it lazily, and it is closed only at the very end
    ''' of Sytavex_Net_Page_Init.
    ''' </summary>
    Public rs
    ''' <summary>
    ''' Recordset used only while the display class dropdown is built; it is closed right after its
    ''' loop.
    ''' </summary>
    Public rs_c
    ''' <summary>
    ''' Article ID taken from the query string with Val, so it holds a number even when the text is
    ''' not numeric.
    ''' </summary>
    Public i
    Public j
    Public showclass
    Public csqlcon
    ''' <summary>
    ''' Catalog to preselect in the dropdown: the article's ParentID when editing, otherwise the cid
    ''' query value.
    ''' </summary>
    Public cid
    Public cids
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
    ''' Creates the four helpers in a fixed order. Each one is given the host object before its own
    ''' Sytavex_Net_InitIncludeFiles is called, so during its init it already sees this page. Every
    ''' forwarding member below depends on these four fields being set here.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()
        ASPX_Conn = New _Conn()
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles
        ASPX_Admin_Admin = New _Admin_Admin()
        ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles
        ASPX_Admin_Function = New _Admin_Function()
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles
        ASPX_Inc_ConfigSetting = New _Inc_ConfigSetting()
        ASPX_Inc_ConfigSetting.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Inc_ConfigSetting.Sytavex_Net_InitIncludeFiles
    End Sub
    ''' <summary>
    ''' Calls each helper's unload and then drops the reference. Running this before
    ''' Sytavex_Net_InitIncludeFiles would call a method on Nothing and raise a
    ''' NullReferenceException.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles
        ASPX_Conn = Nothing
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles
        ASPX_Admin_Admin = Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles
        ASPX_Admin_Function = Nothing
        ASPX_Inc_ConfigSetting.Sytavex_Net_UnloadIncludeFiles
        ASPX_Inc_ConfigSetting = Nothing
    End Sub
    '添加文章表单(cid 预选栏目), 带 ID 时为该文章的修改表单; 提交到 InfoUpdate.aspx?Action=Add 或 Action=Edit&ID=
    Public Sub Sytavex_Net_Page_Init()
        ' The helpers' page init runs before anything reads the request or touches Conn, which
        ' comes from ASPX_Conn.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' Val reads only leading numeric text, so "15" gives 15, "15abc" also gives 15, and "abc"
        ' gives 0.
        i = Val(Request.QueryString("ID"))
        ' The ID goes in as a command parameter rather than being concatenated into the SQL text,
        ' so the query text never changes with the request.
        Dim cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        cmd.CommandText = "select * from Sytavex_Info where ID=?"
        ' Per the ADO constants, type 3 is adInteger, direction 1 is adParamInput and the size is
        ' 4 bytes.
        cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, i))
        rs = cmd.Execute()
        ' The not-found message appears only when a positive ID was asked for. An ID of 0 or below
        ' that matches no row falls through and shows the add form.
        If i > 0 And rs.EOF Then ReturnMsgBox("No such article.", "InfoList.aspx")
        ' The mode depends only on whether a row came back, not on the ID value itself. A row
        ' found for any ID switches the page to edit mode.
        Dim edit As Boolean = Not rs.EOF
        ' Returns a field's value HTML-encoded in edit mode and an empty string in add mode.
        ' Appending "" first turns the field value into a string before encoding, so every input
        ' can take it straight into a value attribute or the textarea.
        Dim v = Function(name) If(edit, Server.HtmlEncode(rs(name) & ""), "")
        ' Editing keeps the article's stored catalog selected; adding uses ?cid=, so a link such
        ' as ?cid=7 opens the add form with catalog 7 preselected.
        cid = If(edit, rs("ParentID"), Val(Request.QueryString("cid")))
        ' The charset markup comes from _Inc_Const, not from this page's own shared Charsetutf8
        ' property of the same name.
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>" & If(edit, "Edit article", "Add article") & "</title></head><body>")
        ' The ampersand is written as &amp; because it sits inside an HTML attribute; the browser
        ' decodes it, so with i = 42 the form posts to InfoUpdate.aspx?Action=Edit&ID=42.
        Response.Write("<form method=""post"" action=""InfoUpdate.aspx?Action=" & If(edit, "Edit&amp;ID=" & i, "Add") & """><table>")
        Response.Write("<tr><td>Catalog</td><td><select name=""ParentID"">")
        ' The helper's output is placed between the select tags and is given cid for the
        ' preselection.
        Response.Write(ASPX_Admin_Function.CatalogOptions(cid))
        Response.Write("</select></td></tr>")
        ' The same name serves as the form field name and as the column read through v, so each
        ' input posts under its column's name. For example, row("Title", "Title") gives a text
        ' input named Title that holds the stored title in edit mode.
        Dim row = Function(name, label) "<tr><td>" & label & "</td><td><input type=""text"" name=""" & name & """ value=""" & v(name) & """ /></td></tr>"
        Response.Write(row("Title", "Title") & row("TitStyle", "Title style") & row("Author", "Author") & row("Source", "Source"))
        Response.Write(row("Keywords", "Keywords") & row("Description", "Meta description") & row("Pic", "Picture"))
        ' A fixed option with value 0 comes first, so an add form, where no class is marked
        ' selected, shows None by default.
        Response.Write("<tr><td>Display class</td><td><select name=""ShowClass""><option value=""0"">None</option>")
        ' Classes are sorted by their Orders column, with ID breaking ties.
        rs_c = Conn.Execute("select ID,ClassName from Sytavex_ShowClass order by Orders,ID")
        Do While Not rs_c.EOF
            ' Each option is compared with the article's ShowClass when editing, and with 0 when
            ' adding. Class names are HTML-encoded, and appending "" turns each one into a string
            ' before encoding.
            Response.Write("<option value=""" & rs_c("ID") & """" & If(rs_c("ID") = If(edit, rs("ShowClass"), 0), " selected=""selected""", "") & ">" & Server.HtmlEncode(rs_c("ClassName") & "") & "</option>")
            rs_c.MoveNext()
        Loop
        rs_c.Close()
        Response.Write("</select></td></tr>")
        ' In add mode v returns "", so the box starts unchecked. A browser sends IsTop=1 only when
        ' the box is ticked, and sends nothing for IsTop otherwise.
        Response.Write("<tr><td>On top</td><td><input type=""checkbox"" name=""IsTop"" value=""1""" & If(v("IsTop") = "1", " checked=""checked""", "") & " /></td></tr>")
        ' The content is encoded through v, so any markup in the article shows as text inside the
        ' textarea. The browser decodes the entities again when the form is posted.
        Response.Write("<tr><td>Content</td><td><textarea name=""Content"" rows=""15"" cols=""80"">" & v("Content") & "</textarea></td></tr>")
        Response.Write("</table><p><input type=""submit"" value=""" & If(edit, "Save article", "Add article") & """ /></p></form></body></html>")
        ' Closed only after every v call has run, because v reads the field values from this
        ' recordset when it is called.
        rs.Close()
    End Sub

    ''' <summary>
    ''' The order matters: the host object must be set before the helpers are built, and the helpers
    ''' must exist before the page init uses Conn and ASPX_Admin_Function.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Assigned first because Sytavex_Net_InitIncludeFiles copies this value into each helper.
        Sytavex_Net_Host_Class_Object = Me
        Sytavex_Net_InitIncludeFiles
        Sytavex_Net_Page_Init
    End Sub

    ''' <summary>
    ''' Conn, ConnStr and DB store nothing on the page. Reads and writes go straight to ASPX_Conn,
    ''' so a value set here is the one the connection helper sees.
    ''' </summary>
    Public Property Conn
        Get
            Return ASPX_Conn.Conn
        End Get
        Set(Value)
            ASPX_Conn.Conn=Value
        End Set
    End Property
    Public Property ConnStr
        Get
            Return ASPX_Conn.ConnStr
        End Get
        Set(Value)
            ASPX_Conn.ConnStr=Value
        End Set
    End Property
    Public Property DB
        Get
            Return ASPX_Conn.DB
        End Get
        Set(Value)
            ASPX_Conn.DB=Value
        End Set
    End Property
    ''' <summary>
    ''' The return value comes from assigning to the function name, a VB form equivalent to Return,
    ''' and the helper's result is passed back unchanged.
    ''' </summary>
    Public Function CloseConn()
        CloseConn=ASPX_Conn.CloseConn()
    End Function
    Public Function CloseRs()
        CloseRs=ASPX_Conn.CloseRs()
    End Function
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
    ''' <summary>
    ''' The three numeric constants are consistent with each other: 8 bits per byte times 4 bytes
    ''' per word gives the 32 bits per word returned below.
    ''' </summary>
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
    ''' <summary>
    ''' InstalledObjects and o are kept on ASPX_Admin_Function; the page only relays them.
    ''' </summary>
    Public Property InstalledObjects
        Get
            Return ASPX_Admin_Function.InstalledObjects
        End Get
        Set(Value)
            ASPX_Admin_Function.InstalledObjects=Value
        End Set
    End Property
    Public Property o
        Get
            Return ASPX_Admin_Function.o
        End Get
        Set(Value)
            ASPX_Admin_Function.o=Value
        End Set
    End Property
    ''' <summary>
    ''' The path runs two levels deep, through ASPX_Admin_Function and then its ASPX_Inc_MD5 member,
    ''' so both objects must exist before this property is read or written.
    ''' </summary>
    Public Property m_lOnBits
        Get
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(Value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits=Value
        End Set
    End Property
    Public Property m_l2Power
        Get
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(Value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power=Value
        End Set
    End Property
    ''' <summary>
    ''' The server and CSB_NoSqlHack members are all relayed to the ASPX_Inc_NoHack object held by
    ''' ASPX_Admin_Function; a value set through the page is stored there.
    ''' </summary>
    Public Property server_v1
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1=Value
        End Set
    End Property
    Public Property server_v2
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2=Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_AllStr
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr=Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Str
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str=Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlGet
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet=Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlPost
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost=Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Get
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get=Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Post
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post=Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_i
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i=Value
        End Set
    End Property
    ''' <summary>
    ''' This property is backed by the nested Base64 helper and is separate from the shared
    ''' BASE_64_CHARACTERS constant on this page.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS
        Get
            Return ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(Value)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS=Value
        End Set
    End Property
    ''' <summary>
    ''' The parameters are ByRef, but callers such as the not-found check pass string literals,
    ''' which VB passes through temporaries, so nothing flows back to them.
    ''' </summary>
    Public Sub ReturnMsgBox(ByRef message,ByRef gourl)
        ASPX_Admin_Function.ReturnMsgBox(message,gourl)
    End Sub
    Public Sub ReturnNoBox(ByRef gourl)
        ASPX_Admin_Function.ReturnNoBox(gourl)
    End Sub
    Public Sub ReturnHtmlInfo(ByRef title,ByRef info,ByRef gourl)
        ASPX_Admin_Function.ReturnHtmlInfo(title,info,gourl)
    End Sub
    Public Sub ReturnHtmlInfo2(ByRef title,ByRef info)
        ASPX_Admin_Function.ReturnHtmlInfo2(title,info)
    End Sub
    Public Sub ReturnErrMessage(ByRef title,ByRef info)
        ASPX_Admin_Function.ReturnErrMessage(title,info)
    End Sub
    ''' <summary>
    ''' Every argument is passed on ByRef, so any value the MD5 routine writes back through a ByRef
    ''' parameter reaches the caller's own variable.
    ''' </summary>
    Public Sub md5_FF(ByRef a,ByRef b,ByRef c,ByRef d,ByRef x,ByRef s,ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a,b,c,d,x,s,ac)
    End Sub
    Public Sub md5_GG(ByRef a,ByRef b,ByRef c,ByRef d,ByRef x,ByRef s,ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a,b,c,d,x,s,ac)
    End Sub
    Public Sub md5_HH(ByRef a,ByRef b,ByRef c,ByRef d,ByRef x,ByRef s,ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a,b,c,d,x,s,ac)
    End Sub
    Public Sub md5_II(ByRef a,ByRef b,ByRef c,ByRef d,ByRef x,ByRef s,ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a,b,c,d,x,s,ac)
    End Sub
    ''' <summary>
    ''' These functions take no arguments and hand back whatever the function helper returns.
    ''' </summary>
    Public Function CheckSytavexDomain()
        CheckSytavexDomain=ASPX_Admin_Function.CheckSytavexDomain()
    End Function
    Public Function SytavexDomainFree()
        SytavexDomainFree=ASPX_Admin_Function.SytavexDomainFree()
    End Function
    Public Function CheckFile(ByRef FilePath)
        CheckFile=ASPX_Admin_Function.CheckFile(FilePath)
    End Function
    Public Function ReadText(ByRef Fileurl,ByRef Charset)
        ReadText=ASPX_Admin_Function.ReadText(Fileurl,Charset)
    End Function
    Public Function IsObjInstalled(ByRef strClassString)
        IsObjInstalled=ASPX_Admin_Function.IsObjInstalled(strClassString)
    End Function
    Public Function CreateDir(ByRef sPATH)
        CreateDir=ASPX_Admin_Function.CreateDir(sPATH)
    End Function
    Public Function CreateFolder(ByRef sPATH)
        CreateFolder=ASPX_Admin_Function.CreateFolder(sPATH)
    End Function
    Public Function DelFile(ByRef fPath)
        DelFile=ASPX_Admin_Function.DelFile(fPath)
    End Function
    Public Function rannumkey(ByRef digits)
        rannumkey=ASPX_Admin_Function.rannumkey(digits)
    End Function
    Public Function FormatDate(ByRef sTime,ByRef Types)
        FormatDate=ASPX_Admin_Function.FormatDate(sTime,Types)
    End Function
    Public Function gotTopic(ByRef Sytavex_Net_Str,ByRef strlen)
        gotTopic=ASPX_Admin_Function.gotTopic(Sytavex_Net_Str,strlen)
    End Function
    Public Function getFileInfo(ByRef FileName)
        getFileInfo=ASPX_Admin_Function.getFileInfo(FileName)
    End Function
    Public Function getPathList(ByRef pathName)
        getPathList=ASPX_Admin_Function.getPathList(pathName)
    End Function
    Public Function getFileIcons(ByRef Sytavex_Net_Str)
        getFileIcons=ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
    End Function
    Public Function GetTotalSize(ByRef GetLocal,ByRef Sytavex_Net_GetType)
        GetTotalSize=ASPX_Admin_Function.GetTotalSize(GetLocal,Sytavex_Net_GetType)
    End Function
    Public Function DateToStr(ByRef Sytavex_Net_DateTime,ByRef ShowType)
        DateToStr=ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime,ShowType)
    End Function
    Public Function randomStr(ByRef intLength)
        randomStr=ASPX_Admin_Function.randomStr(intLength)
    End Function
    Public Function CopyFiles(ByRef TempSource,ByRef TempEnd)
        CopyFiles=ASPX_Admin_Function.CopyFiles(TempSource,TempEnd)
    End Function
    Public Function DeleteFiles(ByRef FilePath)
        DeleteFiles=ASPX_Admin_Function.DeleteFiles(FilePath)
    End Function
    Public Function FileExist(ByRef FilePath)
        FileExist=ASPX_Admin_Function.FileExist(FilePath)
    End Function
    Public Function DisI(ByRef b)
        DisI=ASPX_Admin_Function.DisI(b)
    End Function
    ''' <summary>
    ''' With no ByRef or ByVal keyword, sPath is passed ByVal, so unlike most of the forwarders
    ''' nearby this one cannot change the caller's variable.
    ''' </summary>
    Public Function RD(sPath)
        RD=ASPX_Admin_Function.RD(sPath)
    End Function
    ''' <summary>
    ''' The square brackets let the member be declared under the name Path as written; the call
    ''' forwards to the helper's Path.
    ''' </summary>
    Public Function [Path](sPath)
        [Path]=ASPX_Admin_Function.Path(sPath)
    End Function
    Public Function bc(ByRef t,ByRef s)
        bc=ASPX_Admin_Function.bc(t,s)
    End Function
    Public Function getcode()
        getcode=ASPX_Admin_Function.getcode()
    End Function
    Public Function SendMyMail(ByRef mailsend,ByRef tomail,ByRef title,ByRef content)
        SendMyMail=ASPX_Admin_Function.SendMyMail(mailsend,tomail,title,content)
    End Function
    Public Function PermitLevelIF(ByRef levelstr)
        PermitLevelIF=ASPX_Admin_Function.PermitLevelIF(levelstr)
    End Function
    Public Function LoadHtmlStr(ByRef sPath)
        LoadHtmlStr=ASPX_Admin_Function.LoadHtmlStr(sPath)
    End Function
    Public Function ReadFile(ByRef filePath,ByRef CharSet)
        ReadFile=ASPX_Admin_Function.ReadFile(filePath,CharSet)
    End Function
    Public Function showcount(ByRef datatable,ByRef wherestr)
        showcount=ASPX_Admin_Function.showcount(datatable,wherestr)
    End Function
    Public Function GetContent(ByRef Sytavex_Net_Str,ByRef start,ByRef last,ByRef n)
        GetContent=ASPX_Admin_Function.GetContent(Sytavex_Net_Str,start,last,n)
    End Function
    Public Function addzero(ByRef ID)
        addzero=ASPX_Admin_Function.addzero(ID)
    End Function
    Public Function CheckShowTimes(ByRef TheChar,ByRef TheString)
        CheckShowTimes=ASPX_Admin_Function.CheckShowTimes(TheChar,TheString)
    End Function
    Public Function CopyFolders(ByRef fromfile,ByRef tofile)
        CopyFolders=ASPX_Admin_Function.CopyFolders(fromfile,tofile)
    End Function
    Public Function SetArchiveBit(ByRef filepath)
        SetArchiveBit=ASPX_Admin_Function.SetArchiveBit(filepath)
    End Function
    Public Function ReplaceBadChar(ByRef strChar)
        ReplaceBadChar=ASPX_Admin_Function.ReplaceBadChar(strChar)
    End Function
    ''' <summary>
    ''' The bit helpers relay into ASPX_Inc_MD5 with the same ByRef parameters and return its result
    ''' unchanged.
    ''' </summary>
    Public Function LShift(ByRef lValue,ByRef iShiftBits)
        LShift=ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue,iShiftBits)
    End Function
    Public Function RShift(ByRef lValue,ByRef iShiftBits)
        RShift=ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue,iShiftBits)
    End Function
    Public Function RotateLeft(ByRef lValue,ByRef iShiftBits)
        RotateLeft=ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue,iShiftBits)
    End Function
    Public Function AddUnsigned(ByRef lX,ByRef lY)
        AddUnsigned=ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX,lY)
    End Function
    Public Function md5_F(ByRef x,ByRef y,ByRef z)
        md5_F=ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x,y,z)
    End Function
    Public Function md5_G(ByRef x,ByRef y,ByRef z)
        md5_G=ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x,y,z)
    End Function
    Public Function md5_H(ByRef x,ByRef y,ByRef z)
        md5_H=ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x,y,z)
    End Function
    Public Function md5_I(ByRef x,ByRef y,ByRef z)
        md5_I=ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x,y,z)
    End Function
    Public Function ConvertToWordArray(ByRef sMessage)
        ConvertToWordArray=ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    Public Function WordToHex(ByRef lValue)
        WordToHex=ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function
    ''' <summary>
    ''' Both the message and stype are passed through unchanged, so any handling of stype happens
    ''' inside ASPX_Inc_MD5.
    ''' </summary>
    Public Function MD5(ByRef sMessage,ByRef stype)
        MD5=ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage,stype)
    End Function
    ''' <summary>
    ''' This group uses ByVal and reaches ASPX_Admin_Function.ASPX_Inc_Function, so a change the
    ''' helper makes to a parameter never reaches the caller.
    ''' </summary>
    Public Function InStrCheck(ByVal cValue,ByVal iValue)
        InStrCheck=ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue,iValue)
    End Function
    Public Function CheckRadio(ByVal sValue,ByVal cValue)
        CheckRadio=ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue,cValue)
    End Function
    Public Function MCheckRadio(ByVal sValue,ByVal cValue)
        MCheckRadio=ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue,cValue)
    End Function
    Public Function CheckSelect(ByVal sValue,ByVal cValue)
        CheckSelect=ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue,cValue)
    End Function
    Public Function CheckNull(ByVal sValue,ByVal cValue)
        CheckNull=ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue,cValue)
    End Function
    Public Function CheckIsNo(ByVal sValue,ByVal isValue,ByVal noValue)
        CheckIsNo=ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue,isValue,noValue)
    End Function
    Public Function CheckIsValue(ByVal cValue,ByVal tValue,ByVal isValue)
        CheckIsValue=ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue,tValue,isValue)
    End Function
    Public Function TitleSignIcon(ByVal tValue)
        TitleSignIcon=ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function
    Public Function DiffDay(ByRef sTime)
        DiffDay=ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function
    Public Function IsNewIcon(ByRef sTime,ByRef sShow,ByRef sDay)
        IsNewIcon=ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime,sShow,sDay)
    End Function
    Public Function MyState(ByRef s)
        MyState=ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
    End Function
    Public Function FilterBadWord(ByRef c,ByRef b)
        FilterBadWord=ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c,b)
    End Function
    Public Function StopBadWord(ByRef c,ByRef b)
        StopBadWord=ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c,b)
    End Function
    Public Function StopReg(ByRef c,ByRef b)
        StopReg=ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c,b)
    End Function
    Public Function htmlencode2(ByRef Sytavex_Net_Str)
        htmlencode2=ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function
    Public Function cutStr(ByRef Sytavex_Net_Str,ByRef strlen)
        cutStr=ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str,strlen)
    End Function
    ''' <summary>
    ''' Base64Encode, Base64Decode, strUnicodeLen and strUnicode2Ansi take ByVal; strAnsi2Unicode
    ''' takes ByRef.
    ''' </summary>
    Public Function Base64Encode(ByVal asContents)
        Base64Encode=ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
    End Function
    Public Function Base64Decode(ByVal asContents)
        Base64Decode=ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
    End Function
    Public Function strUnicodeLen(ByVal asContents)
        strUnicodeLen=ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
    End Function
    Public Function strUnicode2Ansi(ByVal asContents)
        strUnicode2Ansi=ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
    End Function
    Public Function strAnsi2Unicode(ByRef asContents)
        strAnsi2Unicode=ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function
    ''' <summary>
    ''' The settings from here on are stored on ASPX_Inc_ConfigSetting. Reading one before
    ''' Sytavex_Net_InitIncludeFiles has created that helper raises a NullReferenceException.
    ''' </summary>
    Public Property sqlsetting
        Get
            Return ASPX_Inc_ConfigSetting.sqlsetting
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.sqlsetting=Value
        End Set
    End Property
    Public Property rssetting
        Get
            Return ASPX_Inc_ConfigSetting.rssetting
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.rssetting=Value
        End Set
    End Property
    Public Property cachesysdata
        Get
            Return ASPX_Inc_ConfigSetting.cachesysdata
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.cachesysdata=Value
        End Set
    End Property
    Public Property TemplateHtml
        Get
            Return ASPX_Inc_ConfigSetting.TemplateHtml
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.TemplateHtml=Value
        End Set
    End Property
    Public Property FName
        Get
            Return ASPX_Inc_ConfigSetting.FName
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.FName=Value
        End Set
    End Property
    Public Property MainMenuID
        Get
            Return ASPX_Inc_ConfigSetting.MainMenuID
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.MainMenuID=Value
        End Set
    End Property
    Public Property SiteName
        Get
            Return ASPX_Inc_ConfigSetting.SiteName
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.SiteName=Value
        End Set
    End Property
    Public Property SiteIsClose
        Get
            Return ASPX_Inc_ConfigSetting.SiteIsClose
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.SiteIsClose=Value
        End Set
    End Property
    Public Property CloseIntro
        Get
            Return ASPX_Inc_ConfigSetting.CloseIntro
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.CloseIntro=Value
        End Set
    End Property
    Public Property CompanyName
        Get
            Return ASPX_Inc_ConfigSetting.CompanyName
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.CompanyName=Value
        End Set
    End Property
    Public Property CreatTime
        Get
            Return ASPX_Inc_ConfigSetting.CreatTime
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.CreatTime=Value
        End Set
    End Property
    Public Property SiteICP
        Get
            Return ASPX_Inc_ConfigSetting.SiteICP
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.SiteICP=Value
        End Set
    End Property
    Public Property AdminMail
        Get
            Return ASPX_Inc_ConfigSetting.AdminMail
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.AdminMail=Value
        End Set
    End Property
    Public Property HtmlPath
        Get
            Return ASPX_Inc_ConfigSetting.HtmlPath
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.HtmlPath=Value
        End Set
    End Property
    Public Property FNExtName
        Get
            Return ASPX_Inc_ConfigSetting.FNExtName
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.FNExtName=Value
        End Set
    End Property
    Public Property FNType
        Get
            Return ASPX_Inc_ConfigSetting.FNType
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.FNType=Value
        End Set
    End Property
    Public Property ProFNType
        Get
            Return ASPX_Inc_ConfigSetting.ProFNType
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.ProFNType=Value
        End Set
    End Property
    Public Property PerPageInfo
        Get
            Return ASPX_Inc_ConfigSetting.PerPageInfo
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.PerPageInfo=Value
        End Set
    End Property
    Public Property PerPagePic
        Get
            Return ASPX_Inc_ConfigSetting.PerPagePic
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.PerPagePic=Value
        End Set
    End Property
    Public Property PerPagePro
        Get
            Return ASPX_Inc_ConfigSetting.PerPagePro
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.PerPagePro=Value
        End Set
    End Property
    Public Property PerPageShop
        Get
            Return ASPX_Inc_ConfigSetting.PerPageShop
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.PerPageShop=Value
        End Set
    End Property
    Public Property PerPageDown
        Get
            Return ASPX_Inc_ConfigSetting.PerPageDown
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.PerPageDown=Value
        End Set
    End Property
    Public Property PerPageJob
        Get
            Return ASPX_Inc_ConfigSetting.PerPageJob
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.PerPageJob=Value
        End Set
    End Property
    Public Property NewIsClose
        Get
            Return ASPX_Inc_ConfigSetting.NewIsClose
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.NewIsClose=Value
        End Set
    End Property
    Public Property NewDays
        Get
            Return ASPX_Inc_ConfigSetting.NewDays
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.NewDays=Value
        End Set
    End Property
    Public Property SysSkinID
        Get
            Return ASPX_Inc_ConfigSetting.SysSkinID
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.SysSkinID=Value
        End Set
    End Property
    Public Property CateJobID
        Get
            Return ASPX_Inc_ConfigSetting.CateJobID
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.CateJobID=Value
        End Set
    End Property
    Public Property IndexTitle
        Get
            Return ASPX_Inc_ConfigSetting.IndexTitle
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.IndexTitle=Value
        End Set
    End Property
    Public Property IndexFileName
        Get
            Return ASPX_Inc_ConfigSetting.IndexFileName
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.IndexFileName=Value
        End Set
    End Property
    Public Property IndexKeywords
        Get
            Return ASPX_Inc_ConfigSetting.IndexKeywords
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.IndexKeywords=Value
        End Set
    End Property
    Public Property IndexDescription
        Get
            Return ASPX_Inc_ConfigSetting.IndexDescription
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.IndexDescription=Value
        End Set
    End Property
    Public Property SplitText
        Get
            Return ASPX_Inc_ConfigSetting.SplitText
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.SplitText=Value
        End Set
    End Property
    Public Property rsskin
        Get
            Return ASPX_Inc_ConfigSetting.rsskin
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.rsskin=Value
        End Set
    End Property
    Public Property sqlskin
        Get
            Return ASPX_Inc_ConfigSetting.sqlskin
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.sqlskin=Value
        End Set
    End Property
    Public Property show_indextemplate
        Get
            Return ASPX_Inc_ConfigSetting.show_indextemplate
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.show_indextemplate=Value
        End Set
    End Property
    Public Property show_cssjs
        Get
            Return ASPX_Inc_ConfigSetting.show_cssjs
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.show_cssjs=Value
        End Set
    End Property
    Public Property show_header
        Get
            Return ASPX_Inc_ConfigSetting.show_header
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.show_header=Value
        End Set
    End Property
    Public Property show_bottom
        Get
            Return ASPX_Inc_ConfigSetting.show_bottom
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.show_bottom=Value
        End Set
    End Property
    Public Property show_searchtemplate
        Get
            Return ASPX_Inc_ConfigSetting.show_searchtemplate
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.show_searchtemplate=Value
        End Set
    End Property
    Public Property show_sitemaptemplate
        Get
            Return ASPX_Inc_ConfigSetting.show_sitemaptemplate
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.show_sitemaptemplate=Value
        End Set
    End Property
    Public Property dataskin
        Get
            Return ASPX_Inc_ConfigSetting.dataskin
        End Get
        Set(Value)
            ASPX_Inc_ConfigSetting.dataskin=Value
        End Set
    End Property
    ''' <summary>
    ''' Typed references to the four helpers. They are filled in Sytavex_Net_InitIncludeFiles and
    ''' set back to Nothing in Sytavex_Net_UnloadIncludeFiles, and every forwarding member on the
    ''' page goes through them.
    ''' </summary>
    Public ASPX_Conn As _Conn
    Public ASPX_Admin_Admin As _Admin_Admin
    Public ASPX_Admin_Function As _Admin_Function
    Public ASPX_Inc_ConfigSetting As _Inc_ConfigSetting
End Class
