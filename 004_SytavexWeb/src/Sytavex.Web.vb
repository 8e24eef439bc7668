Option Strict Off
Option Explicit On
Imports System.Web.UI.Page
Imports System.Web.UI
Imports System.Web

Partial Public Class _SubmitApplyJob
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Holds this page once Page_Load has run. Each helper receives the page through this field.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object As Object
    ''' <summary>
    ''' Untyped fields. Under Option Strict Off, member access on them is resolved at run time, so a
    ''' misspelled member fails only when that line executes.
    ''' </summary>
    Public rs As Object
    Public sql As Object
    Public Sytavex_Net_Action As Object
    Public IsSqlDataBase As Object
    Public HttpUrl As Object
    Public SytavexCopyRight As Object
    Public SytavexXMLConfig As Object
    Public DataBaseName As Object
    Public ExtName As Object
    Public SqlLocalName As Object
    Public SqlDatabaseName As Object
    Public SqlUsername As Object
    Public SqlPassword As Object
    Public SytavexLanguage As Object
    ''' <summary>
    ''' Sytavex_Net_Page_Init reads the Lang fields below as form labels, option texts and messages.
    ''' Nothing in this class assigns them. One that is still Nothing adds an empty string when
    ''' concatenated, so its label or option comes out blank instead of throwing.
    ''' </summary>
    Public LangSkinResult As Object
    Public LangSkinMessage As Object
    Public LangRunSubErr As Object
    Public LangBarMessage As Object
    Public LangSource As Object
    Public LangAuthor As Object
    Public LangPreNextNo As Object
    Public LangInfoPre As Object
    Public LangInfoNext As Object
    Public LangProPre As Object
    Public LangProNext As Object
    ''' <summary>
    ''' Message shown when the JobID lookup returns no row.
    ''' </summary>
    Public LangNothing As Object
    Public LangUserName As Object
    Public LangPassword As Object
    Public LangMemberReg As Object
    Public LangSearchHigh As Object
    Public LangSearchLow As Object
    Public LangSearchNumber As Object
    Public LangSelectDefault As Object
    Public LangSelectClass As Object
    Public LangSearchInfo As Object
    Public LangSearchPro As Object
    Public LangSInfoDefault As Object
    Public LangSProDefault As Object
    Public LangSearchErr As Object
    Public LangSearchAdv As Object
    Public LangSAdvIntro As Object
    Public LangSystemErr As Object
    Public LangSystemMsg As Object
    Public LangTrueName As Object
    Public LangGender As Object
    Public LangBirthday As Object
    Public LangIDNum As Object
    Public LangMarry As Object
    Public LangMarryNo As Object
    Public LangMarryYes As Object
    Public LangHeight As Object
    Public LangHeightUnit As Object
    Public LangLocation As Object
    Public LangWorkYear As Object
    Public LangEnLevel As Object
    Public LangNormal As Object
    Public LangGood As Object
    Public LangVeryGood As Object
    Public LangEnClass As Object
    Public LangEnClassRem As Object
    Public LangLanguage As Object
    Public LangPCLevel As Object
    Public LangEduLevel As Object
    Public LangEdu1 As Object
    Public LangEdu2 As Object
    Public LangEdu3 As Object
    Public LangEdu4 As Object
    Public LangEdu5 As Object
    Public LangEdu6 As Object
    Public LangEduIntro As Object
    Public LangWorkIntro As Object
    Public LangSpecial As Object
    Public LangJobFunction As Object
    Public LangSalary As Object
    Public LangSalaryRem As Object
    Public LangAvaliDay As Object
    Public LangAvaliDay1 As Object
    Public LangAvaliDay2 As Object
    Public LangAvaliDay3 As Object
    Public LangAvaliDay4 As Object
    Public LangAvaliDay5 As Object
    Public LangAvaliDay6 As Object
    Public LangSelfIntro As Object
    Public LangMale As Object
    Public LangFemale As Object
    Public LangAge As Object
    Public LangMobile As Object
    Public LangTel As Object
    Public LangEmail As Object
    Public LangQQ As Object
    Public LangMSN As Object
    Public LangIndustry As Object
    Public LangPosition As Object
    Public LangCompany As Object
    Public LangAddress As Object
    Public LangPostCode As Object
    Public LangHttp As Object
    Public LangTitle As Object
    Public LangContent As Object
    Public LangIsMasterShow As Object
    Public LangYes As Object
    Public LangNo As Object
    Public LangReset As Object
    Public LangSubmit As Object
    Public LangVoteSubmit As Object
    Public LangVoteView As Object
    Public LangVoteViewBtn As Object
    Public LangCodeID As Object
    Public LangPrice As Object
    Public LangMPrice As Object
    Public LangDetail As Object
    Public LangOrder As Object
    Public LangSPrice As Object
    Public LangRMB As Object
    Public LangPageFirst As Object
    Public LangPagePrev As Object
    Public LangPageNext As Object
    Public LangPageLast As Object
    Public LangPageTotal As Object
    Public LangPageUnit As Object
    Public LangPageCount As Object
    Public LangJobSalary As Object
    Public LangJobDetail As Object
    Public LangJobName As Object
    Public LangJobNum As Object
    Public LangJobZone As Object
    ''' <summary>
    ''' Starts the closed-opening message, followed by the stored JobEnd value.
    ''' </summary>
    Public LangJobEnd As Object
    Public LangJobStart As Object
    Public LangJobManage As Object
    ''' <summary>
    ''' Labels the TrueName row, which the form writes before its loop instead of using
    ''' LangTrueName.
    ''' </summary>
    Public LangApplyName As Object
    Public LangApply As Object
    Public LangdownNum As Object
    Public LangdownFile As Object
    Public LangProCode As Object
    Public LangClickSelect As Object
    Public LangNavHome As Object
    Public LangMailSubmit As Object
    Public LangMailCancel As Object
    Public LangMailValue As Object
    Public LangVCodeName As Object
    Public LangVCode As Object
    Public LangVCodeTitle As Object
    Public LangFeedProName As Object
    Public LangFeedProNum As Object
    ''' <summary>
    ''' Shown when a POST leaves TrueName or Email blank after trimming.
    ''' </summary>
    Public LangFeedBoxMsg As Object


    ''' <summary>
    ''' These stay Nothing until Sytavex_Net_InitIncludeFiles runs.
    ''' </summary>
    Public ASPX_Conn As _Conn
    Public ASPX_Function As _Function
    ''' <summary>
    ''' Builds the connection helper first and then the function helper. Each one gets the page
    ''' reference and then runs its own setup. The forwarding members below work only once both
    ''' fields are set.
    ''' </summary>
    Sub Sytavex_Net_InitIncludeFiles()
        ASPX_Conn = New _Conn()
        ' The page reference is handed over before this helper's own setup runs, so that setup
        ' already has the page attached.
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ASPX_Function = New _Function()
        ASPX_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Function.Sytavex_Net_InitIncludeFiles()
    End Sub
    ''' <summary>
    ''' After this, ASPX_Conn and ASPX_Function are Nothing, so every forwarding member below throws
    ''' until Sytavex_Net_InitIncludeFiles runs again. Calling this twice in a row also throws.
    ''' </summary>
    Sub Sytavex_Net_UnloadIncludeFiles()
        ' Each helper runs its own unload before its field is cleared, so the helper still exists
        ' while it tears down.
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Function = Nothing
    End Sub
    '应聘: GET 显示职位 JobID 的应聘表单(字段名同 Sytavex_JobApply 的列, 性别 1 男 0 女, 婚否 0 未婚 1 已婚); POST 检查职位(存在且未过截止日期)与必填的姓名和 E-mail, 存入 Sytavex_JobApply
    Public Sub Sytavex_Net_Page_Init()
        ' Both helpers finish their page setup before the job lookup. That lookup reaches the
        ' database through Conn, and so through ASPX_Conn.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Function.Sytavex_Net_Page_Init()
        ' Val turns a missing or non-numeric JobID into 0 and keeps only a leading number, so
        ' "12abc" becomes 12. k and c are untyped loop counters.
        Dim JobID = Val(Request("JobID")), k, c
        ' Each name is both a form field name and a column of Sytavex_JobApply. The insert builds
        ' its column list and its parameters from this array, so a name added here reaches the
        ' form, the columns and the values together. The labels array must then grow at the same
        ' index.
        Dim names = New String() {"TrueName", "Gender", "Birthday", "IDNum", "Marry", "Height", "Location", "WorkYear", "EnLevel", "EnClass", "Language", "PCLevel", "EduLevel", "EduIntro", "WorkIntro", "Special", "JobFunction", "Salary", "AvaliDay", "SelfIntro", "Mobile", "Tel", "Email", "QQ", "MSN", "Address", "PostCode"}
        Dim cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        cmd.CommandText = "select Title,JobEnd from Sytavex_Job where ID=?"
        ' ADO type 3 with direction 1 binds JobID as an input integer parameter, so the value is
        ' not spliced into the SQL text.
        cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, JobID))
        ' The recordset stays open in the shared rs field along the POST path, which reads Title
        ' from it again for the insert.
        rs = cmd.Execute()
        ' A JobID of 0, from unparseable input, finds a row only if a job with ID 0 exists.
        If rs.EOF Then ReturnMsgBox(LangNothing, "")
        ' A JobEnd that is Null or not a date passes this check. The comparison includes the time
        ' of day, so a JobEnd holding only a date counts as midnight and closes the opening as
        ' soon as that day begins.
        If IsDate(rs("JobEnd")) AndAlso CDate(rs("JobEnd")) < Now() Then ReturnMsgBox(LangJobEnd & ": " & rs("JobEnd") & ". This opening is closed.", "")
        ' Any method other than POST, HEAD included, gets the blank form. Only a POST reaches the
        ' validation and the insert.
        If Request.HttpMethod <> "POST" Then
            ' labels(k) captions names(k), so both arrays must keep the same length and order.
            ' labels(0) is not written, because the TrueName row is output before the loop with
            ' LangApplyName.
            Dim labels = New Object() {LangTrueName, LangGender, LangBirthday, LangIDNum, LangMarry, LangHeight & " (" & LangHeightUnit & ")", LangLocation, LangWorkYear, LangEnLevel, LangEnClass & " (" & LangEnClassRem & ")", LangLanguage, LangPCLevel, LangEduLevel, LangEduIntro, LangWorkIntro, LangSpecial, LangJobFunction, LangSalary & " (" & LangSalaryRem & ")", LangAvaliDay, LangSelfIntro, LangMobile, LangTel, LangEmail & " *", LangQQ, LangMSN, LangAddress, LangPostCode}
            ' Fields listed here render as drop-downs with these option texts, in this order. Only
            ' Gender and Marry get value attributes. The other lists send the option text itself,
            ' because a browser submits an option's text when it has no value.
            Dim choices = New Dictionary(Of String, Object()) From {{"Gender", {LangMale, LangFemale}}, {"Marry", {LangMarryNo, LangMarryYes}}, {"EnLevel", {LangNormal, LangGood, LangVeryGood}}, {"EduLevel", {LangEdu1, LangEdu2, LangEdu3, LangEdu4, LangEdu5, LangEdu6}}, {"AvaliDay", {LangAvaliDay1, LangAvaliDay2, LangAvaliDay3, LangAvaliDay4, LangAvaliDay5, LangAvaliDay6}}}
            ' Appending "" turns the Title field into a string before HtmlEncode. The charset
            ' comes from _Inc_Const, not from this class's numeric Charsetutf8.
            Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>" & LangApply & "</title></head><body><h3>" & LangApply & ": " & Server.HtmlEncode(rs("Title") & "") & "</h3>")
            ' The form posts back to this page with the parsed JobID in the query string. The POST
            ' therefore repeats the lookup and the deadline check before inserting. TrueName is
            ' starred because the POST check rejects a blank one.
            Response.Write("<form method=""post"" action=""SubmitApplyJob.aspx?JobID=" & JobID & """><table><tr><td>" & LangApplyName & " *</td><td><input type=""text"" name=""TrueName"" /></td></tr>")
            ' UBound(names) is 26, so the loop writes 26 rows, Gender through PostCode.
            For k = 1 To UBound(names)
                Response.Write("<tr><td>" & labels(k) & "</td><td>")
                If choices.ContainsKey(names(k)) Then
                    Response.Write("<select name=""" & names(k) & """>")
                    For c = 0 To UBound(choices(names(k)))
                        ' For Gender, c=0 gives value 1 - 0 = 1 for LangMale and c=1 gives 0 for
                        ' LangFemale, matching 1 male and 0 female. Marry uses c directly: 0 for
                        ' LangMarryNo, 1 for LangMarryYes.
                        Response.Write("<option" & If(names(k) = "Gender", " value=""" & (1 - c) & """", If(names(k) = "Marry", " value=""" & c & """", "")) & ">" & choices(names(k))(c) & "</option>")
                    Next
                    Response.Write("</select>")
                ElseIf names(k) Like "*Intro" Or names(k) = "Special" Then
                    Response.Write("<textarea name=""" & names(k) & """ rows=""4"" cols=""50""></textarea>")
                Else
                    Response.Write("<input type=""text"" name=""" & names(k) & """ />")
                End If
                Response.Write("</td></tr>")
            Next
            ' Exit Sub keeps the GET path out of the validation and insert that follow.
            Response.Write("</table><p><input type=""submit"" value=""" & LangSubmit & """ /> <input type=""reset"" value=""" & LangReset & """ /></p></form></body></html>")
            Exit Sub
        End If
        ' Only TrueName and Email are required, and each only has to be non-blank after Trim. Or
        ' evaluates both tests. The email's format is not checked.
        If Trim(Request.Form("TrueName")) = "" Or Trim(Request.Form("Email")) = "" Then ReturnMsgBox(LangFeedBoxMsg, "")
        cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        ' Space(27) gives 27 spaces and each becomes ",?". With the leading "?,?" and the trailing
        ' ",?", that makes 30 placeholders. StateID and AddTime are literals in the SQL.
        ' Placeholders bind by position, so parameters must be appended in exactly the column
        ' order.
        cmd.CommandText = "insert into Sytavex_JobApply (JobID,JobName," & Join(names, ",") & ",StateID,AddTime,AddIP) values (?,?" & Replace(Space(UBound(names) + 1), " ", ",?") & ",0,Now(),?)"
        cmd.Parameters.Append(cmd.CreateParameter("jobid", 3, 1, 4, JobID))
        ' The title is read from the open recordset here, so this read must come before rs.Close.
        ' Type 202 with size 255 binds it as a variable-length Unicode string.
        cmd.Parameters.Append(cmd.CreateParameter("jobname", 202, 1, 255, rs("Title") & ""))
        For k = 0 To UBound(names)
            ' Each form field is bound as long Unicode text (type 203, size 0). A field missing
            ' from the post becomes "" through the & "", and Gender and Marry are stored as the
            ' submitted "1" or "0" text.
            cmd.Parameters.Append(cmd.CreateParameter(names(k), 203, 1, 0, Trim(Request.Form(names(k)) & "")))
        Next
        ' The last placeholder takes the client address from REMOTE_ADDR, bound with a size of 50.
        cmd.Parameters.Append(cmd.CreateParameter("ip", 202, 1, 50, Request.ServerVariables("REMOTE_ADDR") & ""))
        ' Closed only after every parameter value is built, because the jobname parameter read
        ' Title from this recordset.
        rs.Close()
        ' Execute with no arguments runs the insert. No affected-row count is read before the
        ' thank-you message.
        cmd.Execute()
        ReturnMsgBox("Thank you, your application has been sent.", "")
    End Sub
    ''' <summary>
    ''' Handles Me.Load ties this to the page's Load event, so it runs on each request, GET or POST.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Must be set before the helpers are built, because each helper copies this field when it
        ' is created. Setting it later would leave the helpers holding Nothing.
        Sytavex_Net_Host_Class_Object = Me
        Sytavex_Net_InitIncludeFiles()
        ' Runs last so that page setup can rely on both helpers existing.
        Sytavex_Net_Page_Init()
    End Sub
    ''' <summary>
    ''' Forwards to the connection helper. Reading or writing before Page_Load has run throws,
    ''' because ASPX_Conn is still Nothing.
    ''' </summary>
    Public Property Conn()
        Get
            ' Assigning to the property name sets the return value, as in the other forwarding
            ' members below.
            Conn = ASPX_Conn.Conn
        End Get
        Set(ByVal value)
            ASPX_Conn.Conn = value
        End Set
    End Property
    ''' <summary>
    ''' Same forwarding as Conn: reads and writes both go through ASPX_Conn.
    ''' </summary>
    Public Property ConnStr()
        Get
            ConnStr = ASPX_Conn.ConnStr
        End Get
        Set(ByVal value)
            ASPX_Conn.ConnStr = value
        End Set
    End Property
    Public Property DB()
        Get
            DB = ASPX_Conn.DB
        End Get
        Set(ByVal value)
            ASPX_Conn.DB = value
        End Set
    End Property
    ''' <summary>
    ''' Returns whatever ASPX_Conn's CloseConn returns. With no declared type, the result is an
    ''' Object.
    ''' </summary>
    Public Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn()
    End Function
    ''' <summary>
    ''' Page_Init does not call this. It closes its own recordset with rs.Close.
    ''' </summary>
    Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs()
    End Function
    ''' <summary>
    ''' These are fixed shared values, readable without a page instance.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn()
        Get
            ' Shared and fixed, so each read returns the same number on any request.
            CE_Conn = 1299070
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS()
        Get
            CE_RS = 1299106
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO()
        Get
            CE_FSO = 1299140
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP()
        Get
            CE_HTTP = 1299196
        End Get
    End Property
    ''' <summary>
    ''' This number is not the charset text Page_Init writes. That text comes from
    ''' _Inc_Const.Charsetutf8.
    ''' </summary>
    Public Shared ReadOnly Property Charsetutf8()
        Get
            Charsetutf8 = 1299234
        End Get
    End Property
    
    ''' <summary>
    ''' Shadows hides any member of the same name inherited from Page. Shared lets the value be read
    ''' as _SubmitApplyJob.BITS_TO_A_BYTE.
    ''' </summary>
    Public Shared Shadows ReadOnly Property BITS_TO_A_BYTE
        Get
            BITS_TO_A_BYTE = 8
        End Get
    End Property
    Public Shared Shadows ReadOnly Property BYTES_TO_A_WORD
        Get
            BYTES_TO_A_WORD = 4
        End Get
    End Property
    ''' <summary>
    ''' Must equal BITS_TO_A_BYTE times BYTES_TO_A_WORD: 8 × 4 = 32. Change the three together.
    ''' </summary>
    Public Shared Shadows ReadOnly Property BITS_TO_A_WORD
        Get
            BITS_TO_A_WORD = 32
        End Get
    End Property
    

    ''' <summary>
    ''' Both reads and writes go straight to the MD5 helper inside ASPX_Function. Assigning here
    ''' changes the table that helper's own calls use.
    ''' </summary>
    Public Property m_lOnBits As Object
        Get  
            m_lOnBits = ASPX_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal value As Object)
            ASPX_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property
    ''' <summary>
    ''' Forwards like m_lOnBits. Reading or writing throws when ASPX_Function is Nothing.
    ''' </summary>
    Public Property m_l2Power As Object
        Get  
            m_l2Power = ASPX_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal value As Object)
            ASPX_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property

    
    ''' <summary>
    ''' Forwards to the language helper, so a value assigned here is what that helper reads
    ''' afterwards.
    ''' </summary>
    Public Property SytavexLangText() As Object
        Get
            ' Reaches through ASPX_Function and then its ASPX_Inc_Language, so it throws if either
            ' is Nothing.
            Return ASPX_Function.ASPX_Inc_Language.SytavexLangText
        End Get
        Set(ByVal value As Object)
            ASPX_Function.ASPX_Inc_Language.SytavexLangText = value
        End Set
    End Property
    
    ''' <summary>
    ''' The arguments pass through ByRef. Whatever the helper does to message or gourl is visible to
    ''' the caller.
    ''' </summary>
    Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
        ' Message and message are the same parameter, because VB names are not case-sensitive.
        ' Page_Init always passes "" as gourl.
        ASPX_Function.ReturnMsgBox(Message,gourl)
    End Sub
    
    Public Sub ReturnMsgBoxB2(ByRef message)
        ' Same forwarding as ReturnMsgBox, without a URL argument.
        ASPX_Function.ReturnMsgBoxB2(Message)
    End Sub
    
    Public Sub ReturnMsgBoxB3(ByRef message)
        ASPX_Function.ReturnMsgBoxB3(Message)
    End Sub
    
    Public Sub ReturnMsgBoxB4(ByRef message)
        ' MEssage is the message parameter; the casing makes no difference in VB.
        ASPX_Function.ReturnMsgBoxB4(MEssage)
    End Sub
    

    ''' <summary>
    ''' The arguments are forwarded ByRef. Any change the helper makes to a, or to any other
    ''' argument, reaches the caller's variable.
    ''' </summary>
    Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Function.ASPX_Inc_MD5.md5_FF(a,b,c,d,x,s,ac)
    End Sub
    ''' <summary>
    ''' Same ByRef forwarding as md5_FF. Only the helper method called differs.
    ''' </summary>
    Public Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Function.ASPX_Inc_MD5.md5_GG(a,b,c,d,x,s,ac)
    End Sub
    Public Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Function.ASPX_Inc_MD5.md5_HH(a,b,c,d,x,s,ac)
    End Sub
    Public Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Function.ASPX_Inc_MD5.md5_II(a,b,c,d,x,s,ac)
    End Sub
    
    ''' <summary>
    ''' Returns the mail helper's result unchanged, so callers should check it there.
    ''' </summary>
    Public Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
        ' All four arguments are forwarded ByRef. Page_Init does not call this, so a stored
        ' application sends no mail from this page.
        SendMyMail = ASPX_Function.SendMyMail(mailsend, tomail, title, content)
    End Function
    
    ''' <summary>
    ''' lValue and iShiftBits are untyped and passed ByRef, so the MD5 helper receives the caller's
    ''' variables as they are.
    ''' </summary>
    Public Function LShift(ByRef lValue, ByRef iShiftBits)
        LShift = ASPX_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
    End Function

    Public Function RShift(ByRef lValue, ByRef iShiftBits)
        RShift = ASPX_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
    End Function

    Public Function RotateLeft(ByRef lValue, ByRef iShiftBits)
        RotateLeft = ASPX_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
    End Function

    ''' <summary>
    ''' Forwards both operands ByRef and returns the helper's untyped sum.
    ''' </summary>
    Public Function AddUnsigned(ByRef lX, ByRef lY)
        AddUnsigned = ASPX_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function

    Public Function md5_F(ByRef x, ByRef y, ByRef z)
        md5_F = ASPX_Function.ASPX_Inc_MD5.md5_F(x, y, z)
    End Function

    Public Function md5_G(ByRef x, ByRef y, ByRef z)
        md5_G = ASPX_Function.ASPX_Inc_MD5.md5_G(x, y, z)
    End Function

    Public Function md5_H(ByRef x, ByRef y, ByRef z)
        md5_H = ASPX_Function.ASPX_Inc_MD5.md5_H(x, y, z)
    End Function

    Public Function md5_I(ByRef x, ByRef y, ByRef z)
        md5_I = ASPX_Function.ASPX_Inc_MD5.md5_I(x, y, z)
    End Function

    ''' <summary>
    ''' Returns whatever array the MD5 helper builds for sMessage, as an untyped Object.
    ''' </summary>
    Public Function ConvertToWordArray(ByRef sMessage)
        ConvertToWordArray = ASPX_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function


    Public Function WordToHex(ByRef lValue)
        WordToHex = ASPX_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function

    ''' <summary>
    ''' The result is whatever the MD5 helper returns for these arguments. This wrapper only
    ''' forwards the call.
    ''' </summary>
    Public Function MD5(ByRef sMessage, ByRef stype)
        MD5 = ASPX_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function
    
    ''' <summary>
    ''' These parameters are ByVal, unlike the ByRef wrappers around them. Reassignments made inside
    ''' the helper never reach the caller's variable.
    ''' </summary>
    Public Function InStrCheck(cValue, iValue)
        InStrCheck = ASPX_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function
    
    ''' <summary>
    ''' Untyped parameters and return, so the value comes back as an Object from ASPX_Inc_Function.
    ''' </summary>
    Public Function CheckRadio(sValue, cValue)
        CheckRadio = ASPX_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function
    
    Public Function MCheckRadio(sValue, cValue)
        MCheckRadio = ASPX_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function
    
    Public Function CheckSelect(sValue, cValue)
        CheckSelect = ASPX_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function
    
    Public Function CheckNull(sValue, cValue)
        CheckNull = ASPX_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function
    
    Public Function CheckIsNo(sValue, isValue, noValue)
        CheckIsNo = ASPX_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function
    
    Public Function CheckIsValue(cValue, tValue, isValue)
        CheckIsValue = ASPX_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function
    
    ''' <summary>
    ''' These two date wrappers use ByRef again, unlike the check wrappers just above.
    ''' </summary>
    Public Function FormatDate(ByRef sTime, ByRef Types)
        FormatDate = ASPX_Function.ASPX_Inc_Function.FormatDate(sTime, Types)
    End Function
    
    Public Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
        DateToStr = ASPX_Function.ASPX_Inc_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function
    
    ''' <summary>
    ''' ByVal by default, like the check wrappers.
    ''' </summary>
    Public Function TitleSignIcon(tValue)
        TitleSignIcon = ASPX_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function
    
    Public Function DiffDay(ByRef sTime)
        DiffDay = ASPX_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function
    
    Public Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
        IsNewIcon = ASPX_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function
    
    Public Function MyState(ByRef s)
        MyState = ASPX_Function.ASPX_Inc_Function.MyState(s)
    End Function
    
    ''' <summary>
    ''' c and b are ByRef. If the helper assigns to c, the caller's variable changes as well as
    ''' receiving the returned value.
    ''' </summary>
    Public Function FilterBadWord(ByRef c, ByRef b)
        FilterBadWord = ASPX_Function.ASPX_Inc_Function.FilterBadWord(c,b)
    End Function
    
    Public Function StopBadWord(ByRef c, ByRef b)
        StopBadWord = ASPX_Function.ASPX_Inc_Function.StopBadWord(c,b)
    End Function
    
    Public Function StopReg(ByRef c, ByRef b)
        StopReg = ASPX_Function.ASPX_Inc_Function.StopReg(c,b)
    End Function
    
    ''' <summary>
    ''' A separate helper from Server.HtmlEncode, which Page_Init uses for the job title.
    ''' </summary>
    Public Function htmlencode2(ByRef Sytavex_Net_Str)
        htmlencode2 = ASPX_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function
    
    ''' <summary>
    ''' Like every forwarding member here, this throws when ASPX_Function is Nothing, for example
    ''' after Sytavex_Net_UnloadIncludeFiles.
    ''' </summary>
    Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        cutStr = ASPX_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function
    
End Class
