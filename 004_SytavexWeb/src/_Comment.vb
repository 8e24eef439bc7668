' Renders a comment page for one article or product, chosen from the query string, and all of its
' work runs from Page_Load. Page_Load makes the page its own host, creates three helper modules
' that each get that host, and then runs Sytavex_Net_Page_Init. Page_Init looks up the item's
' title and catalog folder, writes a linked heading, lists the item's visible comments in ID
' order, and ends with a form that posts back with the same SID and PostID. Nearly every other
' member forwards to one of the helper modules or to an object nested in them, so it works only
' while those modules exist.
Partial Public Class _Comment
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Page_Load sets this to Me, and Sytavex_Net_InitIncludeFiles copies it into each module
    ''' before calling that module's own init.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object As Object
    ''' <summary>
    ''' All late-bound Object fields. Page_Init uses SID, PostID, tablename, rs, Title, FNPath and
    ''' Recorderi to carry request values, the open recordset and the comment counter across its
    ''' steps.
    ''' </summary>
    Public SID, PostID, rs, sql, tablename, Title, IsComment, FNPath, iii, Recorderi, UserName, IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig, DataBaseName, ExtName, SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword As Object
    ''' <summary>
    ''' Text labels held as late-bound Objects. Page_Init writes LangNothing, LangUserName,
    ''' LangContent and LangSubmit into the HTML as they are, without HTML encoding.
    ''' </summary>
    Public SytavexLanguage, LangSkinResult, LangSkinMessage, LangRunSubErr, LangBarMessage, LangSource, LangAuthor, LangPreNextNo, LangInfoPre, LangInfoNext, LangProPre, LangProNext, LangNothing, LangUserName, LangPassword, LangMemberReg, LangSearchHigh, LangSearchLow, LangSearchNumber, LangSelectDefault, LangSelectClass, LangSearchInfo, LangSearchPro, LangSInfoDefault, LangSProDefault, LangSearchErr, LangSearchAdv, LangSAdvIntro, LangSystemErr, LangSystemMsg, LangTrueName, LangGender, LangBirthday, LangIDNum, LangMarry, LangMarryNo, LangMarryYes, LangHeight, LangHeightUnit, LangLocation, LangWorkYear, LangEnLevel, LangNormal, LangGood, LangVeryGood, LangEnClass, LangEnClassRem, LangLanguage, LangPCLevel, LangEduLevel, LangEdu1, LangEdu2, LangEdu3, LangEdu4, LangEdu5, LangEdu6, LangEduIntro, LangWorkIntro, LangSpecial, LangJobFunction, LangSalary, LangSalaryRem, LangAvaliDay, LangAvaliDay1, LangAvaliDay2, LangAvaliDay3, LangAvaliDay4, LangAvaliDay5, LangAvaliDay6, LangSelfIntro, LangMale, LangFemale, LangAge, LangMobile, LangTel, LangEmail, LangQQ, LangMSN, LangIndustry, LangPosition, LangCompany, LangAddress, LangPostCode, LangHttp, LangTitle, LangContent, LangIsMasterShow, LangYes, LangNo, LangReset, LangSubmit, LangVoteSubmit, LangVoteView, LangVoteViewBtn, LangCodeID, LangPrice, LangMPrice, LangDetail, LangOrder, LangSPrice, LangRMB, LangPageFirst, LangPagePrev, LangPageNext, LangPageLast, LangPageTotal, LangPageUnit, LangPageCount, LangJobSalary, LangJobDetail, LangJobName, LangJobNum, LangJobZone, LangJobEnd, LangJobStart, LangJobManage, LangApplyName, LangApply, LangdownNum, LangdownFile, LangProCode, LangClickSelect, LangNavHome, LangMailSubmit, LangMailCancel, LangMailValue, LangVCodeName, LangVCode, LangVCodeTitle, LangFeedProName, LangFeedProNum, LangFeedBoxMsg As Object
    ''' <summary>
    ''' These three module references are Nothing before Sytavex_Net_InitIncludeFiles and again after
    ''' Sytavex_Net_UnloadIncludeFiles. Every forwarding member below throws a NullReferenceException
    ''' if it is used outside that window.
    ''' </summary>
    Public ASPX_Conn As _Conn  
    Public ASPX_Function As _Function 
    Public ASPX_Inc_ConfigSetting As _Inc_ConfigSetting 



    ''' <summary>
    ''' The modules are built in a fixed sequence: ASPX_Conn, then ASPX_Function, then
    ''' ASPX_Inc_ConfigSetting. Each one receives the host reference before its own init runs, so
    ''' during that init it can already reach back to this page.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()
        ASPX_Conn = New _Conn 
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ASPX_Function = New _Function 
        ASPX_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Function.Sytavex_Net_InitIncludeFiles()
        ASPX_Inc_ConfigSetting = New _Inc_ConfigSetting 
        ASPX_Inc_ConfigSetting.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Inc_ConfigSetting.Sytavex_Net_InitIncludeFiles()
    End Sub

    ''' <summary>
    ''' Each module's own unload runs before its reference is cleared. Calling this before
    ''' Sytavex_Net_InitIncludeFiles, or twice, dereferences Nothing and throws on the first line.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ' Modules are released in the same sequence they were created, and each one is cleared
        ' right after its own unload call.
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Function = Nothing
        ASPX_Inc_ConfigSetting.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Inc_ConfigSetting = Nothing
    End Sub


        

    '评论: SID 为种类(1 文章 Sytavex_Info, 2 产品 Sytavex_Product), PostID 为条目号; 显示条目标题(链到生成的页面)、已显示的评论和评论表单(提交到 CommentSave.aspx)
    Public Sub Sytavex_Net_Page_Init()
        ' The modules' Page_Init hooks run before any request value is read or any query runs.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Function.Sytavex_Net_Page_Init()
        ASPX_Inc_ConfigSetting.Sytavex_Net_Page_Init()
        ' Val keeps the leading number of the text. "2" or "2abc" gives 2, while "3", "x" or a
        ' missing value give 3, 0 or 0, so SID is always 1 or 2.
        SID = IIf(Val(Request.QueryString("SID")) = 2, 2, 1)
        ' Val turns a missing or non-numeric PostID into 0. A value such as "15abc" becomes 15.
        PostID = Val(Request.QueryString("PostID"))
        ' Only one of two fixed table names is ever concatenated into SQL. Request input reaches
        ' the queries only through the ? parameters.
        tablename = IIf(SID = 2, "Sytavex_Product", "Sytavex_Info")
        Dim cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        ' The left join keeps the item row even when no catalog row matches its ParentID. The
        ' title is then still found, with no filename to go with it.
        cmd.CommandText = "select I.Title,C.filename from " & tablename & " I left join sytavex_catalog C on I.ParentID=C.ID where I.ID=?"
        ' The ADO constants 3 and 1 mean adInteger and adParamInput, and the size is 4 bytes. The
        ' value binds to the single ? placeholder.
        cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, PostID))
        rs = cmd.Execute()
        ' When no item has this ID, the call gets LangNothing and an empty target URL. The
        ' remaining steps rely on what that call does to the response.
        If rs.EOF Then ReturnMsgBox(LangNothing, "")
        ' Appending an empty string turns the field value into a String before it is HTML-encoded.
        Title = rs("Title") & ""
        ' A "/" is added only after the catalog filename, so HtmlPath must end with its own
        ' separator. For example, HtmlPath "html/", filename "news", PostID 15 and FNExtName "htm"
        ' give "/html/news/15.htm".
        FNPath = "/" & HtmlPath & rs("filename") & "/" & PostID & "." & FNExtName
        ' The first recordset is closed before rs is reassigned to the comment query.
        rs.Close()
        ' Both the title text and the link target go through Server.HtmlEncode, so quotes or angle
        ' brackets in them cannot break the tag or the href attribute.
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>" & Server.HtmlEncode(Title) & "</title></head><body><h3><a href=""" & Server.HtmlEncode(FNPath) & """>" & Server.HtmlEncode(Title) & "</a></h3>")
        ' A fresh Command is created because the first one still holds its "id" parameter. Reusing
        ' it would leave three parameters bound to two placeholders.
        cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        ' Only rows whose IsShow is not 0 are listed. Ordering by ID makes the display numbers
        ' follow ID order.
        cmd.CommandText = "select UserName,Content,AddTime from Sytavex_Comment where SID=? and PostID=? and IsShow<>0 order by ID"
        ' ADO binds ? placeholders by position, so sid must be appended before id to match "SID=?
        ' and PostID=?".
        cmd.Parameters.Append(cmd.CreateParameter("sid", 3, 1, 4, SID))
        cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, PostID))
        rs = cmd.Execute()
        ' Recorderi serves both as the visible comment number and as the empty-list test after the
        ' loop.
        Recorderi = 0
        Do While Not rs.EOF
            Recorderi = Recorderi + 1
            ' Recorderi already counts this row, so the first comment is shown as "1. ". UserName
            ' and Content pass through htmlencode2, while AddTime is written as returned.
            Response.Write("<div class=""comment""><p>" & Recorderi & ". " & htmlencode2(rs("UserName") & "") & " " & rs("AddTime") & "</p><p>" & htmlencode2(rs("Content") & "") & "</p></div>")
            rs.MoveNext()
        Loop
        rs.Close()
        ' With no visible comments, LangNothing stands in for the list, and the form is still
        ' written below it.
        If Recorderi = 0 Then Response.Write("<p>" & LangNothing & "</p>")
        ' The target repeats the normalized numbers, not the raw query text. SID=2 and PostID=15
        ' give "CommentSave.aspx?SID=2&amp;PostID=15", and the &amp; is read by the browser as &.
        Response.Write("<form method=""post"" action=""CommentSave.aspx?SID=" & SID & "&amp;PostID=" & PostID & """><table>")
        ' The field names UserName and Content are the names the form posts under.
        Response.Write("<tr><td>" & LangUserName & "</td><td><input type=""text"" name=""UserName"" /></td></tr>")
        ' The textarea starts empty. Nothing from earlier comments is placed in it.
        Response.Write("<tr><td>" & LangContent & "</td><td><textarea name=""Content"" rows=""5"" cols=""50""></textarea></td></tr>")
        ' The submit label is LangSubmit, and this write closes the form, body and html tags
        ' opened by the earlier writes.
        Response.Write("</table><p><input type=""submit"" value=""" & LangSubmit & """ /></p></form></body></html>")
    End Sub
    ''' <summary>
    ''' The order is fixed. The host must be Me before the modules are created, and the modules must
    ''' exist before Sytavex_Net_Page_Init, whose work goes through the forwarding members below.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Sytavex_Net_Host_Class_Object = Me
        Sytavex_Net_InitIncludeFiles()
        Sytavex_Net_Page_Init()
    End Sub
 

   
    ''' <summary>
    ''' Both commands in Sytavex_Net_Page_Init take their ActiveConnection from this getter, so
    ''' reading or setting it reaches the connection held by ASPX_Conn.
    ''' </summary>
    Public Property Conn As Object 
        Get
            Return ASPX_Conn.Conn    
        End Get
        Set(ByVal Value As Object)
            ASPX_Conn.Conn=Value    
        End Set
    End Property
    ''' <summary>
    ''' Reads and writes go directly to ASPX_Conn's ConnStr member. The page keeps no copy of its
    ''' own.
    ''' </summary>
    Public Property ConnStr As Object 
        Get
            Return ASPX_Conn.ConnStr    
        End Get
        Set(ByVal Value As Object)
            ASPX_Conn.ConnStr=Value    
        End Set
    End Property
    Public Property DB As Object 
        Get
            Return ASPX_Conn.DB    
        End Get
        Set(ByVal Value As Object)
            ASPX_Conn.DB=Value    
        End Set
    End Property
    ''' <summary>
    ''' Each call is passed to ASPX_Conn, and whatever it returns is returned here. Page_Init does
    ''' not call it and closes its recordsets directly.
    ''' </summary>
    Public Function CloseConn () As Object
             Return ASPX_Conn.CloseConn()   
    End Function
    Public Function CloseRs () As Object
             Return ASPX_Conn.CloseRs()   
    End Function
    ''' <summary>
    ''' Page_Init calls this with LangNothing and an empty string when the item row is missing.
    ''' Because both parameters are ByRef, the callee can assign to the caller's variables only if
    ''' it also takes them ByRef.
    ''' </summary>
    Public Sub ReturnMsgBox (ByRef message As Object,ByRef gourl As Object) 
             ASPX_Function.ReturnMsgBox (message,gourl)
    End Sub
    Public Sub ReturnMsgBoxB2 (ByRef message As Object) 
             ASPX_Function.ReturnMsgBoxB2 (message)
    End Sub
    Public Sub ReturnMsgBoxB3 (ByRef message As Object) 
             ASPX_Function.ReturnMsgBoxB3 (message)
    End Sub
    Public Sub ReturnMsgBoxB4 (ByRef message As Object) 
             ASPX_Function.ReturnMsgBoxB4 (message)
    End Sub
    ''' <summary>
    ''' This and the next three wrappers reach one level deeper, into ASPX_Function.ASPX_Inc_MD5.
    ''' ASPX_Function must therefore exist, and so must its ASPX_Inc_MD5 member.
    ''' </summary>
    Public Sub md5_FF (ByRef a As Object,ByRef b As Object,ByRef c As Object,ByRef d As Object,ByRef x As Object,ByRef s As Object,ByRef ac As Object) 
             ASPX_Function.ASPX_Inc_MD5.md5_FF (a,b,c,d,x,s,ac)
    End Sub
    Public Sub md5_GG (ByRef a As Object,ByRef b As Object,ByRef c As Object,ByRef d As Object,ByRef x As Object,ByRef s As Object,ByRef ac As Object) 
             ASPX_Function.ASPX_Inc_MD5.md5_GG (a,b,c,d,x,s,ac)
    End Sub
    Public Sub md5_HH (ByRef a As Object,ByRef b As Object,ByRef c As Object,ByRef d As Object,ByRef x As Object,ByRef s As Object,ByRef ac As Object) 
             ASPX_Function.ASPX_Inc_MD5.md5_HH (a,b,c,d,x,s,ac)
    End Sub
    Public Sub md5_II (ByRef a As Object,ByRef b As Object,ByRef c As Object,ByRef d As Object,ByRef x As Object,ByRef s As Object,ByRef ac As Object) 
             ASPX_Function.ASPX_Inc_MD5.md5_II (a,b,c,d,x,s,ac)
    End Sub
    ''' <summary>
    ''' A set here writes to the member on the nested MD5 object. Every other path through
    ''' ASPX_Function.ASPX_Inc_MD5 then sees the new value.
    ''' </summary>
    Public Property m_lOnBits As Object 
        Get
            Return ASPX_Function.ASPX_Inc_MD5.m_lOnBits    
        End Get
        Set(ByVal Value As Object)
            ASPX_Function.ASPX_Inc_MD5.m_lOnBits=Value    
        End Set
    End Property
    ''' <summary>
    ''' Works like m_lOnBits: both get and set go to the same member on ASPX_Function.ASPX_Inc_MD5.
    ''' </summary>
    Public Property m_l2Power As Object 
        Get
            Return ASPX_Function.ASPX_Inc_MD5.m_l2Power    
        End Get
        Set(ByVal Value As Object)
            ASPX_Function.ASPX_Inc_MD5.m_l2Power=Value    
        End Set
    End Property
    ''' <summary>
    ''' Unlike the MD5 wrappers, this calls ASPX_Function directly rather than an object nested in
    ''' it.
    ''' </summary>
    Public Function SendMyMail (ByRef mailsend As Object,ByRef tomail As Object,ByRef title As Object,ByRef content As Object) As Object
             Return ASPX_Function.SendMyMail (mailsend,tomail,title,content)   
    End Function
    ''' <summary>
    ''' This and the MD5 helpers that follow forward all their ByRef arguments and return the nested
    ''' object's result unchanged.
    ''' </summary>
    Public Function LShift (ByRef lValue As Object,ByRef iShiftBits As Object) As Object
             Return ASPX_Function.ASPX_Inc_MD5.LShift (lValue,iShiftBits)   
    End Function
    Public Function RShift (ByRef lValue As Object,ByRef iShiftBits As Object) As Object
             Return ASPX_Function.ASPX_Inc_MD5.RShift (lValue,iShiftBits)   
    End Function
    Public Function RotateLeft (ByRef lValue As Object,ByRef iShiftBits As Object) As Object
             Return ASPX_Function.ASPX_Inc_MD5.RotateLeft (lValue,iShiftBits)   
    End Function
    Public Function AddUnsigned (ByRef lX As Object,ByRef lY As Object) As Object
             Return ASPX_Function.ASPX_Inc_MD5.AddUnsigned (lX,lY)   
    End Function
    Public Function md5_F (ByRef x As Object,ByRef y As Object,ByRef z As Object) As Object
             Return ASPX_Function.ASPX_Inc_MD5.md5_F (x,y,z)   
    End Function
    Public Function md5_G (ByRef x As Object,ByRef y As Object,ByRef z As Object) As Object
             Return ASPX_Function.ASPX_Inc_MD5.md5_G (x,y,z)   
    End Function
    Public Function md5_H (ByRef x As Object,ByRef y As Object,ByRef z As Object) As Object
             Return ASPX_Function.ASPX_Inc_MD5.md5_H (x,y,z)   
    End Function
    Public Function md5_I (ByRef x As Object,ByRef y As Object,ByRef z As Object) As Object
             Return ASPX_Function.ASPX_Inc_MD5.md5_I (x,y,z)   
    End Function
    Public Function ConvertToWordArray (ByRef sMessage As Object) As Object
             Return ASPX_Function.ASPX_Inc_MD5.ConvertToWordArray (sMessage)   
    End Function
    Public Function WordToHex (ByRef lValue As Object) As Object
             Return ASPX_Function.ASPX_Inc_MD5.WordToHex (lValue)   
    End Function
    ''' <summary>
    ''' The message and the stype value go to ASPX_Function.ASPX_Inc_MD5.MD5 without change, and its
    ''' result is returned as is.
    ''' </summary>
    Public Function MD5 (ByRef sMessage As Object,ByRef stype As Object) As Object
             Return ASPX_Function.ASPX_Inc_MD5.MD5 (sMessage,stype)   
    End Function
    ''' <summary>
    ''' From here the wrappers take ByVal parameters, so no assignment made during the call can
    ''' reach the caller's variables.
    ''' </summary>
    Public Function InStrCheck (ByVal cValue as Object,ByVal iValue as Object) As Object
             Return ASPX_Function.ASPX_Inc_Function.InStrCheck (cValue,iValue)   
    End Function
    Public Function CheckRadio (ByVal sValue as Object,ByVal cValue as Object) As Object
             Return ASPX_Function.ASPX_Inc_Function.CheckRadio (sValue,cValue)   
    End Function
    Public Function MCheckRadio (ByVal sValue as Object,ByVal cValue as Object) As Object
             Return ASPX_Function.ASPX_Inc_Function.MCheckRadio (sValue,cValue)   
    End Function
    Public Function CheckSelect (ByVal sValue as Object,ByVal cValue as Object) As Object
             Return ASPX_Function.ASPX_Inc_Function.CheckSelect (sValue,cValue)   
    End Function
    Public Function CheckNull (ByVal sValue as Object,ByVal cValue as Object) As Object
             Return ASPX_Function.ASPX_Inc_Function.CheckNull (sValue,cValue)   
    End Function
    Public Function CheckIsNo (ByVal sValue as Object,ByVal isValue as Object,ByVal noValue as Object) As Object
             Return ASPX_Function.ASPX_Inc_Function.CheckIsNo (sValue,isValue,noValue)   
    End Function
    Public Function CheckIsValue (ByVal cValue as Object,ByVal tValue as Object,ByVal isValue as Object) As Object
             Return ASPX_Function.ASPX_Inc_Function.CheckIsValue (cValue,tValue,isValue)   
    End Function
    ''' <summary>
    ''' The formatting wrappers from here on forward ByRef again, to
    ''' ASPX_Function.ASPX_Inc_Function.
    ''' </summary>
    Public Function FormatDate (ByRef sTime As Object,ByRef Types As Object) As Object
             Return ASPX_Function.ASPX_Inc_Function.FormatDate (sTime,Types)   
    End Function
    Public Function DateToStr (ByRef Sytavex_Net_DateTime As Object,ByRef ShowType As Object) As Object
             Return ASPX_Function.ASPX_Inc_Function.DateToStr (Sytavex_Net_DateTime,ShowType)   
    End Function
    Public Function TitleSignIcon (ByVal tValue as Object) As Object
             Return ASPX_Function.ASPX_Inc_Function.TitleSignIcon (tValue)   
    End Function
    Public Function DiffDay (ByRef sTime As Object) As Object
             Return ASPX_Function.ASPX_Inc_Function.DiffDay (sTime)   
    End Function
    Public Function IsNewIcon (ByRef sTime As Object,ByRef sShow As Object,ByRef sDay As Object) As Object
             Return ASPX_Function.ASPX_Inc_Function.IsNewIcon (sTime,sShow,sDay)   
    End Function
    Public Function MyState (ByRef s As Object) As Object
             Return ASPX_Function.ASPX_Inc_Function.MyState (s)   
    End Function
    Public Function FilterBadWord (ByRef c As Object,ByRef b As Object) As Object
             Return ASPX_Function.ASPX_Inc_Function.FilterBadWord (c,b)   
    End Function
    Public Function StopBadWord (ByRef c As Object,ByRef b As Object) As Object
             Return ASPX_Function.ASPX_Inc_Function.StopBadWord (c,b)   
    End Function
    Public Function StopReg (ByRef c As Object,ByRef b As Object) As Object
             Return ASPX_Function.ASPX_Inc_Function.StopReg (c,b)   
    End Function
    ''' <summary>
    ''' Page_Init sends each comment's UserName and Content through this wrapper before writing
    ''' them.
    ''' </summary>
    Public Function htmlencode2 (ByRef Sytavex_Net_Str As Object) As Object
             Return ASPX_Function.ASPX_Inc_Function.htmlencode2 (Sytavex_Net_Str)   
    End Function
    Public Function cutStr (ByRef Sytavex_Net_Str As Object,ByRef strlen As Object) As Object
             Return ASPX_Function.ASPX_Inc_Function.cutStr (Sytavex_Net_Str,strlen)   
    End Function
    ''' <summary>
    ''' This is the only member that forwards to ASPX_Function.ASPX_Inc_Language.
    ''' </summary>
    Public Property SytavexLangText As Object 
        Get
            Return ASPX_Function.ASPX_Inc_Language.SytavexLangText    
        End Get
        Set(ByVal Value As Object)
            ASPX_Function.ASPX_Inc_Language.SytavexLangText=Value    
        End Set
    End Property
    ''' <summary>
    ''' All properties from here to dataskin read and write members of ASPX_Inc_ConfigSetting, so a
    ''' change made through any of them is seen by that module too.
    ''' </summary>
    Public Property sqlsetting As Object 
        Get
            Return ASPX_Inc_ConfigSetting.sqlsetting    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.sqlsetting=Value    
        End Set
    End Property
    Public Property rssetting As Object 
        Get
            Return ASPX_Inc_ConfigSetting.rssetting    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.rssetting=Value    
        End Set
    End Property
    Public Property cachesysdata As Object 
        Get
            Return ASPX_Inc_ConfigSetting.cachesysdata    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.cachesysdata=Value    
        End Set
    End Property
    Public Property TemplateHtml As Object 
        Get
            Return ASPX_Inc_ConfigSetting.TemplateHtml    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.TemplateHtml=Value    
        End Set
    End Property
    Public Property FName As Object 
        Get
            Return ASPX_Inc_ConfigSetting.FName    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.FName=Value    
        End Set
    End Property
    Public Property MainMenuID As Object 
        Get
            Return ASPX_Inc_ConfigSetting.MainMenuID    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.MainMenuID=Value    
        End Set
    End Property
    Public Property SiteName As Object 
        Get
            Return ASPX_Inc_ConfigSetting.SiteName    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.SiteName=Value    
        End Set
    End Property
    Public Property SiteIsClose As Object 
        Get
            Return ASPX_Inc_ConfigSetting.SiteIsClose    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.SiteIsClose=Value    
        End Set
    End Property
    Public Property CloseIntro As Object 
        Get
            Return ASPX_Inc_ConfigSetting.CloseIntro    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.CloseIntro=Value    
        End Set
    End Property
    Public Property CompanyName As Object 
        Get
            Return ASPX_Inc_ConfigSetting.CompanyName    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.CompanyName=Value    
        End Set
    End Property
    Public Property CreatTime As Object 
        Get
            Return ASPX_Inc_ConfigSetting.CreatTime    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.CreatTime=Value    
        End Set
    End Property
    Public Property SiteICP As Object 
        Get
            Return ASPX_Inc_ConfigSetting.SiteICP    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.SiteICP=Value    
        End Set
    End Property
    Public Property AdminMail As Object 
        Get
            Return ASPX_Inc_ConfigSetting.AdminMail    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.AdminMail=Value    
        End Set
    End Property
    ''' <summary>
    ''' Page_Init puts this value right after the leading "/" of the item link, with no separator
    ''' added after it.
    ''' </summary>
    Public Property HtmlPath As Object 
        Get
            Return ASPX_Inc_ConfigSetting.HtmlPath    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.HtmlPath=Value    
        End Set
    End Property
    ''' <summary>
    ''' Page_Init appends this value after PostID and a dot to form the link's file name.
    ''' </summary>
    Public Property FNExtName As Object 
        Get
            Return ASPX_Inc_ConfigSetting.FNExtName    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.FNExtName=Value    
        End Set
    End Property
    Public Property FNType As Object 
        Get
            Return ASPX_Inc_ConfigSetting.FNType    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.FNType=Value    
        End Set
    End Property
    Public Property ProFNType As Object 
        Get
            Return ASPX_Inc_ConfigSetting.ProFNType    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.ProFNType=Value    
        End Set
    End Property
    Public Property PerPageInfo As Object 
        Get
            Return ASPX_Inc_ConfigSetting.PerPageInfo    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.PerPageInfo=Value    
        End Set
    End Property
    Public Property PerPagePic As Object 
        Get
            Return ASPX_Inc_ConfigSetting.PerPagePic    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.PerPagePic=Value    
        End Set
    End Property
    Public Property PerPagePro As Object 
        Get
            Return ASPX_Inc_ConfigSetting.PerPagePro    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.PerPagePro=Value    
        End Set
    End Property
    Public Property PerPageShop As Object 
        Get
            Return ASPX_Inc_ConfigSetting.PerPageShop    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.PerPageShop=Value    
        End Set
    End Property
    Public Property PerPageDown As Object 
        Get
            Return ASPX_Inc_ConfigSetting.PerPageDown    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.PerPageDown=Value    
        End Set
    End Property
    Public Property PerPageJob As Object 
        Get
            Return ASPX_Inc_ConfigSetting.PerPageJob    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.PerPageJob=Value    
        End Set
    End Property
    Public Property NewIsClose As Object 
        Get
            Return ASPX_Inc_ConfigSetting.NewIsClose    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.NewIsClose=Value    
        End Set
    End Property
    Public Property NewDays As Object 
        Get
            Return ASPX_Inc_ConfigSetting.NewDays    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.NewDays=Value    
        End Set
    End Property
    Public Property SysSkinID As Object 
        Get
            Return ASPX_Inc_ConfigSetting.SysSkinID    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.SysSkinID=Value    
        End Set
    End Property
    Public Property CateJobID As Object 
        Get
            Return ASPX_Inc_ConfigSetting.CateJobID    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.CateJobID=Value    
        End Set
    End Property
    Public Property IndexTitle As Object 
        Get
            Return ASPX_Inc_ConfigSetting.IndexTitle    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.IndexTitle=Value    
        End Set
    End Property
    Public Property IndexFileName As Object 
        Get
            Return ASPX_Inc_ConfigSetting.IndexFileName    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.IndexFileName=Value    
        End Set
    End Property
    Public Property IndexKeywords As Object 
        Get
            Return ASPX_Inc_ConfigSetting.IndexKeywords    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.IndexKeywords=Value    
        End Set
    End Property
    Public Property IndexDescription As Object 
        Get
            Return ASPX_Inc_ConfigSetting.IndexDescription    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.IndexDescription=Value    
        End Set
    End Property
    Public Property SplitText As Object 
        Get
            Return ASPX_Inc_ConfigSetting.SplitText    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.SplitText=Value    
        End Set
    End Property
    Public Property rsskin As Object 
        Get
            Return ASPX_Inc_ConfigSetting.rsskin    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.rsskin=Value    
        End Set
    End Property
    Public Property sqlskin As Object 
        Get
            Return ASPX_Inc_ConfigSetting.sqlskin    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.sqlskin=Value    
        End Set
    End Property
    Public Property show_indextemplate As Object 
        Get
            Return ASPX_Inc_ConfigSetting.show_indextemplate    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.show_indextemplate=Value    
        End Set
    End Property
    Public Property show_cssjs As Object 
        Get
            Return ASPX_Inc_ConfigSetting.show_cssjs    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.show_cssjs=Value    
        End Set
    End Property
    Public Property show_header As Object 
        Get
            Return ASPX_Inc_ConfigSetting.show_header    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.show_header=Value    
        End Set
    End Property
    Public Property show_bottom As Object 
        Get
            Return ASPX_Inc_ConfigSetting.show_bottom    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.show_bottom=Value    
        End Set
    End Property
    Public Property show_searchtemplate As Object 
        Get
            Return ASPX_Inc_ConfigSetting.show_searchtemplate    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.show_searchtemplate=Value    
        End Set
    End Property
    Public Property show_sitemaptemplate As Object 
        Get
            Return ASPX_Inc_ConfigSetting.show_sitemaptemplate    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.show_sitemaptemplate=Value    
        End Set
    End Property
    Public Property dataskin As Object 
        Get
            Return ASPX_Inc_ConfigSetting.dataskin    
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.dataskin=Value    
        End Set
    End Property
    ''' <summary>
    ''' The Shared members below need no instance and touch none of the modules, so they can be read
    ''' outside the window between init and unload.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn() As Object
        Get
            Return ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS() As Object
        Get
            Return ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO() As Object
        Get
            Return ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP() As Object
        Get
            Return ""
        End Get
    End Property
    ''' <summary>
    ''' Page_Init builds its head tag from _Inc_Const.Charsetutf8, not from this property, which
    ''' returns an empty string.
    ''' </summary>
    Public Shared ReadOnly Property Charsetutf8() As Object
        Get
            Return ""
        End Get
    End Property
    ''' <summary>
    ''' The three word-size values stay consistent: 8 bits per byte times 4 bytes per word gives the
    ''' 32 bits per word returned below.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_BYTE() As Object
        Get
            Return 8
        End Get
    End Property
    Public Shared ReadOnly Property BYTES_TO_A_WORD() As Object
        Get
            Return 4
        End Get
    End Property
    Public Shared ReadOnly Property BITS_TO_A_WORD() As Object
        Get
            Return 32
        End Get
    End Property
        
End Class 
