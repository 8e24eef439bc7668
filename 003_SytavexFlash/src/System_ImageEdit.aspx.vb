Partial Public Class _System_ImageEdit
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Holds the page itself once Page_Load has run, and Nothing before that. Each helper gets this
    ''' same reference, so they all work against one host page.
    ''' </summary>
    Public Flash_Host_Class_Object As Object
    ''' <summary>
    ''' Flash_Page_Init fills these from the request on Save, or from the database row when ID is
    ''' non-zero, and then writes them back out into the form. They are untyped, so Result ends up a
    ''' String, ID a Double from Val, and record fields may come back as DBNull.
    ''' </summary>
    Public Result, ID, SortName, ImageName, SortID, SortPath, AddTime, SeoKeywords, SeoDescription, Content, ShortReadme As Object
    ''' <summary>
    ''' The two picture fields stay strings as posted. Width and height go through Val on Save, so
    ''' "640px" becomes 640 and a blank box becomes 0.
    ''' </summary>
    Public FlashImageS, FlashImageB, FlashImgWidth, FlashImgHeight As Object
    Public SysRootDir, Str_Soft_Version As Object
    'cms配置信息
    Public SytavexConfig As Object
    Public IsDatabaseType As Object
    Public SiteDataAccess As Object
    Public DEF_SQLserver As Object
    Public DEF_SQLdatabase As Object
    Public DEF_SQLusername As Object
    Public DEF_SQLpassword As Object
    Public SystemVersionType As Object
    Public CompanyAdminName As Object
    Public CompanyAdminPurview As Object
    Public CompanyLoginSystem As Object
    Public CompanyAdminLoginCode As Object
    Public CompanyAdminLoginIP As Object
    Public EnableSiteManageCode As Object
    Public SiteManageCode As Object
    ''' <summary>
    ''' These three helpers are created in Flash_InitIncludeFiles and set back to Nothing in
    ''' Flash_UnloadIncludeFiles. Everything in this class that forwards to them throws a
    ''' NullReferenceException outside that window.
    ''' </summary>
    Public ASPX_Include_Const As _Include_Const
    ''' <summary>
    ''' The connection helper is built second, after the constants helper. The site-data properties
    ''' and Query below all reach through this reference.
    ''' </summary>
    Public ASPX_Include_ConnSiteData As _Include_ConnSiteData
    ''' <summary>
    ''' The administrator-check helper is built last. ReplaceBadChar, ItemSortPath and FoundOrBack
    ''' all go through it, so none of them work until init has fully finished.
    ''' </summary>
    Public ASPX_System_CheckAdmin As _System_CheckAdmin
    ''' <summary>
    ''' Builds the helpers in a fixed order: constants, then the connection and site data, then the
    ''' administrator check. Each one receives the host reference before its own
    ''' Flash_InitIncludeFiles runs, so that init can already reach back to this page.
    ''' </summary>
    Public Sub Flash_InitIncludeFiles()
        ' The condition is the constant True, so the block always runs and every helper is created
        ' on each call.
        If True Then
            ASPX_Include_Const = New _Include_Const
            ' Assign the host first, since the helper's init call on the next line may use it.
            ASPX_Include_Const.Flash_Host_Class_Object = Me.Flash_Host_Class_Object
            ASPX_Include_Const.Flash_InitIncludeFiles()

            ' This follows the same pattern as above: the host is copied in before this helper's
            ' own init runs.
            ASPX_Include_ConnSiteData = New _Include_ConnSiteData
            ASPX_Include_ConnSiteData.Flash_Host_Class_Object = Me.Flash_Host_Class_Object
            ASPX_Include_ConnSiteData.Flash_InitIncludeFiles()

            ' This follows the same pattern again. It runs after the first two helpers already
            ' exist on this page.
            ASPX_System_CheckAdmin = New _System_CheckAdmin
            ASPX_System_CheckAdmin.Flash_Host_Class_Object = Me.Flash_Host_Class_Object
            ASPX_System_CheckAdmin.Flash_InitIncludeFiles()
        End If
    End Sub
    ''' <summary>
    ''' Each helper unloads itself before its reference is dropped. Calling this twice, or before
    ''' init, throws on the first helper because it is already Nothing.
    ''' </summary>
    Public Sub Flash_UnloadIncludeFiles()
        ' The condition is constant, so all three unload calls always run, in the same order the
        ' helpers were created: constants, connection, then administrator check.
        If True Then
            ASPX_Include_Const.Flash_UnloadIncludeFiles()
            ' After this line, any forwarding property or function that goes through the constants
            ' helper throws until init runs again.
            ASPX_Include_Const = Nothing
            ASPX_Include_ConnSiteData.Flash_UnloadIncludeFiles()
            ' Dropping this reference disables Conn, ConnStr, every site-data property, the Base64
            ' wrappers and Query all at once.
            ASPX_Include_ConnSiteData = Nothing
            ASPX_System_CheckAdmin.Flash_UnloadIncludeFiles()
            ' Only after this line is every helper gone. ReplaceBadChar and the admin-based steps
            ' in Flash_Page_Init need this reference to still be set.
            ASPX_System_CheckAdmin = Nothing
        End If

    End Sub
    ''' <summary>
    ''' The order matters. The page must point Flash_Host_Class_Object at itself before the helpers
    ''' are built, because each helper copies that reference during init. After init,
    ''' Flash_Page_Init runs, so it can rely on every forwarding property and function below.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If True Then
            ' Me is the page instance for this request, so each helper is handed the live page,
            ' not a copy of its fields.
            Flash_Host_Class_Object = Me
            Me.Flash_InitIncludeFiles()
        End If
        ' This call sits outside the If block but still runs after init, because the block's
        ' condition is always True.
        Call Flash_Page_Init()
    End Sub
#Region "主表数据读取及/赋值"
    ''' <summary>
    ''' This is Shared and reads straight from the _Include_Const type, so it works without an
    ''' instance and before init. sBASE_64_CHARACTERS below is different: it goes through the
    ''' connection helper and needs init to have run.
    ''' </summary>
    Public Shared ReadOnly Property BASE_64_CHARACTERS() As Object
                                        Get
                                            Return _Include_Const.BASE_64_CHARACTERS
                                        End Get
                                    End Property
    ''' <summary>
    ''' Conn and ConnStr live on the connection helper. Setting them here replaces that helper's
    ''' values, so anything else holding the same helper sees the change.
    ''' </summary>
    Public Property Conn() As Object
                                        Get
                                            Return ASPX_Include_ConnSiteData.Conn
                                        End Get
                                        Set(ByVal value As Object)
                                            ASPX_Include_ConnSiteData.Conn = value
                                        End Set
                                    End Property
    Public Property ConnStr() As Object
                                        Get
                                            Return ASPX_Include_ConnSiteData.ConnStr
                                        End Get
                                        Set(ByVal value As Object)
                                            ASPX_Include_ConnSiteData.ConnStr = value
                                        End Set
                                    End Property
    Public Property SiteTitle() As Object
                                        Get
                                            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle
                                        End Get
                                        Set(ByVal value As Object)
                                            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle = value
                                        End Set
                                    End Property
    Public Property SiteUrl() As Object
                                        Get
                                            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl
                                        End Get
                                        Set(ByVal value As Object)
                                            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl = value
                                        End Set
                                    End Property
    Public Property ComName() As Object
                                        Get
                                            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName
                                        End Get
                                        Set(ByVal value As Object)
                                            ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName = value
                                        End Set
                                    End Property
    Public Property Address() As Object
                                        Get
                                            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Address
                                        End Get
                                        Set(ByVal value As Object)
                                            ASPX_Include_ConnSiteData.ASPX_Include_Function.Address = value
                                        End Set
                                    End Property
    Public Property ZipCode() As Object
                                        Get
                                            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode
                                        End Get
                                        Set(ByVal value As Object)
                                            ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode = value
                                        End Set
                                    End Property
    Public Property Telephone() As Object
                                        Get
                                            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone
                                        End Get
                                        Set(ByVal value As Object)
                                            ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone = value
                                        End Set
                                    End Property
    Public Property Fax() As Object
                                        Get
                                            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax
                                        End Get
                                        Set(ByVal value As Object)
                                            ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax = value
                                        End Set
                                    End Property
    Public Property Email() As Object
                                        Get
                                            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Email
                                        End Get
                                        Set(ByVal value As Object)
                                            ASPX_Include_ConnSiteData.ASPX_Include_Function.Email = value
                                        End Set
                                    End Property
    Public Property Keywords() As Object
                                        Get
                                            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords
                                        End Get
                                        Set(ByVal value As Object)
                                            ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords = value
                                        End Set
                                    End Property
    Public Property Descriptions() As Object
                                        Get
                                            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions
                                        End Get
                                        Set(ByVal value As Object)
                                            ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions = value
                                        End Set
                                    End Property
    Public Property IcpNumber() As Object
                                        Get
                                            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber
                                        End Get
                                        Set(ByVal value As Object)
                                            ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber = value
                                        End Set
                                    End Property
    Public Property SiteDetail() As Object
                                        Get
                                            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail
                                        End Get
                                        Set(ByVal value As Object)
                                            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail = value
                                        End Set
                                    End Property
    Public Property SiteJs() As Object
                                        Get
                                            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs
                                        End Get
                                        Set(ByVal value As Object)
                                            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs = value
                                        End Set
                                    End Property
    ''' <summary>
    ''' The Flash properties follow the same plain forwarding. The value passes through this page
    ''' with no conversion or check.
    ''' </summary>
    Public Property FlashMusic() As Object
                                        Get
                                            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic
                                        End Get
                                        Set(ByVal value As Object)
                                            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic = value
                                        End Set
                                    End Property
    Public Property FlashSlideShow() As Object
                                        Get
                                            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow
                                        End Get
                                        Set(ByVal value As Object)
                                            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow = value
                                        End Set
                                    End Property
    Public Property FlashLogo() As Object
                                        Get
                                            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo
                                        End Get
                                        Set(ByVal value As Object)
                                            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo = value
                                        End Set
                                    End Property
    Public Property FlashVideoMain() As Object
                                        Get
                                            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain
                                        End Get
                                        Set(ByVal value As Object)
                                            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain = value
                                        End Set
                                    End Property
    ''' <summary>
    ''' The colour properties down to htmlBgColor are also straight pass-throughs. The Object
    ''' assigned here is handed on as is, without any colour-format check on this side.
    ''' </summary>
    Public Property textBgColor() As Object
                                        Get
                                            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor
                                        End Get
                                        Set(ByVal value As Object)
                                            ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor = value
                                        End Set
                                    End Property
    Public Property menuOverColor() As Object
                                        Get
                                            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor
                                        End Get
                                        Set(ByVal value As Object)
                                            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor = value
                                        End Set
                                    End Property
    Public Property menuOutColor() As Object
                                        Get
                                            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor
                                        End Get
                                        Set(ByVal value As Object)
                                            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor = value
                                        End Set
                                    End Property
    Public Property btnOverColor() As Object
                                        Get
                                            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor
                                        End Get
                                        Set(ByVal value As Object)
                                            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor = value
                                        End Set
                                    End Property
    Public Property btnOutColor() As Object
                                        Get
                                            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor
                                        End Get
                                        Set(ByVal value As Object)
                                            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor = value
                                        End Set
                                    End Property
    Public Property menuBgColor() As Object
                                        Get
                                            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor
                                        End Get
                                        Set(ByVal value As Object)
                                            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor = value
                                        End Set
                                    End Property
    Public Property menuMainOverColor() As Object
                                        Get
                                            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor
                                        End Get
                                        Set(ByVal value As Object)
                                            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor = value
                                        End Set
                                    End Property
    Public Property menuMainOutColor() As Object
                                        Get
                                            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor
                                        End Get
                                        Set(ByVal value As Object)
                                            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor = value
                                        End Set
                                    End Property
    Public Property htmlBgColor() As Object
                                        Get
                                            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor
                                        End Get
                                        Set(ByVal value As Object)
                                            ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor = value
                                        End Set
                                    End Property
    Public Property Copyright() As Object
                                        Get
                                            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright
                                        End Get
                                        Set(ByVal value As Object)
                                            ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright = value
                                        End Set
                                    End Property
    ''' <summary>
    ''' Runs on the same function helper that the properties above read from. Whatever values it
    ''' sets are exactly what those properties return afterwards.
    ''' </summary>
    Public Sub SiteInfo()
        ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteInfo()
    End Sub
#End Region
#Region "辅表数据读取及/赋值"
    ''' <summary>
    ''' This is the instance-level table on the Base64 helper, reached through two levels of
    ''' helpers. Setting it changes only that helper's copy; the Shared BASE_64_CHARACTERS above
    ''' keeps its own value.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS() As Object
                                        Get
                                            ' Three references are followed in turn: connection
                                            ' helper, then function helper, then its
                                            ' ASPX_Include_Base64. If any one is Nothing, both get
                                            ' and set throw.
                                            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS
                                        End Get
                                        Set(ByVal value As Object)
                                            ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS = value
                                        End Set
                                    End Property
#End Region
#Region "函数"
    ''' <summary>
    ''' strChar is ByRef and is passed straight through. If the inner function also takes it by
    ''' reference and assigns to it, the caller's variable changes too. Switching this to ByVal
    ''' would cut that write-back off.
    ''' </summary>
    Public Function CheckBadChar(ByRef strChar As Object) As Object
        ' Assigning to the function name is what returns the inner result. Nothing else happens
        ' after the call.
        CheckBadChar = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckBadChar(strChar)
    End Function
    Public Function CheckFlashDomain() As Object
        ' This takes no arguments, so its result depends only on state the function helper already
        ' holds.
        CheckFlashDomain = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFlashDomain()
    End Function
    ''' <summary>
    ''' FilePath is ByRef for the same reason as strChar, so any assignment the inner call makes can
    ''' reach the caller.
    ''' </summary>
    Public Function CheckFile(ByRef FilePath As Object) As Object
        ' The result is whatever the function helper returns for the path. This wrapper adds no
        ' check of its own.
        CheckFile = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFile(FilePath)
    End Function
    ''' <summary>
    ''' Both arguments are ByRef and are forwarded unchanged, in the order file first, then charset.
    ''' </summary>
    Public Function ReadText(ByRef Fileurl As Object, ByRef Charset As Object) As Object
        ' The argument order must match the inner signature: the file first, then the charset.
        ReadText = ASPX_Include_ConnSiteData.ASPX_Include_Function.ReadText(Fileurl, Charset)
    End Function
    ''' <summary>
    ''' Base64Encode, Base64Decode, strUnicodeLen and strUnicode2Ansi take their argument ByVal, so
    ''' the caller's variable is never replaced by these wrappers.
    ''' </summary>
    Public Function Base64Encode(ByVal asContents As Object) As Object
        ' This goes through the same three-level chain as sBASE_64_CHARACTERS, so it uses the
        ' instance-level table, not the Shared one.
        Base64Encode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Encode(asContents)
    End Function
    Public Function Base64Decode(ByVal asContents As Object) As Object
        ' This is the decode counterpart on the same Base64 helper instance, so it reads the same
        ' instance-level table as the encoder.
        Base64Decode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Decode(asContents)
    End Function
    Public Function strUnicodeLen(ByVal asContents As Object) As Object
        ' The length is computed by the Base64 helper. This page just hands back its result
        ' unchanged.
        strUnicodeLen = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicodeLen(asContents)
    End Function
    Public Function strUnicode2Ansi(ByVal asContents As Object) As Object
        ' This is a pass-through to the same Base64 helper. Because the argument is ByVal, the
        ' caller's variable stays as it was.
        strUnicode2Ansi = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicode2Ansi(asContents)
    End Function
    ''' <summary>
    ''' Unlike its siblings, this one takes asContents ByRef. A reassignment inside the inner call
    ''' can therefore reach the caller's variable.
    ''' </summary>
    Public Function strAnsi2Unicode(ByRef asContents As Object) As Object
        ' This is the only ByRef member of the Base64 group. Callers passing a field should expect
        ' it might be reassigned.
        strAnsi2Unicode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strAnsi2Unicode(asContents)
    End Function
    ''' <summary>
    ''' This is the only function here that goes to the administrator-check helper rather than the
    ''' function helper. It depends on ASPX_System_CheckAdmin having been created, which happens
    ''' last in Flash_InitIncludeFiles.
    ''' </summary>
    Public Function ReplaceBadChar(ByRef strChar As Object) As Object
        ' Because this goes to the administrator-check helper, it stops working as soon as
        ' Flash_UnloadIncludeFiles has run, even if the other helpers were still needed.
        ReplaceBadChar = ASPX_System_CheckAdmin.ReplaceBadChar(strChar)
    End Function
#End Region
    '图片: 无 Result 时为表单(有 ID 为修改, 否则添加; 分类在 SelectSort 中选); Result=Save 保存(须有标题和分类); Result=Del 删除
    Public Sub Flash_Page_Init()
        ' rs has no type, so it is an Object and every rs("...") and rs.Close call is late-bound.
        Dim rs
        ' Both helpers' page-init steps run before any request value is read or any query is run.
        ' On Save and Del that means they run before the database is touched.
        ASPX_Include_Const.Flash_Page_Init()
        ASPX_System_CheckAdmin.Flash_Page_Init()
        ' Appending "" turns a missing parameter into an empty string, so Select Case sees "" and
        ' falls through to showing the form. Request("Result") can come from the query string or
        ' from posted fields.
        Result = Request("Result") & ""
        ' Val keeps only a leading number: "15" gives 15, "7x" gives 7, and "" or "abc" gives 0.
        ' Zero is what marks add mode for both Save and the form below.
        ID = Val(Request("ID") & "")
        ' Only the exact values "Save" and "Del" take an action. Any other value, including an
        ' empty one, just shows the form.
        Select Case Result
            Case "Save"
                ' Trim strips spaces at both ends, so a title of only spaces arrives as "" when it
                ' is passed to ItemSortPath.
                ImageName = Trim(Request.Form("ImageName") & "")
                SortID = Val(Request.Form("SortID") & "")
                ' ItemSortPath gets the title, the prompt to use when it is missing, the sort
                ' table name and the sort ID. Its return value is stored as SortPath and written
                ' into the row alongside SortID.
                SortPath = ASPX_System_CheckAdmin.ItemSortPath(ImageName, "Enter the image title.", "SytaVex_ImageSort", SortID)
                ' Appending "" to each posted field means an absent field is saved as an empty
                ' string, not as Nothing.
                Content = Request.Form("Content") & "" : SeoKeywords = Request.Form("SeoKeywords") & "" : SeoDescription = Request.Form("SeoDescription") & ""
                ShortReadme = Request.Form("ShortReadme") & "" : FlashImageS = Request.Form("FlashImageS") & "" : FlashImageB = Request.Form("FlashImageB") & ""
                ' Val on the size fields gives a Double, so "320.5" is kept as 320.5 and "abc"
                ' becomes 0 before it is written.
                FlashImgWidth = Val(Request.Form("FlashImgWidth") & "") : FlashImgHeight = Val(Request.Form("FlashImgHeight") & "")
                ' A zero ID inserts a new row, and any non-zero ID updates that row. A posted ID
                ' of "abc" therefore becomes 0 and creates a new image.
                If ID = 0 Then
                    ' The twelve ? marks are filled in the order the values are listed, so a
                    ' column added to the list needs its value at the same position. Now()
                    ' supplies AddTime only here.
                    Query("insert into SytaVex_Image (ImageName,SortID,SortPath,Content,SeoKeywords,SeoDescription,ShortReadme,FlashImageS,FlashImageB,FlashImgWidth,FlashImgHeight,AddTime) values (?,?,?,?,?,?,?,?,?,?,?,?)", ImageName, SortID, SortPath, Content, SeoKeywords, SeoDescription, ShortReadme, FlashImageS, FlashImageB, FlashImgWidth, FlashImgHeight, Now())
                Else
                    ' The update also has twelve ? marks, with ID last for the WHERE clause.
                    ' AddTime is not in the SET list, so editing keeps the original add time.
                    Query("update SytaVex_Image set ImageName=?,SortID=?,SortPath=?,Content=?,SeoKeywords=?,SeoDescription=?,ShortReadme=?,FlashImageS=?,FlashImageB=?,FlashImgWidth=?,FlashImgHeight=? where ID=?", ImageName, SortID, SortPath, Content, SeoKeywords, SeoDescription, ShortReadme, FlashImageS, FlashImageB, FlashImgWidth, FlashImgHeight, ID)
                End If
                ' All helpers are released here, so nothing that forwards to them can be used
                ' after this line on the Save path.
                Flash_UnloadIncludeFiles()
                ' This builds a separate _Function object instead of using a helper, so the
                ' message call does not rely on the helpers that were just unloaded.
                Call New Sytavex.Web._Function().ReturnMsgBox("Saved.", "/System/ImageList.aspx")
            Case "Del"
                ' The delete uses the ID parsed above. An ID that Val turned into 0 deletes only a
                ' row whose ID is 0.
                Query("delete from SytaVex_Image where ID=?", ID)
                ' The helpers are released on the Del path too, just as they are after Save.
                Flash_UnloadIncludeFiles()
                Call New Sytavex.Web._Function().ReturnMsgBox("Deleted.", "/System/ImageList.aspx")
        End Select
        ' This runs for a plain edit request and for any request whose Result matched neither
        ' case. It reloads the stored row so the form shows current values.
        If ID <> 0 Then
            ' The left join means an image whose SortID matches no sort still loads, with SortName
            ' empty. FoundOrBack receives the recordset, the not-found message and the return URL,
            ' and its result becomes rs.
            rs = ASPX_System_CheckAdmin.FoundOrBack(Query("select n.*,s.SortName from SytaVex_Image n left join SytaVex_ImageSort s on n.SortID=s.ID where n.ID=?", ID), "There is no such image.", "/System/ImageList.aspx")
            ' Each field is read by column name from the current row. The s.SortName column from
            ' the join supplies SortName.
            ImageName = rs("ImageName") : SortID = rs("SortID") : SortName = rs("SortName") : Content = rs("Content") : AddTime = rs("AddTime")
            SeoKeywords = rs("SeoKeywords") : SeoDescription = rs("SeoDescription") : ShortReadme = rs("ShortReadme") : FlashImageS = rs("FlashImageS")
            FlashImageB = rs("FlashImageB") : FlashImgWidth = rs("FlashImgWidth") : FlashImgHeight = rs("FlashImgHeight")
            ' All the needed columns have already been read into page fields before the recordset
            ' is closed.
            rs.Close()
        End If
        ' Charsetutf8 is read from the _Include_Const type directly. IIf picks the heading from
        ' ID: 0 gives "Add an image", anything else gives "Edit an image".
        Response.Write("<html><head>" & _Include_Const.Charsetutf8 & "<title>Images</title></head><body><h3>" & IIf(ID = 0, "Add an image", "Edit an image") & "</h3>")
        ' The form posts back to this page with Result=Save and the current ID, so an edit form
        ' updates its own row and an add form inserts. With ID 12 the action ends in
        ' "Result=Save&amp;ID=12", with the ampersand escaped for HTML.
        Response.Write("<form method=""post"" action=""/System/ImageEdit.aspx?Result=Save&amp;ID=" & ID & """>")
        ' Appending "" before HtmlEncode turns Nothing into a string, and encoding stops a quote
        ' in the title from ending the value attribute early.
        Response.Write("<p>Title: <input type=""text"" name=""ImageName"" size=""60"" value=""" & Server.HtmlEncode(ImageName & "") & """ /></p>")
        ' Only the hidden SortID is posted, because the read-only SortName box has no name
        ' attribute. The link opens SelectSort.aspx in a 400 by 500 window, and returning false
        ' stops the normal navigation when script runs.
        Response.Write("<p>Sort: <input type=""hidden"" name=""SortID"" id=""SortID"" value=""" & SortID & """ /><input type=""text"" id=""SortName"" readonly=""readonly"" value=""" & Server.HtmlEncode(SortName & "") & """ /> <a href=""/System/SelectSort.aspx?Datafrom=Image"" target=""_blank"" onclick=""window.open(this.href,'pick','width=400,height=500');return false;"">Pick a sort</a></p>")
        Response.Write("<p>Keywords: <input type=""text"" name=""SeoKeywords"" size=""60"" value=""" & Server.HtmlEncode(SeoKeywords & "") & """ /></p>")
        Response.Write("<p>Description: <input type=""text"" name=""SeoDescription"" size=""60"" value=""" & Server.HtmlEncode(SeoDescription & "") & """ /></p>")
        ' Inside a textarea the text is encoded rather than placed in an attribute, so markup in
        ' the summary is shown as text and cannot close the element.
        Response.Write("<p>Summary: <textarea name=""ShortReadme"" rows=""3"" cols=""60"">" & Server.HtmlEncode(ShortReadme & "") & "</textarea></p>")
        Response.Write("<p>Text: <textarea name=""Content"" rows=""12"" cols=""60"">" & Server.HtmlEncode(Content & "") & "</textarea></p>")
        Response.Write("<p>Small picture: <input type=""text"" name=""FlashImageS"" value=""" & Server.HtmlEncode(FlashImageS & "") & """ /> Big picture: <input type=""text"" name=""FlashImageB"" value=""" & Server.HtmlEncode(FlashImageB & "") & """ /></p>")
        ' Width and height are written without HtmlEncode. They hold Val results after Save, or
        ' database values when editing.
        Response.Write("<p>Picture width: <input type=""text"" name=""FlashImgWidth"" size=""5"" value=""" & FlashImgWidth & """ /> Height: <input type=""text"" name=""FlashImgHeight"" size=""5"" value=""" & FlashImgHeight & """ /></p>")
        ' The added time is shown only when editing, since a new image has no AddTime until it is
        ' saved.
        Response.Write("<p><input type=""submit"" value=""Save"" /></p></form>" & IIf(ID = 0, "", "<p>Added " & AddTime & "</p>") & "</body></html>")
        ' This is where the display path releases the helpers. Save and Del release them earlier,
        ' before their message calls.
        Flash_UnloadIncludeFiles()
    End Sub
    '执行带参数的 SQL(? 依次取 Values), 返回记录集
    Private Function Query(ByVal Text, ByVal ParamArray Values())
        ' The ParamArray collects the call's extra arguments into Values, and the whole array is
        ' passed on as a single argument. Query(sql, 12) gives Values = {12}, which fills the one
        ' ? in order. The result is an untyped Object.
        Query = ASPX_Include_ConnSiteData.Query(Text, Values)
    End Function

End Class
