' Serves an admin page that adds, edits and deletes rows of the SytaVex_Video table and renders
' the edit form itself. Page_Load makes the page its own host object, builds the three include
' helpers, then runs Flash_Page_Init, which reads Result and ID from the request. Save and Del
' write through the parameterised Query wrapper and then hand off to a message box that points
' back to the video list; otherwise an existing row is loaded by ID and the form is written
' straight into the response. Most public properties and functions only forward to the connection
' helper or its nested function and Base64 helpers, so they work only between
' Flash_InitIncludeFiles and Flash_UnloadIncludeFiles.
Imports Microsoft.VisualBasic

Partial Public Class _System_VideoEdit
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Set to this page in Page_Load and copied into each helper before that helper's init runs, so
    ''' every helper is given the same host reference.
    ''' </summary>
    Public Flash_Host_Class_Object As Object

    ''' <summary>
    ''' Fields declared without As are Object; Result holds the raw Result request value, where Save
    ''' and Del pick an action and anything else, including nothing, falls through to the form.
    ''' </summary>
    Public Result
    Public SortName
    ''' <summary>
    ''' Filled through Val, so a missing or non-numeric ID becomes 0 and means add mode; any other
    ''' value picks the row to update, delete or load.
    ''' </summary>
    Public ID
    Public VideoName
    Public SortID
    Public SortPath
    Public AddTime
    Public VideoImage
    Public VideoUrl
    Public ShortReadme
    Public FlashVideo
    Public FlashWidth
    Public FlashHeight
    Public FlashDisplay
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

    ''' <summary>
    ''' Like the fields above, these hold the current video both when it is read from the posted
    ''' form on Save and when it is read from the database row, and are echoed back into the form.
    ''' </summary>
    Public VideoType
    Public VideoContent

    ''' <summary>
    ''' Created in Flash_InitIncludeFiles and set back to Nothing in Flash_UnloadIncludeFiles; every
    ''' forwarding member below goes through one of them.
    ''' </summary>
    Public ASPX_Include_Const As _Include_Const
    Public ASPX_Include_ConnSiteData As _Include_ConnSiteData
    Public ASPX_System_CheckAdmin As _System_CheckAdmin

    ''' <summary>
    ''' Each helper receives the host before its own Flash_InitIncludeFiles is called, so the
    ''' helper's init can already reach the page; the order is Const, then ConnSiteData, then
    ''' CheckAdmin.
    ''' </summary>
    Sub Flash_InitIncludeFiles()
        ASPX_Include_Const = New _Include_Const
        ASPX_Include_Const.Flash_Host_Class_Object = Flash_Host_Class_Object
        ASPX_Include_Const.Flash_InitIncludeFiles()

        ASPX_Include_ConnSiteData = New _Include_ConnSiteData
        ASPX_Include_ConnSiteData.Flash_Host_Class_Object = Flash_Host_Class_Object
        ASPX_Include_ConnSiteData.Flash_InitIncludeFiles()

        ASPX_System_CheckAdmin = New _System_CheckAdmin
        ASPX_System_CheckAdmin.Flash_Host_Class_Object = Flash_Host_Class_Object
        ASPX_System_CheckAdmin.Flash_InitIncludeFiles()

    End Sub

    ''' <summary>
    ''' Releases the helpers in the same order they were built. Afterwards every forwarding
    ''' property, function and Query would hit a Nothing field and throw a NullReferenceException,
    ''' so nothing may use them after this call.
    ''' </summary>
    Sub Flash_UnloadIncludeFiles()
        ASPX_Include_Const.Flash_UnloadIncludeFiles()
        ASPX_Include_Const = Nothing

        ASPX_Include_ConnSiteData.Flash_UnloadIncludeFiles()
        ASPX_Include_ConnSiteData = Nothing

        ASPX_System_CheckAdmin.Flash_UnloadIncludeFiles()
        ASPX_System_CheckAdmin = Nothing

    End Sub

    ''' <summary>
    ''' The order matters: the host must be set before the helpers copy it, and the helpers must
    ''' exist before Flash_Page_Init, because it calls into them straight away.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Flash_Host_Class_Object = Me
        Flash_InitIncludeFiles()
        Call Flash_Page_Init()
    End Sub

    Public Shared ReadOnly Property BASE_64_CHARACTERS
        Get
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' Conn and ConnStr read and write the connection helper's own members; the properties from
    ''' SiteTitle onward go one level deeper, into its ASPX_Include_Function.
    ''' </summary>
    Public Property Conn
        Get
            Return ASPX_Include_ConnSiteData.Conn
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.Conn = value
        End Set
    End Property

    Public Property ConnStr
        Get
            Return ASPX_Include_ConnSiteData.ConnStr
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ConnStr = value
        End Set
    End Property

    ''' <summary>
    ''' Getter and setter share one helper field, so a value set through the page is exactly what
    ''' the helper code later reads.
    ''' </summary>
    Public Property SiteTitle
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle = value
        End Set
    End Property

    Public Property SiteUrl
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl = value
        End Set
    End Property

    Public Property ComName
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName = value
        End Set
    End Property

    Public Property Address
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Address
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Address = value
        End Set
    End Property

    Public Property ZipCode
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode = value
        End Set
    End Property

    Public Property Telephone
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone = value
        End Set
    End Property

    Public Property Fax
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax = value
        End Set
    End Property

    Public Property Email
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Email
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Email = value
        End Set
    End Property

    Public Property Keywords
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords = value
        End Set
    End Property

    Public Property Descriptions
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions = value
        End Set
    End Property

    Public Property IcpNumber
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber = value
        End Set
    End Property

    Public Property SiteDetail
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail = value
        End Set
    End Property

    Public Property SiteJs
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs = value
        End Set
    End Property

    Public Property FlashMusic
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic = value
        End Set
    End Property

    Public Property FlashSlideShow
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow = value
        End Set
    End Property

    Public Property FlashLogo
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo = value
        End Set
    End Property

    Public Property FlashVideoMain
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain = value
        End Set
    End Property

    Public Property textBgColor
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor = value
        End Set
    End Property

    Public Property menuOverColor
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor = value
        End Set
    End Property

    Public Property menuOutColor
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor = value
        End Set
    End Property

    Public Property btnOverColor
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor = value
        End Set
    End Property

    Public Property btnOutColor
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor = value
        End Set
    End Property

    Public Property menuBgColor
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor = value
        End Set
    End Property

    Public Property menuMainOverColor
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor = value
        End Set
    End Property

    Public Property menuMainOutColor
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor = value
        End Set
    End Property

    Public Property htmlBgColor
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor = value
        End Set
    End Property

    Public Property Copyright
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright = value
        End Set
    End Property

    ''' <summary>
    ''' Reaches two levels down, into the Base64 helper held by the function helper, as do the
    ''' Base64 and string conversion functions further below.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property


    Public Sub SiteInfo()
        ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteInfo()
    End Sub

    ''' <summary>
    ''' The ByRef parameter is passed straight on, so if the callee also takes it by reference, a
    ''' change it makes reaches the caller's variable.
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
    ''' Unlike the neighbouring wrappers, this one goes to the admin-check helper rather than to the
    ''' function helper.
    ''' </summary>
    Public Function ReplaceBadChar(ByRef strChar)
        ReplaceBadChar = ASPX_System_CheckAdmin.ReplaceBadChar(strChar)
    End Function

    '视频: 无 Result 时为表单(有 ID 为修改, 否则添加; 分类在 SelectSort 中选); Result=Save 保存(须有标题和分类); Result=Del 删除
    Public Sub Flash_Page_Init()
        Dim rs
        ' Both helpers run their page init before the request is read, so anything they do happens
        ' ahead of saving, deleting or rendering.
        ASPX_Include_Const.Flash_Page_Init()
        ASPX_System_CheckAdmin.Flash_Page_Init()
        ' Appending an empty string turns a missing value into a String, so Select Case always
        ' compares strings.
        Result = Request("Result") & ""
        ' Val reads leading digits: ID=12 gives 12, ID=7x gives 7 and ID=abc or no ID gives 0.
        ID = Val(Request("ID") & "")
        Select Case Result
            Case "Save"
                ' Trim strips surrounding spaces, so a title of only spaces arrives as an empty
                ' string.
                VideoName = Trim(Request.Form("VideoName") & "")
                SortID = Val(Request.Form("SortID") & "")
                ' ItemSortPath receives the title, a message, the sort table name and the chosen
                ' SortID; whatever it returns is stored as the row's SortPath column.
                SortPath = ASPX_System_CheckAdmin.ItemSortPath(VideoName, "Enter the video title.", "SytaVex_VideoSort", SortID)
                VideoImage = Request.Form("VideoImage") & "" : VideoUrl = Request.Form("VideoUrl") & "" : ShortReadme = Request.Form("ShortReadme") & ""
                ' Width and height go through Val, so a blank or non-numeric entry is saved as 0.
                FlashVideo = Request.Form("FlashVideo") & "" : FlashWidth = Val(Request.Form("FlashWidth") & "") : FlashHeight = Val(Request.Form("FlashHeight") & "")
                FlashDisplay = Val(Request.Form("FlashDisplay") & "") : VideoType = Request.Form("VideoType") & "" : VideoContent = Request.Form("VideoContent") & ""
                ' With ID 0 a new row is inserted and Now() supplies AddTime; the 13 placeholders
                ' match the 13 values in order.
                If ID = 0 Then
                    Query("insert into SytaVex_Video (VideoName,SortID,SortPath,VideoImage,VideoUrl,ShortReadme,FlashVideo,FlashWidth,FlashHeight,FlashDisplay,VideoType,VideoContent,AddTime) values (?,?,?,?,?,?,?,?,?,?,?,?,?)", VideoName, SortID, SortPath, VideoImage, VideoUrl, ShortReadme, FlashVideo, FlashWidth, FlashHeight, FlashDisplay, VideoType, VideoContent, Now())
                Else
                    ' AddTime is not in the set list, so an edited row keeps its original add
                    ' time; ID comes last to fill the where placeholder.
                    Query("update SytaVex_Video set VideoName=?,SortID=?,SortPath=?,VideoImage=?,VideoUrl=?,ShortReadme=?,FlashVideo=?,FlashWidth=?,FlashHeight=?,FlashDisplay=?,VideoType=?,VideoContent=? where ID=?", VideoName, SortID, SortPath, VideoImage, VideoUrl, ShortReadme, FlashVideo, FlashWidth, FlashHeight, FlashDisplay, VideoType, VideoContent, ID)
                End If
                ' The helpers are released before the message call, which uses a fresh _Function
                ' instance rather than the helper chain.
                Flash_UnloadIncludeFiles()
                Call New Sytavex.Web._Function().ReturnMsgBox("Saved.", "/System/VideoList.aspx")
            Case "Del"
                ' Deletes by the ID taken from the request, with the video list as the page to
                ' return to.
                Query("delete from SytaVex_Video where ID=?", ID)
                Flash_UnloadIncludeFiles()
                Call New Sytavex.Web._Function().ReturnMsgBox("Deleted.", "/System/VideoList.aspx")
        End Select
        ' The row is loaded only in edit mode; the left join keeps the video even if no sort row
        ' matches, and SortName then has no matching value.
        If ID <> 0 Then
            ' FoundOrBack is given the query result, a not-found message and the list URL, and
            ' what it returns is used as the record to read.
            rs = ASPX_System_CheckAdmin.FoundOrBack(Query("select n.*,s.SortName from SytaVex_Video n left join SytaVex_VideoSort s on n.SortID=s.ID where n.ID=?", ID), "There is no such video.", "/System/VideoList.aspx")
            ' These assignments replace any values read on Save with what is stored in the
            ' database for this ID.
            VideoName = rs("VideoName") : SortID = rs("SortID") : SortName = rs("SortName") : AddTime = rs("AddTime") : VideoImage = rs("VideoImage")
            VideoUrl = rs("VideoUrl") : ShortReadme = rs("ShortReadme") : FlashVideo = rs("FlashVideo") : FlashWidth = rs("FlashWidth") : FlashHeight = rs("FlashHeight")
            FlashDisplay = rs("FlashDisplay") : VideoType = rs("VideoType") : VideoContent = rs("VideoContent")
            ' Closed once every column has been copied into the page fields, before any output is
            ' written.
            rs.Close()
        End If
        ' The heading is picked from ID: 0 gives Add a video and anything else gives Edit a video.
        Response.Write("<html><head>" & _Include_Const.Charsetutf8 & "<title>Videos</title></head><body><h3>" & IIf(ID = 0, "Add a video", "Edit a video") & "</h3>")
        ' The action carries Result=Save and the current ID, so posting an edited row updates that
        ' row instead of inserting a new one; the browser decodes &amp; to & in the attribute.
        Response.Write("<form method=""post"" action=""/System/VideoEdit.aspx?Result=Save&amp;ID=" & ID & """>")
        Response.Write("<p>Title: <input type=""text"" name=""VideoName"" size=""60"" value=""" & Server.HtmlEncode(VideoName & "") & """ /></p>")
        ' The visible sort name box has no name attribute and is never posted; only the hidden
        ' SortID reaches Save. The onclick opens the picker in a 400 by 500 window and returns
        ' false, which stops the link from also opening in the normal way.
        Response.Write("<p>Sort: <input type=""hidden"" name=""SortID"" id=""SortID"" value=""" & SortID & """ /><input type=""text"" id=""SortName"" readonly=""readonly"" value=""" & Server.HtmlEncode(SortName & "") & """ /> <a href=""/System/SelectSort.aspx?Datafrom=Video"" target=""_blank"" onclick=""window.open(this.href,'pick','width=400,height=500');return false;"">Pick a sort</a></p>")
        ' Text values are HTML-encoded before being placed in attributes, so quotes or angle
        ' brackets in stored data cannot end the value early.
        Response.Write("<p>Picture: <input type=""text"" name=""VideoImage"" value=""" & Server.HtmlEncode(VideoImage & "") & """ /> Address: <input type=""text"" name=""VideoUrl"" value=""" & Server.HtmlEncode(VideoUrl & "") & """ /> Type: <input type=""text"" name=""VideoType"" size=""8"" value=""" & Server.HtmlEncode(VideoType & "") & """ /></p>")
        Response.Write("<p>Summary: <textarea name=""ShortReadme"" rows=""3"" cols=""60"">" & Server.HtmlEncode(ShortReadme & "") & "</textarea></p>")
        Response.Write("<p>Text: <textarea name=""VideoContent"" rows=""8"" cols=""60"">" & Server.HtmlEncode(VideoContent & "") & "</textarea></p>")
        ' Yes is marked selected when Val of FlashDisplay is nonzero, for example 1 or 2; with 0
        ' or a blank value no option is marked, so the first option, No, is shown.
        Response.Write("<p>Video file: <input type=""text"" name=""FlashVideo"" value=""" & Server.HtmlEncode(FlashVideo & "") & """ /> Width: <input type=""text"" name=""FlashWidth"" size=""5"" value=""" & FlashWidth & """ /> Height: <input type=""text"" name=""FlashHeight"" size=""5"" value=""" & FlashHeight & """ /> Shown in the movie: <select name=""FlashDisplay""><option value=""0"">No</option><option value=""1""" & IIf(Val(FlashDisplay & "") <> 0, " selected=""selected""", "") & ">Yes</option></select></p>")
        ' The add time line appears only in edit mode, because only a loaded row has an AddTime.
        Response.Write("<p><input type=""submit"" value=""Save"" /></p></form>" & IIf(ID = 0, "", "<p>Added " & AddTime & "</p>") & "</body></html>")
        ' Releases the helpers at the end of the form path, in the same way as the Save and Del
        ' paths do before their message.
        Flash_UnloadIncludeFiles()
    End Sub
    '执行带参数的 SQL(? 依次取 Values), 返回记录集
    Private Function Query(ByVal Text, ByVal ParamArray Values())
        ' The ParamArray reaches the connection helper as one array, so Query(sql, ID) passes a
        ' one-element array and the insert passes thirteen values.
        Query = ASPX_Include_ConnSiteData.Query(Text, Values)
    End Function

End Class
