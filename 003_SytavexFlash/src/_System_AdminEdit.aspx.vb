Partial Public Class _System_AdminEdit
    Inherits System.Web.UI.Page
    Public Flash_Host_Class_Object As Object
    ''' <summary>
    ''' Page entry point: the page stores itself as the host before creating the helpers, so each
    ''' helper can reach the page, and it loads the helpers before Flash_Page_Init because that
    ''' method calls into them at once.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Flash_Host_Class_Object = Me
        Call Flash_InitIncludeFiles()
        Call Flash_Page_Init()
    End Sub

    ''' <summary>
    ''' Untyped page fields, so they behave as late-bound Object values; Result stays empty until a
    ''' validation step on the Save path sets a message, and the other fields carry the form values
    ''' between reading the request and rendering the HTML.
    ''' </summary>
    Public Result, ID, AdminName, Working, Password, vPassword, UserName, Purview, Explain, AddTime, SysRootDir, Str_Soft_Version, SytavexConfig, IsDatabaseType, SiteDataAccess, DEF_SQLserver, DEF_SQLdatabase, DEF_SQLusername, DEF_SQLpassword, SystemVersionType, CompanyAdminName, CompanyAdminPurview, CompanyLoginSystem, CompanyAdminLoginCode, CompanyAdminLoginIP, EnableSiteManageCode, SiteManageCode
    Public ASPX_Include_Const As _Include_Const
    Public ASPX_Include_ConnSiteData As _Include_ConnSiteData
    Public ASPX_System_CheckAdmin As _System_CheckAdmin
    Public ASPX_System_MD5 As _System_MD5
    ''' <summary>
    ''' Shared alphabet of 64 symbols followed by the pad character, 65 characters in all, built
    ''' fresh on each read.
    ''' </summary>
    Public Shared ReadOnly Property BASE_64_CHARACTERS
        Get
            BASE_64_CHARACTERS = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/" & "="
        End Get
    End Property
    ''' <summary>
    ''' Creates the four helpers in a fixed order, and each one gets the host reference before its
    ''' own Flash_InitIncludeFiles runs, so its setup can already reach this page; every forwarding
    ''' member below depends on these fields being set.
    ''' </summary>
    Public Sub Flash_InitIncludeFiles()
        ASPX_Include_Const = New _Include_Const()
        ASPX_Include_Const.Flash_Host_Class_Object = Flash_Host_Class_Object
        Call ASPX_Include_Const.Flash_InitIncludeFiles()
        ASPX_Include_ConnSiteData = New _Include_ConnSiteData()
        ASPX_Include_ConnSiteData.Flash_Host_Class_Object = Flash_Host_Class_Object
        Call ASPX_Include_ConnSiteData.Flash_InitIncludeFiles()
        ASPX_System_CheckAdmin = New _System_CheckAdmin()
        ASPX_System_CheckAdmin.Flash_Host_Class_Object = Flash_Host_Class_Object
        Call ASPX_System_CheckAdmin.Flash_InitIncludeFiles()
        ASPX_System_MD5 = New _System_MD5()
        ASPX_System_MD5.Flash_Host_Class_Object = Flash_Host_Class_Object
        Call ASPX_System_MD5.Flash_InitIncludeFiles()
    End Sub
    ''' <summary>
    ''' Tears the helpers down in the same order they were created and sets each field to Nothing,
    ''' so any forwarding member used after this call fails with a null reference; Flash_Page_Init
    ''' calls it on each path before handing off or finishing.
    ''' </summary>
    Public Sub Flash_UnloadIncludeFiles()
        Call ASPX_Include_Const.Flash_UnloadIncludeFiles()
        ASPX_Include_Const = Nothing
        Call ASPX_Include_ConnSiteData.Flash_UnloadIncludeFiles()
        ASPX_Include_ConnSiteData = Nothing
        Call ASPX_System_CheckAdmin.Flash_UnloadIncludeFiles()
        ASPX_System_CheckAdmin = Nothing
        Call ASPX_System_MD5.Flash_UnloadIncludeFiles()
        ASPX_System_MD5 = Nothing
    End Sub

    ''' <summary>
    ''' Connection forwarding: reads and writes go straight to the ConnSiteData helper, so the page
    ''' exposes the helper's connection as its own member while the helpers are loaded.
    ''' </summary>
    Public Property Conn As Object
        Get
            Conn = ASPX_Include_ConnSiteData.Conn
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.Conn = value
        End Set
    End Property
    Public Property ConnStr As Object
        Get
            ConnStr = ASPX_Include_ConnSiteData.ConnStr
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ConnStr = value
        End Set
    End Property
    Public Property SiteTitle As Object
        Get
            SiteTitle = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle = value
        End Set
    End Property
    Public Property SiteUrl As Object
        Get
            SiteUrl = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl = value
        End Set
    End Property
    Public Property ComName As Object
        Get
            ComName = ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName = value
        End Set
    End Property
    Public Property Address As Object
        Get
            Address = ASPX_Include_ConnSiteData.ASPX_Include_Function.Address
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Address = value
        End Set
    End Property
    Public Property ZipCode As Object
        Get
            ZipCode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode = value
        End Set
    End Property
    Public Property Telephone As Object
        Get
            Telephone = ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone = value
        End Set
    End Property
    Public Property Fax As Object
        Get
            Fax = ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax = value
        End Set
    End Property
    Public Property Email As Object
        Get
            Email = ASPX_Include_ConnSiteData.ASPX_Include_Function.Email
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Email = value
        End Set
    End Property
    Public Property Keywords As Object
        Get
            Keywords = ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords = value
        End Set
    End Property
    Public Property Descriptions As Object
        Get
            Descriptions = ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions = value
        End Set
    End Property
    Public Property IcpNumber As Object
        Get
            IcpNumber = ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber = value
        End Set
    End Property
    Public Property SiteDetail As Object
        Get
            SiteDetail = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail = value
        End Set
    End Property
    Public Property SiteJs As Object
        Get
            SiteJs = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs = value
        End Set
    End Property
    Public Property FlashMusic As Object
        Get
            FlashMusic = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic = value
        End Set
    End Property
    Public Property FlashSlideShow As Object
        Get
            FlashSlideShow = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow = value
        End Set
    End Property
    Public Property FlashLogo As Object
        Get
            FlashLogo = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo = value
        End Set
    End Property
    Public Property FlashVideoMain As Object
        Get
            FlashVideoMain = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain = value
        End Set
    End Property
    Public Property textBgColor As Object
        Get
            textBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor = value
        End Set
    End Property
    Public Property menuOverColor As Object
        Get
            menuOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor = value
        End Set
    End Property
    Public Property menuOutColor As Object
        Get
            menuOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor = value
        End Set
    End Property
    Public Property btnOverColor As Object
        Get
            btnOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor = value
        End Set
    End Property
    Public Property btnOutColor As Object
        Get
            btnOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor = value
        End Set
    End Property
    Public Property menuBgColor As Object
        Get
            menuBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor = value
        End Set
    End Property
    Public Property menuMainOverColor As Object
        Get
            menuMainOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor = value
        End Set
    End Property
    Public Property menuMainOutColor As Object
        Get
            menuMainOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor = value
        End Set
    End Property
    Public Property htmlBgColor As Object
        Get
            htmlBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor = value
        End Set
    End Property
    Public Property Copyright As Object
        Get
            Copyright = ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright = value
        End Set
    End Property
    ''' <summary>
    ''' Forwards to the alphabet field on the Base64 helper, which is separate from the shared
    ''' BASE_64_CHARACTERS property above.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS As Object
        Get
            sBASE_64_CHARACTERS = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property
    ''' <summary>
    ''' Forwards to the Function helper, which fills the site settings that the properties above
    ''' read back.
    ''' </summary>
    Public Sub SiteInfo()
        Call ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteInfo()
    End Sub

    ''' <summary>
    ''' ByRef is kept in these wrappers, so when the helper changes its argument the change reaches
    ''' the caller's own variable.
    ''' </summary>
    Public Function CheckBadChar(ByRef strChar)
        CheckBadChar = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckBadChar(strChar)
    End Function
    Public Function CheckFlashDomain()
        CheckFlashDomain = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFlashDomain
    End Function
    Public Function CheckFile(ByRef FilePath)
        CheckFile = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFile(FilePath)
    End Function
    Public Function ReadText(ByRef Fileurl, ByRef Charset)
        ReadText = ASPX_Include_ConnSiteData.ASPX_Include_Function.ReadText(Fileurl, Charset)
    End Function
    ''' <summary>
    ''' The Base64 and text-conversion wrappers all go two levels down, through ConnSiteData and
    ''' then its Function helper, to the Base64 helper.
    ''' </summary>
    Public Function Base64Encode(ByVal asContents)
        Base64Encode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Encode(asContents)
    End Function
    Public Function Base64Decode(ByVal asContents)
        Base64Decode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Decode(asContents)
    End Function
    Public Function strUnicodeLen(ByVal asContents)
        strUnicodeLen = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicodeLen(asContents)
    End Function
    Public Function strUnicode2Ansi(ByVal asContents)
        strUnicode2Ansi = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicode2Ansi(asContents)
    End Function
    Public Function strAnsi2Unicode(ByRef asContents)
        strAnsi2Unicode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strAnsi2Unicode(asContents)
    End Function
    ''' <summary>
    ''' Unlike the other text helpers, this one goes to the CheckAdmin helper, not to the Function
    ''' helper.
    ''' </summary>
    Public Function ReplaceBadChar(ByRef strChar)
        ReplaceBadChar = ASPX_System_CheckAdmin.ReplaceBadChar(strChar)
    End Function
    ''' <summary>
    ''' Word-size constants: 8 bits to a byte and 4 bytes to a word give the 32 bits to a word
    ''' below.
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
    ''' Lookup tables owned by the MD5 helper; the page forwards them so they can be reached as page
    ''' members.
    ''' </summary>
    Public Property m_lOnBits As Object
        Get
            m_lOnBits = ASPX_System_MD5.m_lOnBits
        End Get
        Set(value As Object)
            ASPX_System_MD5.m_lOnBits = value
        End Set
    End Property
    Public Property m_l2Power As Object
        Get
            m_l2Power = ASPX_System_MD5.m_l2Power
        End Get
        Set(value As Object)
            ASPX_System_MD5.m_l2Power = value
        End Set
    End Property
    ''' <summary>
    ''' Round-step wrappers; a is passed ByRef through both levels, so the helper's update to it
    ''' reaches the caller's variable.
    ''' </summary>
    Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_System_MD5.md5_FF(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_System_MD5.md5_GG(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_System_MD5.md5_HH(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_System_MD5.md5_II(a, b, c, d, x, s, ac)
    End Sub
    Public Function LShift(ByRef lvalue, ByRef iShiftBits)
        LShift = ASPX_System_MD5.LShift(lvalue, iShiftBits)
    End Function
    Public Function RShift(ByRef lvalue, ByRef iShiftBits)
        RShift = ASPX_System_MD5.RShift(lvalue, iShiftBits)
    End Function
    Public Function RotateLeft(ByRef lvalue, ByRef iShiftBits)
        RotateLeft = ASPX_System_MD5.RotateLeft(lvalue, iShiftBits)
    End Function
    Public Function AddUnsigned(ByRef lX, ByRef lY)
        AddUnsigned = ASPX_System_MD5.AddUnsigned(lX, lY)
    End Function
    Public Function md5_F(ByRef x, ByRef y, ByRef z)
        md5_F = ASPX_System_MD5.md5_F(x, y, z)
    End Function
    Public Function md5_G(ByRef x, ByRef y, ByRef z)
        md5_G = ASPX_System_MD5.md5_G(x, y, z)
    End Function
    Public Function md5_H(ByRef x, ByRef y, ByRef z)
        md5_H = ASPX_System_MD5.md5_H(x, y, z)
    End Function
    Public Function md5_I(ByRef x, ByRef y, ByRef z)
        md5_I = ASPX_System_MD5.md5_I(x, y, z)
    End Function
    Public Function ConvertToWordArray(ByRef sMessage)
        ConvertToWordArray = ASPX_System_MD5.ConvertToWordArray(sMessage)
    End Function
    Public Function WordToHex(ByRef lvalue)
        WordToHex = ASPX_System_MD5.WordToHex(lvalue)
    End Function
    ''' <summary>
    ''' The only MD5 member this page itself calls: the Save path stores MD5(Password) in place of
    ''' the typed password.
    ''' </summary>
    Public Function MD5(ByRef sMessage)
        MD5 = ASPX_System_MD5.MD5(sMessage)
    End Function
    '管理员帐号: 无 Action 时为表单(有 ID 为修改, 否则添加); Action=Save 保存(修改时密码留空则不变); Action=Del 删除
    Public Sub Flash_Page_Init()
        ' rs and cmd are late-bound ADO COM objects made with CreateObject.
        Dim rs, cmd
        ' The Const and CheckAdmin helpers get their page setup first; UserName then copies
        ' whatever CompanyAdminName holds once both have run.
        ASPX_Include_Const.Flash_Page_Init()
        ASPX_System_CheckAdmin.Flash_Page_Init()
        UserName = CompanyAdminName
        ' Val turns a missing ID ("" gives 0) or junk into a number and reads leading digits
        ' ("12x" gives 12); 0 means a new administrator throughout the method.
        ID = Val(Request("ID") & "")
        ' Request("Action") checks the query string, the form and the other request collections;
        ' any value other than Save or Del falls through to render the form.
        Select Case Request("Action") & ""
            Case "Save"
                ' Only the name is trimmed; the two password fields are compared exactly as typed.
                AdminName = Trim(Request.Form("AdminName") & "")
                Password = Request.Form("Password") & ""
                vPassword = Request.Form("vPassword") & ""
                Purview = Request.Form("Purview") & ""
                Explain = Request.Form("Explain") & ""
                ' A checkbox is posted only when ticked, with value "1"; -1 and 0 match VB's True
                ' and False for the integer parameter.
                Working = IIf(Request.Form("Working") & "" = "1", -1, 0)
                If AdminName = "" Then
                    Result = "Enter the administrator name."
                ElseIf Password <> vPassword Or (ID = 0 And Password = "") Then
                    Result = "Enter the password twice, the same."
                End If
                ' The helpers are unloaded before ReturnMsgBox, and the insert below reads Conn
                ' through the unloaded ConnSiteData helper, so this path relies on ReturnMsgBox
                ' ending the request.
                If Result <> "" Then
                    Flash_UnloadIncludeFiles()
                    Call New Sytavex.Web._Function().ReturnMsgBox(Result, "")
                End If
                ' Parameters are positional, so the order of the Append calls below must match the
                ' order of the ? marks in whichever CommandText is chosen here.
                cmd = CreateObject("ADODB.Command")
                cmd.ActiveConnection = Conn
                If ID = 0 Then
                    ' An insert always has a nonempty password because of the validation, so its
                    ' five ? marks take name, purview, explain, working and pass;
                    ' CompanyLoginSystem is fixed at 0 and AddTime comes from the database's
                    ' Now().
                    cmd.CommandText = "insert into FlashCompanyAdmin (CompanyAdminName,CompanyAdminPurview,CompanyAdminExplain,CompanyAdminWorking,CompanyAdminPassword,CompanyLoginSystem,AddTime) values (?,?,?,?,?,0,Now())"
                ElseIf Password = "" Then
                    ' With the password left empty, the pass parameter is skipped, so id fills the
                    ' fifth ? mark and the stored password column is left unchanged.
                    cmd.CommandText = "update FlashCompanyAdmin set CompanyAdminName=?,CompanyAdminPurview=?,CompanyAdminExplain=?,CompanyAdminWorking=? where ID=?"
                Else
                    cmd.CommandText = "update FlashCompanyAdmin set CompanyAdminName=?,CompanyAdminPurview=?,CompanyAdminExplain=?,CompanyAdminWorking=?,CompanyAdminPassword=? where ID=?"
                End If
                ' ADO codes: 202 is adVarWChar, 203 is adLongVarWChar, 3 is adInteger and 1 is an
                ' input parameter; the numbers 50 and 255 are the declared sizes.
                cmd.Parameters.Append(cmd.CreateParameter("name", 202, 1, 50, AdminName))
                cmd.Parameters.Append(cmd.CreateParameter("purview", 202, 1, 50, Purview))
                cmd.Parameters.Append(cmd.CreateParameter("explain", 203, 1, 255, Explain))
                cmd.Parameters.Append(cmd.CreateParameter("working", 3, 1, 0, Working))
                ' Appended only when a password was typed, which keeps it before id, in the place
                ' the chosen SQL expects.
                If Password <> "" Then cmd.Parameters.Append(cmd.CreateParameter("pass", 202, 1, 50, MD5(Password)))
                ' Appended last, to match the closing "where ID=?" of both updates; the Double
                ' from Val goes in as an integer parameter.
                If ID <> 0 Then cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 0, ID))
                ' Runs on the connection from ConnSiteData; the success message then links back to
                ' the administrator list.
                cmd.Execute()
                Flash_UnloadIncludeFiles()
                Call New Sytavex.Web._Function().ReturnMsgBox("Saved.", "/System/AdminList.aspx")
            Case "Del"
                ' Deletes the row whose ID came from the request, with the same positional integer
                ' parameter as in the updates.
                cmd = CreateObject("ADODB.Command")
                cmd.ActiveConnection = Conn
                cmd.CommandText = "delete from FlashCompanyAdmin where ID=?"
                cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 0, ID))
                cmd.Execute()
                Flash_UnloadIncludeFiles()
                Call New Sytavex.Web._Function().ReturnMsgBox("Deleted.", "/System/AdminList.aspx")
        End Select
        ' The default of -1 makes the Working box start ticked for a new administrator; for an
        ' edit it is replaced by the stored value below.
        Working = -1
        If ID <> 0 Then
            cmd = CreateObject("ADODB.Command")
            cmd.ActiveConnection = Conn
            cmd.CommandText = "select * from FlashCompanyAdmin where ID=?"
            cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 0, ID))
            ' FoundOrBack receives the executed recordset together with a message and the list
            ' URL; rs is whatever it returns, and the field reads below use that.
            rs = ASPX_System_CheckAdmin.FoundOrBack(cmd.Execute(), "There is no such administrator.", "/System/AdminList.aspx")
            ' The stored password is never read, so the form can't echo the stored hash back.
            AdminName = rs("CompanyAdminName") : Purview = rs("CompanyAdminPurview") : Explain = rs("CompanyAdminExplain")
            Working = rs("CompanyAdminWorking") : AddTime = rs("AddTime")
            rs.Close()
        End If
        ' Charsetutf8 is read through the _Include_Const type, not through the helper instance,
        ' and the heading switches on ID being 0.
        Response.Write("<html><head>" & _Include_Const.Charsetutf8 & "<title>Administrator</title></head><body><h3>" & IIf(ID = 0, "Add an administrator", "Edit an administrator") & "</h3>")
        ' The form posts back to this page with Action=Save and the current ID in the query
        ' string, which Request picks up on the next load; &amp; is the escaped ampersand inside
        ' the attribute.
        Response.Write("<form method=""post"" action=""/System/AdminEdit.aspx?Action=Save&amp;ID=" & ID & """>")
        ' Appending "" turns a null value from the database into an empty string before HtmlEncode
        ' escapes it into the attribute.
        Response.Write("<p>Name: <input type=""text"" name=""AdminName"" maxlength=""20"" value=""" & Server.HtmlEncode(AdminName & "") & """ /></p>")
        ' Password boxes are never prefilled; the keep-it hint appears only when editing, matching
        ' the rule that an empty password leaves the stored one unchanged.
        Response.Write("<p>Password: <input type=""password"" name=""Password"" maxlength=""20"" />" & IIf(ID = 0, "", " (leave empty to keep it)") & "</p><p>Password again: <input type=""password"" name=""vPassword"" maxlength=""20"" /></p>")
        ' Only "Administrator" or "Editor" gets selected; a stored value other than these leaves
        ' no option marked, so the browser shows the first one, and saving would then write
        ' "Administrator".
        Response.Write("<p>Purview: <select name=""Purview""><option value=""Administrator""" & IIf(Purview & "" = "Administrator", " selected=""selected""", "") & ">Administrator</option><option value=""Editor""" & IIf(Purview & "" = "Editor", " selected=""selected""", "") & ">Editor</option></select></p>")
        ' The browser limit here is 200 characters, while the explain parameter is declared with
        ' size 255.
        Response.Write("<p>Note: <input type=""text"" name=""Explain"" maxlength=""200"" value=""" & Server.HtmlEncode(Explain & "") & """ /></p>")
        ' The box is ticked when Val of Working's text is nonzero; -1 from the default ticks it,
        ' and 0 leaves it clear.
        Response.Write("<p><label><input type=""checkbox"" name=""Working"" value=""1""" & IIf(Val(Working & "") <> 0, " checked=""checked""", "") & " /> Working (may sign in)</label></p>")
        ' The added time is shown only when editing, since a new record has no AddTime yet.
        Response.Write("<p><input type=""submit"" value=""Save"" /></p></form>" & IIf(ID = 0, "", "<p>Added " & AddTime & "</p>") & "</body></html>")
        ' On the normal render path the helpers are unloaded after the whole page has been
        ' written.
        Flash_UnloadIncludeFiles()
    End Sub

End Class
