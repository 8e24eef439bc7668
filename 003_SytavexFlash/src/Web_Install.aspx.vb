' Runs a three-step web installer that creates the site's database and its first administrator,
' choosing the step from the Steps request value on every request. Page_Load makes the page the
' host object, builds the constant, site-data and MD5 helpers through Flash_InitIncludeFiles, and
' then hands control to Flash_Page_Init. In most branches, Flash_Page_Init releases the helpers
' with Flash_UnloadIncludeFiles before it ends with a redirect, a message box or a plain HTML
' form. Step 1 reports whether the schema script exists, step 2 creates the database and runs that
' script, and step 3 stores the first administrator with an MD5-hashed password. Apart from a few
' literal constants, the remaining properties and functions forward to members of those helpers,
' so they work only between the load and unload calls.
Partial Public Class _Install
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Page_Load sets this to the page itself, and Flash_InitIncludeFiles copies it into each
    ''' helper. It must be assigned before that call, or every helper receives Nothing.
    ''' </summary>
    Public Flash_Host_Class_Object As Object
    ''' <summary>
    ''' Holds the raw Steps request value. In step 3 it is reused as a result flag: "0" when an
    ''' administrator already exists and "4" after one was inserted.
    ''' </summary>
    Public Steps
    Public SysRootDir
    Public Str_Soft_Version
    Public SytavexConfig
    Public IsDatabaseType
    Public SiteDataAccess
    Public DEF_SQLserver
    Public DEF_SQLdatabase
    Public DEF_SQLusername
    Public DEF_SQLpassword
    Public SystemVersionType
    ''' <summary>
    ''' Flash_InitIncludeFiles creates these three helpers and Flash_UnloadIncludeFiles sets them
    ''' back to Nothing. Every forwarding member below dereferences one of them, so calling such a
    ''' member outside that window raises a null reference error.
    ''' </summary>
    Public ASPX_Include_Const As _Include_Const
    Public ASPX_Include_ConnSiteData As _Include_ConnSiteData
    Public ASPX_System_MD5 As _System_MD5
    ''' <summary>
    ''' Each helper is given the host before its own Flash_InitIncludeFiles call runs, so anything
    ''' that call reads from Flash_Host_Class_Object is already set.
    ''' </summary>
    Public Sub Flash_InitIncludeFiles()
        ASPX_Include_Const = New _Include_Const()
        ASPX_Include_Const.Flash_Host_Class_Object = Me.Flash_Host_Class_Object
        ASPX_Include_Const.Flash_InitIncludeFiles()
        
        ASPX_Include_ConnSiteData = New _Include_ConnSiteData()
        ASPX_Include_ConnSiteData.Flash_Host_Class_Object = Me.Flash_Host_Class_Object
        ASPX_Include_ConnSiteData.Flash_InitIncludeFiles()

        ASPX_System_MD5 = New _System_MD5()
        ASPX_System_MD5.Flash_Host_Class_Object = Me.Flash_Host_Class_Object
        ASPX_System_MD5.Flash_InitIncludeFiles()

    End Sub
    ''' <summary>
    ''' Releases the helpers in the order they were created and clears the fields. After this, MD5,
    ''' Conn and the other forwarding members can no longer be used, which is why Flash_Page_Init
    ''' finishes its database work before calling it.
    ''' </summary>
    Public Sub Flash_UnloadIncludeFiles()
        ASPX_Include_Const.Flash_UnloadIncludeFiles()
        ASPX_Include_Const = Nothing
        
        ASPX_Include_ConnSiteData.Flash_UnloadIncludeFiles()
        ASPX_Include_ConnSiteData = Nothing

        ASPX_System_MD5.Flash_UnloadIncludeFiles()
        ASPX_System_MD5 = Nothing
    End Sub
    ''' <summary>
    ''' Order matters here: the host reference must exist before the helpers are built, and the
    ''' helpers must exist before Flash_Page_Init touches HasDataBase, Conn or MD5.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Flash_Host_Class_Object = Me
        Flash_InitIncludeFiles()
        Flash_Page_Init()
    End Sub

    '安装向导 Steps: 1 检查; 2 建立数据库 data/SytavexFlash.db 并执行 data/SytavexFlash.sql; 3 第一个管理员, 完成后到 step4.aspx
    '数据库已存在时只允许第 3 步(尚无管理员时), 不覆盖已有数据库
    Public Sub Flash_Page_Init()
        ' Branches on Steps and on whether the database exists. With a database present, any step
        ' other than 3 ends at the login page, and step 2 creates the database. Any other value
        ' except 3 shows the check page. Step 3 without a database sends the user back, and step 3
        ' with one handles the administrator form. For example, an empty Steps with no database
        ' gives the step 1 page, while Steps=2 with a database gives the already-installed
        ' message.
        Dim fso, HasDB, rs, cmd, sql
        Steps = Request("Steps")
        ' Both step 1 (checking that the schema file exists) and step 2 (reading it) need the
        ' file-system object.
        fso = CreateObject(_Include_Const.CE_FSO)
        ' HasDB is read once per request, before any branch runs, so in step 2 it still reflects
        ' the state from before the catalog is created.
        HasDB = ASPX_Include_ConnSiteData.HasDataBase()
        ' Step 3 is left out of this test so the administrator can still be added after step 2 has
        ' created the database.
        If Steps <> "3" And HasDB Then
            Flash_UnloadIncludeFiles()
            ' The message box is raised on a newly created _Function object rather than on the
            ' helpers, so it can run after they have been unloaded.
            Call New Sytavex.Web._Function().ReturnMsgBox("The database already exists: the site is installed.", "/System/Admin_Login.aspx")
        ElseIf Steps = "2" Then
            ' ADOX.Catalog.Create makes a new, empty database from the connection string. The
            ' site-data helper's Flash_Page_Init runs next, before Conn is used to execute the
            ' script.
            CreateObject("ADOX.Catalog").Create(ConnStr)
            ASPX_Include_ConnSiteData.Flash_Page_Init()
            ' Carriage returns are removed first so that Windows and Unix line endings split the
            ' same way. For example, "create table A (x);" CR LF "create table B (y);" CR LF
            ' becomes three pieces: the two statements and a trailing empty piece. A semicolon
            ' that is not directly followed by a line break does not split, so two statements on
            ' one line stay together.
            For Each sql In Split(Replace(fso.OpenTextFile(Server.MapPath("~/data/SytavexFlash.sql")).ReadAll(), vbCr, ""), ";" & vbLf)
                ' Blank pieces, such as the one after the final separator, are skipped so Execute
                ' never receives an empty command.
                If Trim(sql) <> "" Then Conn.Execute(sql)
            Next
            Flash_UnloadIncludeFiles()
            ' The helpers are released before the redirect because Response.Redirect ends the
            ' response. Step 3 is then requested fresh, and Page_Load loads the helpers again.
            Response.Redirect("Install.aspx?Steps=3")
        ElseIf Steps <> "3" Then
            ' Reached for any Steps value other than 2 or 3 when no database exists, such as a
            ' first visit with no query string.
            Response.Write("<html><head>" & _Include_Const.Charsetutf8 & "<title>Install</title></head><body><h3>Step 1: check</h3>")
            Response.Write("<p>Database " & _Include_ConnSiteData.DB & ": not there yet, it will be created.</p>")
            ' This check only reports its result; the button to step 2 is shown whether the schema
            ' file was found or not.
            Response.Write("<p>Schema data/SytavexFlash.sql: " & IIf(fso.FileExists(Server.MapPath("~/data/SytavexFlash.sql")), "found", "missing") & "</p>")
            Response.Write("<form method=""post"" action=""Install.aspx?Steps=2""><input type=""submit"" value=""Create the database"" /></form></body></html>")
        ElseIf Not HasDB Then
            ' Step 3 needs the database that step 2 creates, so without one the user is sent back
            ' to the step 1 page.
            Call New Sytavex.Web._Function().ReturnMsgBox("Create the database first.", "Install.aspx")
        Else
            rs = CreateObject(_Include_Const.CE_RS)
            ' Cursor type 1 and lock type 1 are ADO's keyset cursor and read-only lock. Only
            ' whether any row exists is used, not the IDs themselves.
            rs.Open("select ID from FlashCompanyAdmin", Conn, 1, 1)
            ' An existing administrator blocks a second first-administrator insert, whatever was
            ' posted.
            If Not rs.EOF Then
                Steps = "0"
            ElseIf Trim(Request.Form("AdminName")) <> "" And Request.Form("PassWord") <> "" And Request.Form("PassWord") = Request.Form("PassWord2") Then
                ' A parameterized command keeps the posted name and hash out of the SQL text. The
                ' two ? placeholders are filled in the order the parameters are appended.
                cmd = CreateObject("ADODB.Command")
                cmd.ActiveConnection = Conn
                ' The other columns get fixed values: purview Administrator, working flag -1,
                ' login flag 0, and AddTime from the database's Now().
                cmd.CommandText = "insert into FlashCompanyAdmin (CompanyAdminName,CompanyAdminPassword,CompanyAdminPurview,CompanyAdminExplain,CompanyAdminWorking,CompanyLoginSystem,AddTime) values (?,?,'Administrator','First administrator',-1,0,Now())"
                ' Type 202 and direction 1 are ADO's variable-length Unicode string and input
                ' parameter, each sized to 50 characters.
                cmd.Parameters.Append(cmd.CreateParameter("name", 202, 1, 50, Trim(Request.Form("AdminName"))))
                ' The password is hashed through the MD5 helper, which is still loaded here, so
                ' this line must run before Flash_UnloadIncludeFiles below.
                cmd.Parameters.Append(cmd.CreateParameter("pass", 202, 1, 50, MD5(CStr(Request.Form("PassWord")))))
                cmd.Execute()
                Steps = "4"
            End If
            ' The recordset is closed before the helpers are unloaded, while Conn is still
            ' reachable through them.
            rs.Close()
            Flash_UnloadIncludeFiles()
            ' Steps now records the outcome: "4" means a row was inserted, "0" means an
            ' administrator was already present, and "3" (unchanged) means nothing was saved.
            If Steps = "4" Then
                Response.Redirect("step4.aspx")
            ElseIf Steps = "0" Then
                Call New Sytavex.Web._Function().ReturnMsgBox("An administrator already exists: the site is installed.", "/System/Admin_Login.aspx")
            ElseIf Request.Form("AdminName") Is Nothing Then
                ' _Include_Const is used through its type name, so these writes do not need the
                ' helper instance that was just released.
                Response.Write("<html><head>" & _Include_Const.Charsetutf8 & "<title>Install</title></head><body><h3>Step 3: first administrator</h3>")
                Response.Write("<form method=""post"" action=""Install.aspx?Steps=3""><p>Administrator name: <input type=""text"" name=""AdminName"" maxlength=""20"" /></p>")
                Response.Write("<p>Password: <input type=""password"" name=""PassWord"" maxlength=""20"" /></p><p>Password again: <input type=""password"" name=""PassWord2"" maxlength=""20"" /></p>")
                Response.Write("<p><input type=""submit"" value=""Save"" /></p></form></body></html>")
            Else
                Call New Sytavex.Web._Function().ReturnMsgBox("Enter the administrator name and the same password twice.", "")
            End If
        End If
    End Sub
    ''============================================================
    ''CONST
    ''============================================================
    Public Shared ReadOnly Property BASE_64_CHARACTERS()
        Get
            ' Shared, so it can be read without a page instance; it returns the value held on
            ' _Include_Const.
            BASE_64_CHARACTERS = _Include_Const.BASE_64_CHARACTERS
        End Get
    End Property
    ''============================================================
    ''_Include_ConnSiteData
    ''============================================================
    Public Property Conn()
        Get
            ' Conn and ConnStr live on the site-data helper. Step 2 passes ConnStr to
            ' ADOX.Catalog.Create, and steps 2 and 3 run their commands through Conn.
            Conn = Me.ASPX_Include_ConnSiteData.Conn
        End Get
        Set(ByVal value)
            Me.ASPX_Include_ConnSiteData.Conn = value
        End Set
    End Property
    Public Property ConnStr()
        Get
            ConnStr = Me.ASPX_Include_ConnSiteData.ConnStr
        End Get
        Set(ByVal value)
            Me.ASPX_Include_ConnSiteData.ConnStr = value
        End Set
    End Property
    ''' <summary>
    ''' SiteTitle and the settings properties after it read and write the same-named members of the
    ''' helper's ASPX_Include_Function object, two levels down. Nothing is cached on the page, so
    ''' each get reflects the helper's current value.
    ''' </summary>
    Public Property SiteTitle()
        Get
            SiteTitle = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle
        End Get
        Set(ByVal value)
            Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle = value
        End Set
    End Property
    Public Property SiteUrl()
        Get
            SiteUrl = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl
        End Get
        Set(ByVal value)
            Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl = value
        End Set
    End Property
    Public Property ComName()
        Get
            ComName = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName
        End Get
        Set(ByVal value)
            Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName = value
        End Set
    End Property
    Public Property Address()
        Get
            Address = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.Address
        End Get
        Set(ByVal value)
            Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.Address = value
        End Set
    End Property
    Public Property ZipCode()
        Get
            ZipCode = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode
        End Get
        Set(ByVal value)
            Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode = value
        End Set
    End Property
    Public Property Telephone()
        Get
            Telephone = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone
        End Get
        Set(ByVal value)
            Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone = value
        End Set
    End Property
    Public Property Fax()
        Get
            Fax = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax
        End Get
        Set(ByVal value)
            Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax = value
        End Set
    End Property
    Public Property Email()
        Get
            Email = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.Email
        End Get
        Set(ByVal value)
            Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.Email = value
        End Set
    End Property
    Public Property Keywords()
        Get
            Keywords = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords
        End Get
        Set(ByVal value)
            Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords = value
        End Set
    End Property
    Public Property Descriptions()
        Get
            Descriptions = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions
        End Get
        Set(ByVal value)
            Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions = value
        End Set
    End Property
    Public Property IcpNumber()
        Get
            IcpNumber = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber
        End Get
        Set(ByVal value)
            Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber = value
        End Set
    End Property
    Public Property SiteDetail()
        Get
            SiteDetail = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail
        End Get
        Set(ByVal value)
            Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail = value
        End Set
    End Property
    Public Property SiteJs()
        Get
            SiteJs = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs
        End Get
        Set(ByVal value)
            Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs = value
        End Set
    End Property
    Public Property FlashMusic()
        Get
            FlashMusic = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic
        End Get
        Set(ByVal value)
            Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic = value
        End Set
    End Property
    Public Property FlashSlideShow()
        Get
            FlashSlideShow = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow
        End Get
        Set(ByVal value)
            Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow = value
        End Set
    End Property
    Public Property FlashLogo()
        Get
            FlashLogo = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo
        End Get
        Set(ByVal value)
            Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo = value
        End Set
    End Property
    Public Property FlashVideoMain()
        Get
            FlashVideoMain = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain
        End Get
        Set(ByVal value)
            Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain = value
        End Set
    End Property
    Public Property textBgColor()
        Get
            textBgColor = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor
        End Get
        Set(ByVal value)
            Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor = value
        End Set
    End Property
    Public Property menuOverColor()
        Get
            menuOverColor = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor
        End Get
        Set(ByVal value)
            Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor = value
        End Set
    End Property
    Public Property menuOutColor()
        Get
            menuOutColor = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor
        End Get
        Set(ByVal value)
            Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor = value
        End Set
    End Property
    Public Property btnOverColor()
        Get
            btnOverColor = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor
        End Get
        Set(ByVal value)
            Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor = value
        End Set
    End Property
    Public Property btnOutColor()
        Get
            btnOutColor = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor
        End Get
        Set(ByVal value)
            Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor = value
        End Set
    End Property
    Public Property menuBgColor()
        Get
            menuBgColor = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor
        End Get
        Set(ByVal value)
            Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor = value
        End Set
    End Property
    Public Property menuMainOverColor()
        Get
            menuMainOverColor = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor
        End Get
        Set(ByVal value)
            Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor = value
        End Set
    End Property
    Public Property menuMainOutColor()
        Get
            menuMainOutColor = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor
        End Get
        Set(ByVal value)
            Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor = value
        End Set
    End Property
    Public Property htmlBgColor()
        Get
            htmlBgColor = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor
        End Get
        Set(ByVal value)
            Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor = value
        End Set
    End Property
    Public Property Copyright()
        Get
            Copyright = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright
        End Get
        Set(ByVal value)
            Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright = value
        End Set
    End Property
    ''' <summary>
    ''' SiteInfo and the functions after it pass their arguments through unchanged and return
    ''' whatever the function helper returns.
    ''' </summary>
    Public Sub SiteInfo()
        Call Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteInfo()
    End Sub
    Public Function CheckBadChar(ByRef strChar)
        CheckBadChar = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckBadChar(strChar)
    End Function
    Public Function ReplaceBadChar(ByRef strChar)
        ReplaceBadChar = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.ReplaceBadChar(strChar)
    End Function
    Public Function CheckFlashDomain()
        CheckFlashDomain = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFlashDomain()
    End Function
    Public Function CheckFile(ByRef FilePath)
        CheckFile = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFile(FilePath)
    End Function
    Public Function ReadText(ByRef Fileurl, ByRef Charset)
        ReadText = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.ReadText(Fileurl, Charset)
    End Function
    ''============================================================
    ''Base64
    ''============================================================
    Public Property sBASE_64_CHARACTERS()
        Get
            ' The Base64 members reach three levels down: through the site-data helper, then its
            ' function helper, then that helper's Base64 helper.
            sBASE_64_CHARACTERS = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal value)
            Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property
    Public Function Base64Encode(ByVal asContents)
        Base64Encode = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Encode(asContents)
    End Function

    Public Function Base64Decode(ByVal asContents)
        Base64Decode = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Decode(asContents)
    End Function

    Public Function strUnicodeLen(ByVal asContents)
        strUnicodeLen = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicodeLen(asContents)
    End Function

    Public Function strUnicode2Ansi(ByVal asContents)
        strUnicode2Ansi = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicode2Ansi(asContents)
    End Function

    Public Function strAnsi2Unicode(ByRef asContents)
        strAnsi2Unicode = Me.ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strAnsi2Unicode(asContents)
    End Function
    ''
    ''枚举常量
    ''
    ''----------------
    ''定义 CONSTANTS
    '' Bits in a byte
    Public Shared ReadOnly Property BITS_TO_A_BYTE
        Get
            ' These three are literal constants, not forwarded values. With 8 bits per byte and 4
            ' bytes per word, the word size below is 4 × 8 = 32 bits.
            BITS_TO_A_BYTE = CInt(8)
        End Get
    End Property
    '' Bytes in a word
    Public Shared ReadOnly Property BYTES_TO_A_WORD
        Get
            BYTES_TO_A_WORD = CInt(4)
        End Get
    End Property
    '' Bits in a word
    Public Shared ReadOnly Property BITS_TO_A_WORD
        Get
            BITS_TO_A_WORD = CInt(32)
        End Get
    End Property
    ''' <summary>
    ''' m_lOnBits and m_l2Power read and replace the MD5 helper's fields directly, so a value set
    ''' here is what that helper then uses.
    ''' </summary>
    Public Property m_lOnBits()
        Get
            m_lOnBits = Me.ASPX_System_MD5.m_lOnBits
        End Get
        Set(ByVal value)
            Me.ASPX_System_MD5.m_lOnBits = value
        End Set
    End Property
    Public Property m_l2Power()
        Get
            m_l2Power = Me.ASPX_System_MD5.m_l2Power
        End Get
        Set(ByVal value)
            Me.ASPX_System_MD5.m_l2Power = value
        End Set
    End Property


    ''' <summary>
    ''' The round steps and bit helpers that follow all forward to the MD5 helper with the same
    ''' arguments, ByRef ones included.
    ''' </summary>
    Public Sub md5_FF(ByRef a, _
                            ByRef b, _
                            ByRef c, _
                            ByRef d, _
                            ByRef x, _
                            ByRef s, _
                            ByRef ac)
        Call Me.ASPX_System_MD5.md5_FF(a, b, c, d, x, s, ac)
    End Sub

    Public Sub md5_GG(ByRef a, _
                            ByRef b, _
                            ByRef c, _
                            ByRef d, _
                            ByRef x, _
                            ByRef s, _
                            ByRef ac)
        Call Me.ASPX_System_MD5.md5_GG(a, b, c, d, x, s, ac)
    End Sub

    Public Sub md5_HH(ByRef a, _
                            ByRef b, _
                            ByRef c, _
                            ByRef d, _
                            ByRef x, _
                            ByRef s, _
                            ByRef ac)
        Call Me.ASPX_System_MD5.md5_HH(a, b, c, d, x, s, ac)
    End Sub

    Public Sub md5_II(ByRef a, _
                            ByRef b, _
                            ByRef c, _
                            ByRef d, _
                            ByRef x, _
                            ByRef s, _
                            ByRef ac)
        Call Me.ASPX_System_MD5.md5_II(a, b, c, d, x, s, ac)
    End Sub

    Public Function LShift(ByRef lvalue, ByRef iShiftBits)
        LShift = Me.ASPX_System_MD5.LShift(lvalue, iShiftBits)
    End Function

    ' ###################################################'
    ' ## Function: RShift ###############################'
    ' ###################################################'
    ' ################# PURPOSE: ########################'
    ' ## Function will shift a value to the bit.       ##'
    ' ## position passed in.                           ##'
    ' ##################### INPUT ######################'
    ' ## a long value may be passed by reference.      ##'
    ' ## The number of bit to be shifted is passed in. ##'
    ' ################### RETURNS: ######################'
    ' ## Returns shiftted value.                       ##'
    ' ###################################################'
    ''
    ' Shift to the right
    ''
    Public Function RShift(ByRef lvalue, ByRef iShiftBits)
        RShift = Me.ASPX_System_MD5.RShift(lvalue, iShiftBits)
    End Function

    ''
    ' Rotate lvalue left iShiftBits bits
    ''
    Public Function RotateLeft(ByRef lvalue, ByRef iShiftBits)
        RotateLeft = Me.ASPX_System_MD5.RotateLeft(lvalue, iShiftBits)
    End Function

    Public Function AddUnsigned(ByRef lX, ByRef lY)
        AddUnsigned = Me.ASPX_System_MD5.AddUnsigned(lX, lY)
    End Function

    Public Function md5_F(ByRef x, ByRef y, ByRef z)
        md5_F = Me.ASPX_System_MD5.md5_F(x, y, z)
    End Function

    Public Function md5_G(ByRef x, ByRef y, ByRef z)
        md5_G = Me.ASPX_System_MD5.md5_G(x, y, z)
    End Function

    Public Function md5_H(ByRef x, ByRef y, ByRef z)
        md5_H = Me.ASPX_System_MD5.md5_H(x, y, z)
    End Function

    Public Function md5_I(ByRef x, ByRef y, ByRef z)
        md5_I = Me.ASPX_System_MD5.md5_I(x, y, z)
    End Function

    Public Function ConvertToWordArray(ByRef sMessage)
        ConvertToWordArray = Me.ASPX_System_MD5.ConvertToWordArray(sMessage)
    End Function

    ' ##########################################################
    ' ## Function: WordToHex ###################################
    ' ##########################################################
    ' ################# PURPOSE: ###############################
    ' ## Since VB does not have a function to convert Longs   ##
    ' ## to hex at the byte level (Var(0) will be the LSB of  ##
    ' ## the hex number while Var(3) will the MSB), this      ##
    ' ## function will perform that conversion.               ##
    ' ################## INPUT: ################################
    ' ## a long value may be passed by reference.             ##
    ' ################### RETURNS: #############################
    ' ## Returns the a string of 8 hex digits with the MSB    ##
    ' ## first and LSB last.                                  ##
    ' ##########################################################
    Public Function WordToHex(ByRef lvalue)
        WordToHex = Me.ASPX_System_MD5.WordToHex(lvalue)
    End Function


    ' ===========================================================
    ' ===========================================================
    ' ===========================================================
    ' =========== BEGIN OF MD5 SPECIFIC FUNCTIONS ================
    ' ===========================================================
    ' ===========================================================
    ' ===========================================================
    ' ############################################################
    ' ## Function: MD5 (main)                                   ##
    ' ############################################################
    '声明md5哈希算法 Encrypt 为函数
    Public Function MD5(ByRef sMessage)
        ' The installer calls this for the first administrator's password. It needs
        ' ASPX_System_MD5, so it works only before Flash_UnloadIncludeFiles runs.
        MD5 = Me.ASPX_System_MD5.MD5(sMessage)
    End Function

End Class
