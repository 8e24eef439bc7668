' Handles a bulk delete of content rows from the admin area. Page_Load makes the page its own host
' object, builds three include helpers and then runs Flash_Page_Init. Flash_Page_Init reads the
' content kind from Result and the comma-separated IDs from the posted Selectid. It rejects any
' kind outside six fixed names, and any empty selection. It then deletes each ID from the matching
' SytaVex_ table with a parameterised ADO command and answers with a message and a return link.
' The many properties and functions forward to objects reached through the ConnSiteData helper, so
' they work only after Flash_InitIncludeFiles and before Flash_UnloadIncludeFiles.
Option Strict Off
Option Explicit On
Imports System.Web.UI

Partial Public Class _System_DelContent
    Inherits Page

    ''' <summary>
    ''' Shared constant string that does not depend on the per-request helpers. It is a different
    ''' value from sBASE_64_CHARACTERS further down, which is settable and held by the Base64
    ''' helper.
    ''' </summary>
    Public Shared ReadOnly Property BASE_64_CHARACTERS
        Get
            Return "0pZQE1wyrnNI+dRVKgY3C67Miz/4k=8vHu59jJMBqTUhsFGlx2faWtcLDboXcSP"
        End Get
    End Property

    ''' <summary>
    ''' Set to the page itself in Page_Load and handed to every helper, so the helpers can call back
    ''' into this page's members.
    ''' </summary>
    Public Flash_Host_Class_Object
    Public Result
    ''' <summary>
    ''' Loop state for Flash_Page_Init, kept as page fields. selectx is the split ID list, len_idx
    ''' its upper bound, ix the loop index and tempx the current numeric ID.
    ''' </summary>
    Public Selectid
    Public ix
    Public tempx
    Public selectx
    Public len_idx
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
    Public CompanyAdminName
    Public CompanyAdminPurview
    Public CompanyLoginSystem
    Public CompanyAdminLoginCode
    Public CompanyAdminLoginIP
    Public EnableSiteManageCode
    Public SiteManageCode

    Public ASPX_Include_Const As _Include_Const
    Public ASPX_Include_ConnSiteData As _Include_ConnSiteData
    Public ASPX_System_CheckAdmin As _System_CheckAdmin

    ''' <summary>
    ''' Builds the helpers in a fixed order and gives each one the host reference before its own
    ''' Flash_InitIncludeFiles runs, so its setup can reach back to this page.
    ''' Flash_Host_Class_Object must already be set, or the helpers receive Nothing.
    ''' </summary>
    Public Sub Flash_InitIncludeFiles()
        ASPX_Include_Const = New _Include_Const()
        ASPX_Include_Const.Flash_Host_Class_Object = Flash_Host_Class_Object
        ASPX_Include_Const.Flash_InitIncludeFiles()

        ASPX_Include_ConnSiteData = New _Include_ConnSiteData()
        ASPX_Include_ConnSiteData.Flash_Host_Class_Object = Flash_Host_Class_Object
        ASPX_Include_ConnSiteData.Flash_InitIncludeFiles()

        ASPX_System_CheckAdmin = New _System_CheckAdmin()
        ASPX_System_CheckAdmin.Flash_Host_Class_Object = Flash_Host_Class_Object
        ASPX_System_CheckAdmin.Flash_InitIncludeFiles()
    End Sub

    ''' <summary>
    ''' Releases the helpers in the order they were built. Calling it twice, or before
    ''' Flash_InitIncludeFiles, fails on a Nothing reference. Every property below also fails once
    ''' these fields are cleared.
    ''' </summary>
    Public Sub Flash_UnloadIncludeFiles()
        ASPX_Include_Const.Flash_UnloadIncludeFiles()
        ASPX_Include_Const = Nothing
        ASPX_Include_ConnSiteData.Flash_UnloadIncludeFiles()
        ASPX_Include_ConnSiteData = Nothing
        ASPX_System_CheckAdmin.Flash_UnloadIncludeFiles()
        ASPX_System_CheckAdmin = Nothing
    End Sub


    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' Must come first, because Flash_InitIncludeFiles copies this reference into each helper.
        Flash_Host_Class_Object = Me
        Call Flash_InitIncludeFiles()

        Call Flash_Page_Init()
    End Sub
    ''' <summary>
    ''' The connection lives in the ConnSiteData helper. Flash_Page_Init binds every delete command
    ''' to it.
    ''' </summary>
    Public Property Conn()
        Get
            Conn = ASPX_Include_ConnSiteData.Conn
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.Conn = value
        End Set
    End Property
    Public Property ConnStr()
        Get
            ConnStr = ASPX_Include_ConnSiteData.ConnStr
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ConnStr = value
        End Set
    End Property
    ''' <summary>
    ''' This property and the site properties after it only pass through to the function helper
    ''' inside ConnSiteData and hold no value of their own.
    ''' </summary>
    Public Property SiteTitle()
        Get
            SiteTitle = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle = value
        End Set
    End Property
    Public Property SiteUrl()
        Get
            SiteUrl = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl = value
        End Set
    End Property
    Public Property ComName()
        Get
            ComName = ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName = value
        End Set
    End Property
    Public Property Address()
        Get
            Address = ASPX_Include_ConnSiteData.ASPX_Include_Function.Address
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Address = value
        End Set
    End Property
    Public Property ZipCode()
        Get
            ZipCode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode = value
        End Set
    End Property
    Public Property Telephone()
        Get
            Telephone = ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone = value
        End Set
    End Property
    Public Property Fax()
        Get
            Fax = ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax = value
        End Set
    End Property
    Public Property Email()
        Get
            Email = ASPX_Include_ConnSiteData.ASPX_Include_Function.Email
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Email = value
        End Set
    End Property
    Public Property Keywords()
        Get
            Keywords = ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords = value
        End Set
    End Property
    Public Property Descriptions()
        Get
            Descriptions = ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions = value
        End Set
    End Property
    Public Property IcpNumber()
        Get
            IcpNumber = ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber = value
        End Set
    End Property
    Public Property SiteDetail()
        Get
            SiteDetail = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail = value
        End Set
    End Property
    Public Property SiteJs()
        Get
            SiteJs = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs = value
        End Set
    End Property
    Public Property FlashMusic()
        Get
            FlashMusic = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic = value
        End Set
    End Property
    Public Property FlashSlideShow()
        Get
            FlashSlideShow = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow = value
        End Set
    End Property
    Public Property FlashLogo()
        Get
            FlashLogo = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo = value
        End Set
    End Property
    Public Property FlashVideoMain()
        Get
            FlashVideoMain = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain = value
        End Set
    End Property
    Public Property textBgColor()
        Get
            textBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor = value
        End Set
    End Property
    Public Property menuOverColor()
        Get
            menuOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor = value
        End Set
    End Property
    Public Property menuOutColor()
        Get
            menuOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor = value
        End Set
    End Property
    Public Property btnOverColor()
        Get
            btnOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor = value
        End Set
    End Property
    Public Property btnOutColor()
        Get
            btnOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor = value
        End Set
    End Property
    Public Property menuBgColor()
        Get
            menuBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor = value
        End Set
    End Property
    Public Property menuMainOverColor()
        Get
            menuMainOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor = value
        End Set
    End Property
    Public Property menuMainOutColor()
        Get
            menuMainOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor = value
        End Set
    End Property
    Public Property htmlBgColor()
        Get
            htmlBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor = value
        End Set
    End Property
    Public Property Copyright()
        Get
            Copyright = ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright = value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the alphabet held by the Base64 helper, not the shared BASE_64_CHARACTERS
    ''' constant above.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS()
        Get
            sBASE_64_CHARACTERS = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property
    ''' <summary>
    ''' Runs the function helper's SiteInfo. Any fields it fills live on that helper and are read
    ''' through the properties above.
    ''' </summary>
    Public Sub SiteInfo()
        Call ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteInfo()
    End Sub
    ''' <summary>
    ''' Arguments are declared ByRef and passed straight through, so any change the helper makes to
    ''' strChar is visible to the caller.
    ''' </summary>
    Public Function CheckBadChar(ByRef strChar)
        CheckBadChar = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckBadChar(strChar)
    End Function
    Public Function CheckFlashDomain()
        CheckFlashDomain = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFlashDomain()
    End Function

    Public Function CheckFile(ByRef FilePath)
        CheckFile = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFile(FilePath)
    End Function
    Public Function ReadText(ByRef Fileurl, ByRef Charset)
        ReadText = ASPX_Include_ConnSiteData.ASPX_Include_Function.ReadText(Fileurl, Charset)
    End Function

    ''' <summary>
    ''' The Base64 and Unicode/ANSI conversions below all delegate to the Base64 helper nested
    ''' inside the function helper.
    ''' </summary>
    Public Function Base64Encode(asContents)
        Base64Encode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Encode(asContents)
    End Function

    Public Function Base64Decode(asContents)
        Base64Decode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Decode(asContents)
    End Function

    Public Function strUnicodeLen(asContents)
        strUnicodeLen = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicodeLen(asContents)
    End Function

    Public Function strUnicode2Ansi(asContents)
        strUnicode2Ansi = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicode2Ansi(asContents)
    End Function

    Public Function strAnsi2Unicode(ByRef asContents)
        strAnsi2Unicode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strAnsi2Unicode(asContents)
    End Function
    ''' <summary>
    ''' Unlike the other forwarders, this one goes to the CheckAdmin helper rather than through
    ''' ConnSiteData.
    ''' </summary>
    Public Function ReplaceBadChar(ByRef strChar)
        ReplaceBadChar = ASPX_System_CheckAdmin.ReplaceBadChar(strChar)
    End Function

    '成批删除: Result 为种类(同 List 的 Datafrom), Selectid 为勾选的编号(以逗号分开), 逐条删除后回到该种类的列表
    Public Sub Flash_Page_Init()
        Dim cmd
        ' Both helpers run their page setup before the request is read or any row is touched.
        ASPX_Include_Const.Flash_Page_Init()
        ASPX_System_CheckAdmin.Flash_Page_Init()
        ' Request(...) searches the query string, form, cookies and server variables, while
        ' Selectid is taken only from the posted form. Appending "" turns a missing value into an
        ' empty string.
        Result = Request("Result") & ""
        Selectid = Request.Form("Selectid") & ""
        ' Result becomes part of a table name, so only these six exact, case-sensitive names pass.
        ' Anything else gets the message and a link back to the list page.
        If Result <> "News" And Result <> "Image" And Result <> "Video" And Result <> "Block" And Result <> "Message" And Result <> "Rotation" Then
            Flash_UnloadIncludeFiles()
            Call New Sytavex.Web._Function().ReturnMsgBox("There is no such content.", "/System/List.aspx")
        End If
        ' An empty selection ends with a message and an empty return link.
        If Selectid = "" Then
            Flash_UnloadIncludeFiles()
            Call New Sytavex.Web._Function().ReturnMsgBox("Tick the items to delete.", "")
        End If
        ' Example: a Selectid of "3, 7,12" splits into three tokens, len_idx is 2, and the loop
        ' deletes IDs 3, 7 and 12 in that order.
        selectx = Split(Selectid, ",")
        len_idx = UBound(selectx)
        For ix = 0 To len_idx
            ' Val reads only leading digits after Trim removes spaces. A token such as "abc", or
            ' the empty token in "3,,5", becomes 0 and targets ID 0. "12x" becomes 12.
            tempx = Val(Trim(selectx(ix)))
            ' Each ID gets a fresh command, so each command carries exactly one parameter for the
            ' single ? placeholder.
            cmd = CreateObject("ADODB.Command")
            cmd.ActiveConnection = Conn
            ' Only the table suffix is built from text, and only from the six names checked above.
            ' The ID travels as a parameter.
            cmd.CommandText = "delete from SytaVex_" & Result & " where ID=?"
            ' In ADO, type 3 is adInteger and direction 1 is adParamInput, so tempx is bound as an
            ' integer input value rather than pasted into the SQL text.
            cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 0, tempx))
            cmd.Execute()
        Next
        ' Helpers are released before the closing message is handed off, matching the two early
        ' exits above.
        Flash_UnloadIncludeFiles()
        ' The count is len_idx + 1, the number of tokens, whether or not each ID matched a row.
        ' With the example above it reads "3 deleted." and links back to the list filtered by the
        ' same Result.
        Call New Sytavex.Web._Function().ReturnMsgBox((len_idx + 1) & " deleted.", "/System/List.aspx?Datafrom=" & Result)
    End Sub

End Class
