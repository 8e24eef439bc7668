' Serves XML data to the animation front end: Page_Load points Flash_Host_Class_Object at this
' page, creates the include objects, then runs Flash_Page_Init. Flash_Page_Init writes one site
' root carrying site-wide attributes, followed by the sections the Type parameter selects.
' Navigation, rotation and the four content sections come from database rows through Rows; Items
' writes the content sections. Music and slides come from delimited settings strings. Most public
' properties and functions only forward to the include objects, so they work only after
' Flash_InitIncludeFiles and before Flash_UnloadIncludeFiles, which Flash_Page_Init calls as its
' last step.
Option Strict Off
Option Explicit On

Imports System.Web
Imports Microsoft.VisualBasic
Imports System.Data.OleDb
Partial Public Class _GoXML
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Holds the page itself once Page_Load runs. Flash_InitIncludeFiles hands this value to both
    ''' include objects, so it must be set before that call.
    ''' </summary>
    Public Flash_Host_Class_Object

    ''' <summary>
    ''' Numeric ID from the query string, parsed with Val. A missing or non-numeric value gives 0.
    ''' Only a value above 0 makes Rows filter by ID.
    ''' </summary>
    Public sID
    Public tempType
    ''' <summary>
    ''' Lower-cased Type from the request. Empty selects every section; otherwise only the section
    ''' whose test matches ("nav", "rotation", "music", "slide", "news", "about", "image", "video")
    ''' is written.
    ''' </summary>
    Public sType
    ''' <summary>
    ''' One recordset field is shared by the navigation loop, the rotation loop and Items. Each
    ''' section opens, reads and closes it before the next section reassigns it.
    ''' </summary>
    Public rs
    Public sql
    Public tempDomain
    Public i
    Public tempFlash
    Public tempFlashText
    Public tempFlashUrl
    Public openMode
    Public deepLink
    Public typeID
    Public bgURL
    Public FlashMould
    Public fileURL
    Public TotalSQL
    Public tempSlide
    Public tempSlideText
    Public tempSlideUrl
    Public tempSlideDes
    Public tempSQL
    Public tempID
    Public tempVideoUrl
    Public tempVideoType
    Public tempShortReadme
    Public tempTarget
    Public tempContent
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
    Public ASPX_Include_Const As _Include_Const
    Public ASPX_Include_ConnSiteData As _Include_ConnSiteData

    ''' <summary>
    ''' Creates the two include objects, gives each the host page, then runs each one's own init.
    ''' Every forwarding member below dereferences ASPX_Include_ConnSiteData, so none of them may be
    ''' used before this runs.
    ''' </summary>
    Public Sub Flash_InitIncludeFiles()

        ASPX_Include_Const = New _Include_Const

        ASPX_Include_Const.Flash_Host_Class_Object = Flash_Host_Class_Object

        ASPX_Include_Const.Flash_InitIncludeFiles()

        ASPX_Include_ConnSiteData = New _Include_ConnSiteData

        ASPX_Include_ConnSiteData.Flash_Host_Class_Object = Flash_Host_Class_Object

        ASPX_Include_ConnSiteData.Flash_InitIncludeFiles()

    End Sub

    ''' <summary>
    ''' Unloads each include object and drops its reference. After this, any forwarding property or
    ''' function throws, so Flash_Page_Init calls it only once all output is written.
    ''' </summary>
    Public Sub Flash_UnloadIncludeFiles()

        ASPX_Include_Const.Flash_UnloadIncludeFiles()

        ASPX_Include_Const = Nothing

        ASPX_Include_ConnSiteData.Flash_UnloadIncludeFiles()

        ASPX_Include_ConnSiteData = Nothing

    End Sub

    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        ' Must come before Flash_InitIncludeFiles, which copies this value into the include
        ' objects.
        Flash_Host_Class_Object = Me
        Flash_InitIncludeFiles()
        Me.Flash_Page_Init()

    End Sub

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Fixed shared string that does not depend on the instance. It is separate from
    ''' sBASE_64_CHARACTERS below, which reads the Base64 include's own value.
    ''' </summary>
    Public Shared ReadOnly Property BASE_64_CHARACTERS()
        Get
            Return "9GrugcsS8jDPsQUqdI174P1RuS2yF8hIrlD6ymdGCFGA2mOfc9kvpe/dVui2DWEVJqGmmM2v6kW+0fjUhlQHCl0sGtqfXEmeiCcNbfgqIqpsZhRFSDUpjhAet/6kJVPAYbLb7igGVeGyjSztaWfhrQegPGREpFIdCy0smE1ivJOh54JgoX8iwhCjMoqhG8N0NKaoDHrlnnTot3+SnqRH86vPZ6QtO+wTa9YETfGwJwJV9sXTA8NqMI412p0b7rMFS1xuQwh5Du3CDMvQmmTidHWnLrQ5y5VLeaxjrqw7LY9ZHsQuF0mrvzHfhjx0eT0qMF0Tz+uXH6qhk0VWJswipaODNK9ogE6fuLeljd4HqKHtlSbypA2wF3L0sHiCkELwBxLvl25AIsVd3pIdMdz29NST59MnhBse4Qd5N1bRElIbOL8meuWtuU3Lj6V0iTKek/y51tkuzw2aWdm2dNE6hc1zDfZJeSzaGSxNEYwDQXr6HQQJ6KSAq5aZLv4siQtc5CQ/yRBDRusV+G8sy7nv4fxGDcTBSJ6PnNJ4vluqWIaJkr0XIveJ9SurhbwBBws75XY"
        End Get
    End Property
    ''' <summary>
    ''' Connection held by the site data include. Rows assigns it as the ActiveConnection of each
    ''' command it builds.
    ''' </summary>
    Public Property Conn() As Object
        Get
            Return ASPX_Include_ConnSiteData.Conn
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.Conn = value
        End Set
    End Property

    Public Property ConnStr() As Object
        Get
            Return ASPX_Include_ConnSiteData.ConnStr
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ConnStr = value
        End Set
    End Property

    Public Property SiteTitle() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle = value
        End Set
    End Property

    Public Property SiteUrl() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl = value
        End Set
    End Property

    Public Property ComName() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName = value
        End Set
    End Property

    Public Property Address() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Address
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Address = value
        End Set
    End Property

    Public Property ZipCode() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode = value
        End Set
    End Property

    Public Property Telephone() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone = value
        End Set
    End Property

    Public Property Fax() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax = value
        End Set
    End Property

    Public Property Email() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Email
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Email = value
        End Set
    End Property

    Public Property Keywords() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords = value
        End Set
    End Property

    Public Property Descriptions() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions = value
        End Set
    End Property

    Public Property IcpNumber() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber = value
        End Set
    End Property

    Public Property SiteDetail() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail = value
        End Set
    End Property

    Public Property SiteJs() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs = value
        End Set
    End Property

    Public Property FlashMusic() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic = value
        End Set
    End Property

    Public Property FlashSlideShow() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow = value
        End Set
    End Property

    Public Property FlashLogo() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo = value
        End Set
    End Property

    Public Property FlashVideoMain() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain = value
        End Set
    End Property

    Public Property textBgColor() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor = value
        End Set
    End Property

    Public Property menuOverColor() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor = value
        End Set
    End Property

    Public Property menuOutColor() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor = value
        End Set
    End Property

    Public Property btnOverColor() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor = value
        End Set
    End Property

    Public Property btnOutColor() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor = value
        End Set
    End Property

    Public Property menuBgColor() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor = value
        End Set
    End Property

    Public Property menuMainOverColor() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor = value
        End Set
    End Property

    Public Property menuMainOutColor() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor = value
        End Set
    End Property

    Public Property htmlBgColor() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor = value
        End Set
    End Property

    Public Property Copyright() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright = value
        End Set
    End Property

    Public Property sBASE_64_CHARACTERS() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS
        End Get
        Set(value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property

    Public Sub SiteInfo()
        ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteInfo()
    End Sub

    ''' <summary>
    ''' These helpers return the include object's result unchanged. ByRef parameters pass the
    ''' caller's variable on to the callee.
    ''' </summary>
    Public Function CheckBadChar(ByRef strChar)
        Return ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckBadChar(strChar)
    End Function

    Public Function ReplaceBadChar(ByRef strChar)
        Return ASPX_Include_ConnSiteData.ASPX_Include_Function.ReplaceBadChar(strChar)
    End Function

    ''' <summary>
    ''' Flash_Page_Init writes this result as the domain attribute of the site element.
    ''' </summary>
    Public Function CheckFlashDomain()
        Return ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFlashDomain()
    End Function

    Public Function CheckFile(ByRef FilePath)
        Return ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFile(FilePath)
    End Function

    Public Function ReadText(ByRef Fileurl, ByRef Charset)
        Return ASPX_Include_ConnSiteData.ASPX_Include_Function.ReadText(Fileurl, Charset)
    End Function

    Public Function Base64Encode(asContents)
        Return ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Encode(asContents)
    End Function

    Public Function Base64Decode(asContents)
        Return ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Decode(asContents)
    End Function

    Public Function strUnicodeLen(asContents)
        Return ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicodeLen(asContents)
    End Function

    Public Function strUnicode2Ansi(asContents)
        Return ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicode2Ansi(asContents)
    End Function

    Public Function strAnsi2Unicode(ByRef asContents)
        Return ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strAnsi2Unicode(asContents)
    End Function

    '动画读取的 XML 数据: 网站设置(标题、标志、颜色与域名授权), 及导航、轮换、背景音乐、幻灯片、新闻、公司介绍、图片、
    '视频, 各按管理员排定的顺序(Sequence, 其次 ID; 轮换按 ID; 音乐与幻灯片按设置中的先后); Type 只取其中一类, ID 只取
    '该类中的一项
    Public Sub Flash_Page_Init()
        Dim xml
        ' Appending "" turns a missing parameter into an empty string before LCase.
        sType = LCase(Request("Type") & "")
        ' Val("12") gives 12, while Val("abc") and Val("") give 0. Zero or negative values leave
        ' every query unfiltered. The music and slide sections never read this value.
        sID = Val(Request("ID") & "")
        tempDomain = CheckFlashDomain()
        ' Runs before any site attribute is written, so the properties read below come after
        ' whatever it sets.
        SiteInfo()
        ' Set before the writer produces any output on Response.Output.
        Response.ContentType = "text/xml"
        ' Late-bound XmlWriter over the response's text writer. The writer escapes attribute
        ' values and element text itself.
        xml = System.Xml.XmlWriter.Create(Response.Output)
        xml.WriteStartElement("site")
        xml.WriteAttributeString("title", SiteTitle & "")
        xml.WriteAttributeString("url", SiteUrl & "")
        xml.WriteAttributeString("logo", FlashLogo & "")
        xml.WriteAttributeString("video", FlashVideoMain & "")
        xml.WriteAttributeString("copyright", Copyright & "")
        xml.WriteAttributeString("domain", tempDomain & "")
        ' With an empty Type every section is written, in the order of these blocks.
        If sType = "" Or sType = "nav" Then
            ' With ID 12 the command text becomes "select * from SytaVex_FlashNav where ID=? order
            ' by Sequence,ID".
            rs = Rows("select * from SytaVex_FlashNav", "Sequence,ID")
            xml.WriteStartElement("navigation")
            Do While Not rs.EOF
                FlashMould = rs("FlashMould") & ""
                typeID = rs("SortID") & ""
                ' Only the exact, case-sensitive mould "Link" opens in a new window. Any other
                ' value, including empty, gives "_self".
                openMode = IIf(FlashMould = "Link", "_blank", "_self")
                ' Falls back to NavName when NavOtherName is empty.
                deepLink = IIf(rs("NavOtherName") & "" = "", rs("NavName") & "", rs("NavOtherName") & "")
                bgURL = rs("NavImage") & ""
                xml.WriteStartElement("item")
                xml.WriteAttributeString("id", rs("ID") & "")
                xml.WriteAttributeString("parent", rs("ParentID") & "")
                xml.WriteAttributeString("name", rs("NavName") & "")
                xml.WriteAttributeString("url", rs("NavUrl") & "")
                xml.WriteAttributeString("openMode", openMode)
                xml.WriteAttributeString("deepLink", deepLink)
                xml.WriteAttributeString("typeID", typeID)
                xml.WriteAttributeString("FlashMould", FlashMould)
                xml.WriteAttributeString("bgURL", bgURL)
                xml.WriteEndElement()
                ' Advancing here is what eventually reaches EOF. Without it the loop never ends.
                rs.MoveNext()
            Loop
            ' Closed before the next section reassigns rs.
            rs.Close()
            ' Closes navigation only; the site root stays open until all sections are written.
            xml.WriteEndElement()
        End If
        If sType = "" Or sType = "rotation" Then
            rs = Rows("select * from SytaVex_Rotation", "ID")
            xml.WriteStartElement("rotation")
            Do While Not rs.EOF
                tempFlash = rs("FlashType") & ""
                ' For FlashType "Image", FlashText holds a picture address: it goes to url and
                ' text is left empty. For any other type it stays as text and url is empty.
                tempFlashText = IIf(tempFlash = "Image", "", rs("FlashText") & "")
                tempFlashUrl = IIf(tempFlash = "Image", rs("FlashText") & "", "")
                xml.WriteStartElement("item")
                xml.WriteAttributeString("id", rs("ID") & "")
                xml.WriteAttributeString("type", tempFlash)
                xml.WriteAttributeString("text", tempFlashText)
                xml.WriteAttributeString("url", tempFlashUrl)
                xml.WriteEndElement()
                rs.MoveNext()
            Loop
            rs.Close()
            xml.WriteEndElement()
        End If
        If sType = "" Or sType = "music" Then
            '背景音乐存为 "名称|地址", 各条以 "$$$" 相连
            xml.WriteStartElement("music")
            ' Empty pieces, such as those from an empty setting or a trailing "$$$", are skipped
            ' by the test below.
            For Each tempFlash In Split(FlashMusic & "", "$$$")
                If tempFlash <> "" Then
                    xml.WriteStartElement("item")
                    ' Appending "|" guarantees that index 1 exists. "Song" becomes "Song|", giving
                    ' text "Song" and an empty url. "Song|a.mp3" gives url "a.mp3". Pieces beyond
                    ' the second are ignored.
                    xml.WriteAttributeString("text", Split(tempFlash & "|", "|")(0))
                    xml.WriteAttributeString("url", Split(tempFlash & "|", "|")(1))
                    xml.WriteEndElement()
                End If
            Next
            xml.WriteEndElement()
        End If
        If sType = "" Or sType = "slide" Then
            '幻灯片存为 "文字|地址|说明", 各条以 "$$$" 相连
            xml.WriteStartElement("slides")
            For Each tempSlide In Split(FlashSlideShow & "", "$$$")
                If tempSlide <> "" Then
                    ' Appending "||" guarantees that indexes 1 and 2 exist. "Pic|b.jpg" gives text
                    ' "Pic", url "b.jpg" and an empty description.
                    tempSlideText = Split(tempSlide & "||", "|")(0)
                    tempSlideUrl = Split(tempSlide & "||", "|")(1)
                    tempSlideDes = Split(tempSlide & "||", "|")(2)
                    xml.WriteStartElement("item")
                    xml.WriteAttributeString("text", tempSlideText)
                    xml.WriteAttributeString("url", tempSlideUrl)
                    xml.WriteAttributeString("description", tempSlideDes)
                    xml.WriteEndElement()
                End If
            Next
            xml.WriteEndElement()
        End If
        If sType = "" Or sType = "news" Then
            ' The column list decides which extra attributes Items adds. FlashBrowse is also what
            ' Items reads to choose the news target.
            tempSQL = "select ID,SortID,NewsName,ShortReadme,Content,FlashImageS,FlashImageB,FlashUrl,FlashBrowse from SytaVex_News"
            ' Title comes from NewsName, image from FlashImageB and url from FlashUrl.
            Items(xml, "news", tempSQL, "NewsName", "FlashImageB", "FlashUrl")
        End If
        If sType = "" Or sType = "about" Then
            tempSQL = "select ID,AboutName,ShortReadme,Content,AboutImage,ParentID from SytaVex_About"
            ' An empty urlField makes Items leave out the url attribute for this section.
            Items(xml, "about", tempSQL, "AboutName", "AboutImage", "")
        End If
        If sType = "" Or sType = "image" Then
            tempSQL = "select ID,SortID,ImageName,ShortReadme,Content,FlashImageS,FlashImageB,FlashImgWidth,FlashImgHeight from SytaVex_Image"
            Items(xml, "images", tempSQL, "ImageName", "FlashImageB", "")
        End If
        If sType = "" Or sType = "video" Then
            ' VideoContent is aliased to Content because Items reads the element text from a
            ' column named Content, and that name is also on its exclusion list.
            tempSQL = "select ID,SortID,VideoName,ShortReadme,VideoContent as Content,VideoImage,VideoUrl,VideoType,FlashWidth,FlashHeight from SytaVex_Video"
            Items(xml, "videos", tempSQL, "VideoName", "VideoImage", "VideoUrl")
        End If
        ' Closes the site root. Closing the writer then flushes it to the response before the
        ' include objects are released.
        xml.WriteEndElement()
        xml.Close()
        Flash_UnloadIncludeFiles()
    End Sub

    '执行 sqlText (有 ID 时只取该项), 按 orderBy 排序
    Private Function Rows(sqlText, orderBy)
        Dim cmd
        ' ADO Command, so that the ID reaches the query as a bound parameter rather than as text.
        cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        ' The where clause must come before order by. orderBy is appended exactly as given.
        cmd.CommandText = sqlText & IIf(sID > 0, " where ID=?", "") & " order by " & orderBy
        ' 3 and 1 are the ADO codes for adInteger and adParamInput. The value binds to the "?" by
        ' position, and the parameter is added only when the clause is present.
        If sID > 0 Then cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 0, sID))
        ' Returns the open recordset. The caller reads it to EOF and closes it.
        Rows = cmd.Execute()
    End Function

    '一类内容: 每项一个 item (编号、标题、图片、链接、打开方式、简介及其余各列), 内容为元素文本
    Private Sub Items(xml, section, sqlText, titleField, imageField, urlField)
        Dim n
        ' Every content section is ordered by Sequence, then ID.
        rs = Rows(sqlText, "Sequence,ID")
        xml.WriteStartElement(section)
        Do While Not rs.EOF
            tempID = rs("ID")
            fileURL = rs(imageField) & ""
            tempShortReadme = rs("ShortReadme") & ""
            tempContent = rs("Content") & ""
            tempTarget = "_self"
            ' Only the news query selects FlashBrowse, so the outer test keeps other sections from
            ' reading it. Any nonzero number, such as "1", gives "_blank"; an empty or non-numeric
            ' value gives Val 0 and keeps "_self".
            If section = "news" Then If Val(rs("FlashBrowse") & "") <> 0 Then tempTarget = "_blank"
            xml.WriteStartElement("item")
            xml.WriteAttributeString("id", tempID & "")
            xml.WriteAttributeString("title", rs(titleField) & "")
            xml.WriteAttributeString("image", fileURL)
            ' The url attribute is written only when the caller names a url column.
            If urlField <> "" Then xml.WriteAttributeString("url", rs(urlField) & "")
            xml.WriteAttributeString("target", tempTarget)
            xml.WriteAttributeString("readme", tempShortReadme)
            ' Every remaining column becomes an attribute named after it. Changing a query's
            ' column list therefore changes the attributes this writes.
            For n = 0 To rs.Fields.Count - 1
                ' Checks the column name against a pipe-delimited list of the columns already
                ' written. The delimiters prevent partial matches, so "Content" never matches
                ' inside "VideoContent". CompareMethod.Text ignores case. For news, SortID,
                ' FlashImageS and FlashBrowse pass the check and become attributes. For about,
                ' ParentID does.
                If InStr(1, "|ID|Content|ShortReadme|" & titleField & "|" & imageField & "|" & urlField & "|", "|" & rs.Fields(n).Name & "|", CompareMethod.Text) = 0 Then xml.WriteAttributeString(rs.Fields(n).Name, rs(n) & "")
            Next
            ' Written after all attributes, because writing text closes the start tag and no
            ' attribute can follow.
            xml.WriteString(tempContent)
            xml.WriteEndElement()
            rs.MoveNext()
        Loop
        ' Closed before the caller moves on, since the next section reassigns rs through Rows.
        rs.Close()
        xml.WriteEndElement()
    End Sub

End Class
