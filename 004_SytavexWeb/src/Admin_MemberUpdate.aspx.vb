' Handles admin requests that add, edit, approve, lock, unlock or delete a row of the
' Sytavex_Member table. The Action query value picks the case, and the request ends with a message
' box that points back to MemberList.aspx. Page_Load makes the page its own host object, builds
' six helper objects that each receive that host, and then runs Sytavex_Net_Page_Init, which
' issues parameterised ADODB commands on the connection the connection helper exposes. Nearly all
' other members forward to those helpers, so they only work between Sytavex_Net_InitIncludeFiles
' and Sytavex_Net_UnloadIncludeFiles. The Shared read-only properties are the exception: they
' return fixed values of their own and need no helper.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Security.Cryptography


Partial Public Class _Admin_MemberUpdate
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Set to the page itself in Page_Load and copied into every helper by
    ''' Sytavex_Net_InitIncludeFiles, so every helper shares one host object.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    ''' <summary>
    ''' Working slots for Sytavex_Net_Page_Init: sql1 holds the column list, sql the final insert or
    ''' update text, rs1 the duplicate-name recordset and rs the recordset read by the Check branch.
    ''' Having no As clause, each is an untyped Object and bound late.
    ''' </summary>
    Public sql, rs, rs1, sql1
    '===========================全局变量定义==============================
    Public IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig, DataBaseName, ExtName
    ''' <summary>
    ''' Untyped public fields. Any code that holds a reference to the page can read or set them
    ''' directly.
    ''' </summary>
    Public SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword
    ''' <summary>
    ''' Untyped public fields as well. Sytavex_Net_Page_Init shown here neither reads nor writes
    ''' them.
    ''' </summary>
    Public AdminCheckID, AdminCheckUserName, AdminCheckPassWord, AdminCheckIsAdmin, AdminCheckLoginState
    ''' <summary>
    ''' The Lang fields follow the same pattern: plain public Object fields on the page, with no
    ''' property wrapper and no default value set in this class.
    ''' </summary>
    Public SytavexLanguage, LangSkinResult, LangSkinMessage, LangRunSubErr, LangBarMessage, LangSource, LangAuthor
    Public LangPreNextNo, LangInfoPre, LangInfoNext, LangProPre, LangProNext, LangNothing
    Public LangUserName, LangPassword, LangMemberReg, LangSearchHigh, LangSearchLow, LangSearchNumber
    Public LangSelectDefault, LangSelectClass, LangSearchInfo, LangSearchPro, LangSInfoDefault, LangSProDefault, LangSearchErr, LangSearchAdv, LangSAdvIntro
    Public LangSystemErr, LangSystemMsg
    Public LangTrueName, LangGender, LangBirthday, LangIDNum
    Public LangMarry, LangMarryNo, LangMarryYes
    Public LangHeight, LangHeightUnit, LangLocation, LangWorkYear
    Public LangEnLevel, LangNormal, LangGood, LangVeryGood, LangEnClass, LangEnClassRem, LangLanguage, LangPCLevel
    Public LangEduLevel, LangEdu1, LangEdu2, LangEdu3, LangEdu4, LangEdu5, LangEdu6, LangEduIntro, LangWorkIntro, LangSpecial, LangJobFunction, LangSalary, LangSalaryRem, LangAvaliDay
    Public LangAvaliDay1, LangAvaliDay2, LangAvaliDay3, LangAvaliDay4, LangAvaliDay5, LangAvaliDay6
    Public LangSelfIntro
    Public LangMale, LangFemale, LangAge, LangMobile, LangTel, LangEmail, LangQQ, LangMSN
    Public LangIndustry, LangPosition, LangCompany
    Public LangAddress, LangPostCode
    Public LangHttp
    Public LangTitle, LangContent
    Public LangIsMasterShow
    Public LangYes, LangNo
    Public LangReset, LangSubmit, LangVoteSubmit, LangVoteView, LangVoteViewBtn
    Public LangCodeID, LangPrice, LangMPrice, LangDetail, LangOrder, LangSPrice
    Public LangRMB
    Public LangPageFirst, LangPagePrev, LangPageNext, LangPageLast, LangPageTotal, LangPageUnit, LangPageCount
    Public LangJobSalary, LangJobDetail, LangJobName, LangJobNum, LangJobZone, LangJobEnd, LangJobStart, LangJobManage
    Public LangApplyName, LangApply
    Public LangdownNum, LangdownFile
    Public LangProCode
    Public LangClickSelect
    Public LangNavHome
    Public LangMailSubmit, LangMailCancel, LangMailValue
    Public LangVCodeName, LangVCode, LangVCodeTitle
    ''' <summary>
    ''' Last of the Lang fields. All the fields above stay Nothing unless some code assigns them.
    ''' </summary>
    Public LangFeedProName, LangFeedProNum, LangFeedBoxMsg

    '===========================全局变量定义==============================
    Public ASPX_Conn As _Conn
    ''' <summary>
    ''' Each helper field is Nothing until Sytavex_Net_InitIncludeFiles fills it, and Nothing again
    ''' after Sytavex_Net_UnloadIncludeFiles. Every forwarding member below dereferences one of
    ''' them.
    ''' </summary>
    Public ASPX_Admin_Admin As _Admin_Admin
    Public ASPX_Admin_Function As _Admin_Function
    Public ASPX_Admin_SysCode As _Admin_SysCode
    Public ASPX_Admin_Email As _Admin_Email
    Public ASPX_Inc_ConfigMail As _Inc_ConfigMail

    ''' <summary>
    ''' Builds the six helpers in a fixed order. For each one it creates the object, hands it the
    ''' page's host object and only then runs that helper's own init, so the host is already in
    ''' place while the helper initialises.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()
        ' The connection helper comes first. The Conn, ConnStr and DB properties and the commands
        ' in Sytavex_Net_Page_Init all read through it.
        ASPX_Conn = New _Conn
        ' The host is assigned before the helper's init call. Swapping these two lines would run
        ' that init with Nothing as host.
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Admin = New _Admin_Admin
        ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Function = New _Admin_Function
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_SysCode = New _Admin_SysCode
        ASPX_Admin_SysCode.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_SysCode.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Email = New _Admin_Email
        ASPX_Admin_Email.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Email.Sytavex_Net_InitIncludeFiles()
        ' The mail configuration helper is built last. The Mail properties at the end of the class
        ' forward to it.
        ASPX_Inc_ConfigMail = New _Inc_ConfigMail
        ASPX_Inc_ConfigMail.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Inc_ConfigMail.Sytavex_Net_InitIncludeFiles()
    End Sub
    ''' <summary>
    ''' Call this only after Sytavex_Net_InitIncludeFiles. Every helper field is used directly, so a
    ''' call before init, or a second call, raises NullReferenceException on ASPX_Conn.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ' Each helper unloads before its field is cleared. Clearing first would make the unload
        ' call act on Nothing. The order matches the order used in Sytavex_Net_InitIncludeFiles.
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing
        ASPX_Admin_SysCode.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_SysCode = Nothing
        ASPX_Admin_Email.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Email = Nothing
        ASPX_Inc_ConfigMail.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Inc_ConfigMail = Nothing

    End Sub
    ''' <summary>
    ''' Runs the steps strictly in this order: set the host, create the helpers, then run the page
    ''' logic.
    ''' </summary>
    '保存会员: Action=Add 添加, Action=Edit&ID= 修改(密码留空则不变), 用户名不能为空也不能重复; Action=Check&ID= 审核通过并发邮件通知会员;
    'Action=Lock&ID= / UnLock&ID= 锁定/解锁; Action=Del&ID= 删除
    Public Sub Sytavex_Net_Page_Init()
        ' Only four helpers get a Page_Init call here. ASPX_Admin_SysCode and ASPX_Admin_Email get
        ' none, although the Check branch calls SendEmail on ASPX_Admin_Email. These calls run
        ' before any database work.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ASPX_Inc_ConfigMail.Sytavex_Net_Page_Init()
        ' Appending an empty string turns a missing query value into an empty string. Val turns a
        ' missing or non-numeric ID into 0, so ID=abc or no ID at all gives 0. Msg keeps "Saved."
        ' for Add, Edit, Lock and UnLock; only Check and Del replace it.
        Dim Action = Request.QueryString("Action") & "", ID = Val(Request.QueryString("ID") & ""), Msg = "Saved."
        ' One late-bound ADODB Command is used per step. Its parameters bind by position to the ?
        ' markers, so the Append calls must follow the order of the markers in CommandText.
        Dim cmd = CreateObject("ADODB.Command")
        ' Conn reads through to ASPX_Conn.Conn, so this line depends on the helpers built in
        ' Sytavex_Net_InitIncludeFiles.
        cmd.ActiveConnection = Conn
        ' Add and Edit share the validation and the field list. Edit also writes IsCheck and
        ' IsLock from the form, and it keeps the stored password when the password box is empty.
        If Action = "Add" Or Action = "Edit" Then
            Dim UserName = Trim(Request.Form("UserName") & ""), PassWord = Trim(Request.Form("PassWord") & "")
            ' An empty password is only rejected for Add. For Edit it means the PassWord column is
            ' left out of the update, so the stored value stays.
            If UserName = "" Or (Action = "Add" And PassWord = "") Then ReturnMsgBox("The user name and the password must not be empty.", "")
            ' Looks for another row with the same name. Excluding the row's own ID lets an Edit
            ' keep its current name. For Add, ID is 0 from Val, so only a row with ID 0 would be
            ' left out of the check.
            cmd.CommandText = "select ID from Sytavex_Member where UserName=? and ID<>?"
            ' In CreateParameter, 202 is the ADO type adVarWChar and direction 1 is adParamInput;
            ' the name is bound as a string of up to 50 characters.
            cmd.Parameters.Append(cmd.CreateParameter("name", 202, 1, 50, UserName))
            ' Type 3 is adInteger with size 4, used for every ID and flag parameter in this
            ' method.
            cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, ID))
            rs1 = cmd.Execute()
            ' Any returned row means the name belongs to a different member.
            If Not rs1.EOF Then ReturnMsgBox("This user name is taken.", "")
            rs1.Close()
            ' A fresh Command is needed because the old one still holds the name and id
            ' parameters. Reusing it would put those two in front of the field parameters and
            ' shift every positional binding by two.
            cmd = CreateObject("ADODB.Command")
            cmd.ActiveConnection = Conn
            ' sql1 is both the column list and the source of the parameters. Worked case: the 13
            ' base columns, plus IsCheck and IsLock for Edit, plus PassWord when one was typed.
            ' Edit with a new password gives 16 names; Add with a password gives 14.
            sql1 = "UserName,LevelID,TrueName,Gender,Email,Tel,Mobile,QQ,MSN,Company,Address,PostCode,Http" & IIf(Action = "Edit", ",IsCheck,IsLock", "") & IIf(PassWord <> "", ",PassWord", "")
            ' One parameter per name, appended in the order of sql1. That is the order in which
            ' the ? markers appear in both the insert and the update text built below.
            For Each f In Split(sql1, ",")
                If f = "PassWord" Then
                    ' The password column receives the value MD5 returns for the trimmed form
                    ' value with stype 32, not the typed text.
                    cmd.Parameters.Append(cmd.CreateParameter(f, 202, 1, 50, MD5(PassWord, 32)))
                ElseIf f = "LevelID" Or f = "Gender" Or f = "IsCheck" Or f = "IsLock" Then
                    ' These four columns are integers. Val makes a missing or non-numeric form
                    ' value 0, so an empty IsLock field sets IsLock to 0 on Edit.
                    cmd.Parameters.Append(cmd.CreateParameter(f, 3, 1, 4, Val(Request.Form(f) & "")))
                Else
                    ' Every other column is bound as a trimmed string of up to 255 characters. A
                    ' missing form field becomes an empty string.
                    cmd.Parameters.Append(cmd.CreateParameter(f, 202, 1, 255, Trim(Request.Form(f) & "")))
                End If
            Next
            If Action = "Add" Then
                ' Replace(Space(n), " ", "?,") turns n spaces into n "?," markers. With 14 names,
                ' UBound gives 13, so 14 markers follow, and the literals 1, 0, 0 and Now() fill
                ' IsCheck, IsLock, LoginTimes and AddTime: 18 columns, 18 values. A member added
                ' here starts with IsCheck 1 and IsLock 0.
                sql = "insert into Sytavex_Member (" & sql1 & ",IsCheck,IsLock,LoginTimes,AddTime) values (" & Replace(Space(UBound(Split(sql1, ",")) + 1), " ", "?,") & "1,0,0,Now())"
            Else
                ' Replacing each comma with "=?," and appending "=?" turns the list into
                ' UserName=?,LevelID=?,...,Http=?,IsCheck=?,IsLock=?, plus PassWord=? when a new
                ' password was typed.
                sql = "update Sytavex_Member set " & Replace(sql1, ",", "=?,") & "=? where ID=?"
                ' The id parameter is appended last because the where clause holds the last ?
                ' marker.
                cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, ID))
            End If
            cmd.CommandText = sql
            cmd.Execute()
        ElseIf Action = "Check" Then
            ' This lookup confirms that the member exists and fetches the name and address used in
            ' the mail.
            cmd.CommandText = "select UserName,Email from Sytavex_Member where ID=?"
            ' The id parameter appended here stays on the command.
            cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, ID))
            rs = cmd.Execute()
            If rs.EOF Then ReturnMsgBox("No such member.", "MemberList.aspx")
            ' The update reuses the command, so the id parameter appended for the select binds to
            ' its single marker without a second Append.
            cmd.CommandText = "update Sytavex_Member set IsCheck=1 where ID=?"
            ' rs is still open at this point. Its Email and UserName fields are read after the
            ' update, and it is closed at the end of the branch.
            cmd.Execute()
            Msg = "The member is approved."
            ' No mail is attempted when the Email field converts to an empty string.
            If rs("Email") & "" <> "" Then
                ' The user name is HTML-encoded because it is placed inside an HTML mail body.
                Dim result = ASPX_Admin_Email.SendEmail(rs("Email") & "", "Your member account is approved", "Hello " & Server.HtmlEncode(rs("UserName") & "") & ",<br />your member account has been approved: you can sign in now.")
                ' SendEmail's result is told apart by type. Any Boolean, True or False, is
                ' reported as a sent mail; any other value is appended to the message as the
                ' failure text.
                If TypeOf result Is Boolean Then Msg = Msg & " A mail told the member so." Else Msg = Msg & " The mail to the member was not sent: " & result
            End If
            rs.Close()
        ElseIf Action = "Lock" Or Action = "UnLock" Then
            cmd.CommandText = "update Sytavex_Member set IsLock=? where ID=?"
            ' Lock writes 1 and UnLock writes 0 into IsLock. The lock parameter comes before id,
            ' matching the marker order in the statement.
            cmd.Parameters.Append(cmd.CreateParameter("lock", 3, 1, 4, IIf(Action = "Lock", 1, 0)))
            cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, ID))
            cmd.Execute()
        ElseIf Action = "Del" Then
            cmd.CommandText = "delete from Sytavex_Member where ID=?"
            ' A missing or non-numeric ID becomes 0, so the statement then only matches a row
            ' whose ID is 0.
            cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, ID))
            cmd.Execute()
            Msg = "Deleted."
        Else
            ' Any other Action value, including an empty one, gets this message with
            ' MemberList.aspx as its target.
            ReturnMsgBox("Unknown action.", "MemberList.aspx")
        End If
        ' The closing report carries Msg, which by now holds "Saved.", the approval text with its
        ' mail note, or "Deleted.".
        ReturnMsgBox(Msg, "MemberList.aspx")
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This must come before Sytavex_Net_InitIncludeFiles. Otherwise every helper receives
        ' Nothing as its host.
        Sytavex_Net_Host_Class_Object = Me
        Sytavex_Net_InitIncludeFiles()
        ' Sytavex_Net_Page_Init calls Page_Init on helpers created by the line above, so these two
        ' calls cannot swap places.
        Sytavex_Net_Page_Init()
    End Sub

    '定义ASPX_Conn方法属性
    Public Property Conn()
        Get
            ' Conn, ConnStr and DB pass straight through to the connection helper. Reading or
            ' setting them before Sytavex_Net_InitIncludeFiles, or after the unload, dereferences
            ' Nothing.
            Conn = ASPX_Conn.Conn
        End Get
        Set(ByVal value)
            ASPX_Conn.Conn = value
        End Set
    End Property
    ''' <summary>
    ''' Keeps no copy in the page: each get and set reaches ASPX_Conn.ConnStr directly.
    ''' </summary>
    Public Property ConnStr()
        Get
            ConnStr = ASPX_Conn.ConnStr
        End Get
        Set(ByVal value)
            ASPX_Conn.ConnStr = value
        End Set
    End Property
    ''' <summary>
    ''' Forwards both ways to ASPX_Conn.DB, so a value set here is the value the helper sees.
    ''' </summary>
    Public Property DB()
        Get
            DB = ASPX_Conn.DB
        End Get
        Set(ByVal value)
            ASPX_Conn.DB = value
        End Set
    End Property
    '定义ASPX_Conn方法函数
    Public Function CloseConn()
        ' Both close functions hand back whatever value the connection helper's function returns,
        ' unchanged.
        CloseConn = ASPX_Conn.CloseConn()
    End Function
    Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs()
    End Function
    '定义ASPX_Conn方法函数END
    '定义ASPX_Conn方法END


    '定义ASPX_Admin_Function加密/解密方法属性
    Public Shared ReadOnly Property CE_Conn()
        Get
            ' The CE_ properties and Charsetutf8 are Shared and return fixed strings. They can be
            ' read without an instance and before any helper exists, and this class passes them on
            ' without interpreting them.
            CE_Conn = "FE00297C7FFFFFE20029632803010803010500010503010904000403010D080006030001030001"
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS()
        Get
            CE_RS = "FE0025D803010803010500010503010904000403010D080006030001030001"
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO()
        Get
            CE_FSO = "C0218501003DFFC0219453010003013E87BF"
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP()
        Get
            CE_HTTP = "86017C10A224130220C80B02B003B0FFC0217E00168503FE1A0320A01A05032020280E982A00FF41873D7D08753D7F08759F14A01F00F587C1802ED391048552B88E02168712853028A224770402034E1402FFFF94150C14008C200931324FC7FFE06038FF01056085"
        End Get
    End Property
    Public Shared ReadOnly Property Charsetutf8()
        Get
            ' Like the CE_ values, this fixed string comes from a Shared getter, so every call
            ' returns the same text.
            Charsetutf8 = "1200117E5F4B0F00300101010104151836D0BA0F0F"
        End Get
    End Property

#Region "ASPX_Admin_Function方法定义"

    '定义ASPX_Admin_Function方法属性
    Public Property InstalledObjects()
        Get
            ' This region forwards each member to ASPX_Admin_Function or to one of its nested
            ' helpers: ASPX_Inc_MD5, ASPX_Inc_NoHack, ASPX_Inc_Base64 and ASPX_Inc_Function.
            ' Getters read and setters write the helper's value directly.
            InstalledObjects = ASPX_Admin_Function.InstalledObjects
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.InstalledObjects = value
        End Set
    End Property
    Public Property o()
        Get
            ' Forwards to the helper's member named o, as it stands.
            o = ASPX_Admin_Function.o
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.o = value
        End Set
    End Property
    Public Property m_lOnBits()
        Get
            ' Reaches two levels down, so both ASPX_Admin_Function and its ASPX_Inc_MD5 member
            ' must be set or the access fails.
            m_lOnBits = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property
    Public Property m_l2Power()
        Get
            m_l2Power = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property
    Public Property server_v1()
        Get
            ' The NoHack properties that follow all read and write
            ' ASPX_Admin_Function.ASPX_Inc_NoHack, which must exist as well.
            server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
        End Set
    End Property
    Public Property server_v2()
        Get
            server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_AllStr()
        Get
            ' Setting any CSB_NoSqlHack property here changes the value held by ASPX_Inc_NoHack,
            ' so every holder of that helper sees the new value.
            CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Str()
        Get
            CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlGet()
        Get
            CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlPost()
        Get
            CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Get()
        Get
            CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Post()
        Get
            CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_i()
        Get
            CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
        End Set
    End Property
    ''' <summary>
    ''' The Base64 helper's own settable alphabet, separate from the Shared BASE_64_CHARACTERS
    ''' constant below. Setting one does not change the other.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS()
        Get
            sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property


    '定义ASPX_Admin_Function加密/解密方法函数
    Public Shared ReadOnly Property BITS_TO_A_BYTE()
        Get
            ' Eight bits to a byte times four bytes to a word gives the 32 returned by
            ' BITS_TO_A_WORD.
            BITS_TO_A_BYTE = 8
        End Get
    End Property
    Public Shared ReadOnly Property BYTES_TO_A_WORD()
        Get
            BYTES_TO_A_WORD = 4
        End Get
    End Property
    Public Shared ReadOnly Property BITS_TO_A_WORD()
        Get
            BITS_TO_A_WORD = 32
        End Get
    End Property
    Public Shared ReadOnly Property BASE_64_CHARACTERS()
        Get
            ' 26 upper-case letters, 26 lower-case letters, 10 digits, then + and /: 64
            ' characters, where a character's position is its 6-bit value. For example, A is 0, a
            ' is 26, 0 is 52 and / is 63.
            BASE_64_CHARACTERS = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/"
        End Get
    End Property
    Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
        ' Sytavex_Net_Page_Init reports every result and every validation error through this
        ' wrapper. The validation failures pass an empty gourl; the other calls pass
        ' MemberList.aspx.
        ASPX_Admin_Function.ReturnMsgBox(message, gourl)
    End Sub
    Public Sub ReturnNoBox(ByRef gourl)
        ASPX_Admin_Function.ReturnNoBox(gourl)
    End Sub
    Public Sub ReturnHtmlInfo(ByRef title, ByRef info, ByRef gourl)
        ASPX_Admin_Function.ReturnHtmlInfo(title, info, gourl)
    End Sub
    Public Sub ReturnHtmlInfo2(ByRef title, ByRef info)
        ASPX_Admin_Function.ReturnHtmlInfo2(title, info)
    End Sub
    Public Sub ReturnErrMessage(ByRef title, ByRef info)
        ASPX_Admin_Function.ReturnErrMessage(title, info)
    End Sub
    Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ' The four round steps take every argument ByRef and pass them on ByRef. Any change the
        ' MD5 helper makes to a, or to any other argument, reaches the caller's variable.
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
    End Sub

    Public Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
    End Sub

    Public Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
    End Sub

    Public Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
    End Sub
    Public Function CheckSytavexDomain()
        ' Returns the helper's result unchanged. The same holds for SytavexDomainFree below.
        CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain()
    End Function
    Public Function SytavexDomainFree()
        SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree()
    End Function
    '==========封装COM组件============

    Public Function CheckFile(ByRef FilePath)
        ' The file and folder wrappers in this block pass their path arguments ByRef straight to
        ' ASPX_Admin_Function and return its result as is.
        CheckFile = ASPX_Admin_Function.CheckFile(FilePath)
    End Function
    Public Function ReadText(ByRef Fileurl, ByRef Charset)
        ReadText = ASPX_Admin_Function.ReadText(Fileurl, Charset)
    End Function
    Public Function IsObjInstalled(ByRef strClassString)
        IsObjInstalled = ASPX_Admin_Function.IsObjInstalled(strClassString)
    End Function
    Public Function CreateDir(ByRef sPATH)
        CreateDir = ASPX_Admin_Function.CreateDir(sPATH)
    End Function
    Public Function CreateFolder(ByRef sPATH)
        CreateFolder = ASPX_Admin_Function.CreateFolder(sPATH)
    End Function
    Public Function DelFile(ByRef fPath)
        DelFile = ASPX_Admin_Function.DelFile(fPath)
    End Function
    '==========封装COM组件END============


    '==========常用函数封装============

    Public Function rannumkey(ByRef digits)
        ' The common-function wrappers below all follow one pattern: call the same-named function
        ' on ASPX_Admin_Function and return its result.
        rannumkey = ASPX_Admin_Function.rannumkey(digits)
    End Function
    Public Function FormatDate(ByRef sTime, ByRef Types)
        FormatDate = ASPX_Admin_Function.FormatDate(sTime, Types)
    End Function
    Public Function gotTopic(ByRef Sytavex_Net_Str, ByRef strlen)
        gotTopic = ASPX_Admin_Function.gotTopic(Sytavex_Net_Str, strlen)
    End Function
    Public Function getFileInfo(ByRef FileName)
        getFileInfo = ASPX_Admin_Function.getFileInfo(FileName)
    End Function
    Public Function getPathList(ByRef pathName)
        getPathList = ASPX_Admin_Function.getPathList(pathName)
    End Function
    Public Function getFileIcons(ByRef Sytavex_Net_Str)
        getFileIcons = ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
    End Function
    Public Function GetTotalSize(ByRef GetLocal, ByRef Sytavex_Net_GetType)
        GetTotalSize = ASPX_Admin_Function.GetTotalSize(GetLocal, Sytavex_Net_GetType)
    End Function
    Public Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
        DateToStr = ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function
    Public Function randomStr(ByRef intLength)
        randomStr = ASPX_Admin_Function.randomStr(intLength)
    End Function
    Public Function CopyFiles(ByRef TempSource, ByRef TempEnd)
        CopyFiles = ASPX_Admin_Function.CopyFiles(TempSource, TempEnd)
    End Function
    Public Function DeleteFiles(ByRef FilePath)
        DeleteFiles = ASPX_Admin_Function.DeleteFiles(FilePath)
    End Function
    Public Function FileExist(ByRef FilePath)
        FileExist = ASPX_Admin_Function.FileExist(FilePath)
    End Function
    Public Function DisI(ByRef b)
        DisI = ASPX_Admin_Function.DisI(b)
    End Function
    Public Function RD(ByVal sPath)
        ' RD and Path take sPath ByVal, unlike most wrappers here, so a change the helper makes to
        ' the argument does not reach the caller.
        RD = ASPX_Admin_Function.RD(sPath)
    End Function
    Public Function Path(ByVal sPath)
        Path = ASPX_Admin_Function.Path(sPath)
    End Function
    Public Function bc(ByRef t, ByRef s)
        bc = ASPX_Admin_Function.bc(t, s)
    End Function
    Public Function getcode()
        getcode = ASPX_Admin_Function.getcode()
    End Function
    Public Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
        ' Passes the sender, recipient, title and content through in that order. The Check branch
        ' instead mails through ASPX_Admin_Email.SendEmail.
        SendMyMail = ASPX_Admin_Function.SendMyMail(mailsend, tomail, title, content)
    End Function
    Public Function PermitLevelIF(ByRef levelstr)
        PermitLevelIF = ASPX_Admin_Function.PermitLevelIF(levelstr)
    End Function
    Public Function LoadHtmlStr(ByRef sPath)
        LoadHtmlStr = ASPX_Admin_Function.LoadHtmlStr(sPath)
    End Function
    Public Function ReadFile(ByRef filePath, ByRef CharSet)
        ReadFile = ASPX_Admin_Function.ReadFile(filePath, CharSet)
    End Function
    Public Function showcount(ByRef datatable, ByRef wherestr)
        showcount = ASPX_Admin_Function.showcount(datatable, wherestr)
    End Function
    Public Function GetContent(ByRef Sytavex_Net_Str, ByRef start, ByRef last, ByRef n)
        GetContent = ASPX_Admin_Function.GetContent(Sytavex_Net_Str, start, last, n)
    End Function
    Public Function addzero(ByRef ID)
        addzero = ASPX_Admin_Function.addzero(ID)
    End Function
    Public Function CheckShowTimes(ByRef TheChar, ByRef TheString)
        CheckShowTimes = ASPX_Admin_Function.CheckShowTimes(TheChar, TheString)
    End Function
    Public Function CopyFolders(ByRef fromfile, ByRef tofile)
        CopyFolders = ASPX_Admin_Function.CopyFolders(fromfile, tofile)
    End Function
    Public Function SetArchiveBit(ByRef filepath)
        SetArchiveBit = ASPX_Admin_Function.SetArchiveBit(filepath)
    End Function
    '==========常用函数封装END============
    Public Function LShift(ByRef lValue, ByRef iShiftBits)
        ' The bit helpers LShift, RShift, RotateLeft and AddUnsigned are reached through
        ' ASPX_Admin_Function.ASPX_Inc_MD5, like the round functions above.
        LShift = ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
    End Function

    Public Function RShift(ByRef lValue, ByRef iShiftBits)
        RShift = ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
    End Function

    Public Function RotateLeft(ByRef lValue, ByRef iShiftBits)
        RotateLeft = ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
    End Function

    Public Function AddUnsigned(ByRef lX, ByRef lY)
        AddUnsigned = ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function

    Public Function md5_F(ByRef x, ByRef y, ByRef z)
        md5_F = ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x, y, z)
    End Function

    Public Function md5_G(ByRef x, ByRef y, ByRef z)
        md5_G = ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x, y, z)
    End Function

    Public Function md5_H(ByRef x, ByRef y, ByRef z)
        md5_H = ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x, y, z)
    End Function

    Public Function md5_I(ByRef x, ByRef y, ByRef z)
        md5_I = ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x, y, z)
    End Function
    Public Function ConvertToWordArray(ByRef sMessage)
        ConvertToWordArray = ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    Public Function WordToHex(ByRef lValue)
        WordToHex = ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function
    Public Function MD5(ByRef sMessage, ByRef stype)
        ' The Add and Edit branches hash the password through this wrapper with stype 32. It needs
        ' both ASPX_Admin_Function and its ASPX_Inc_MD5 member.
        MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function
    Public Function InStrCheck(ByVal cValue, ByVal iValue)
        ' The form and display helpers from here to cutStr forward to ASPX_Inc_Function. Most of
        ' them take their values ByVal.
        InStrCheck = ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function
    Public Function CheckRadio(ByVal sValue, ByVal cValue)
        CheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function
    Public Function MCheckRadio(ByVal sValue, ByVal cValue)
        MCheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function
    Public Function CheckSelect(ByVal sValue, ByVal cValue)
        CheckSelect = ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function
    Public Function CheckNull(ByVal sValue, ByVal cValue)
        CheckNull = ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function
    Public Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue)
        CheckIsNo = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function
    Public Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue)
        CheckIsValue = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function
    Public Function TitleSignIcon(ByVal tValue)
        TitleSignIcon = ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function
    Public Function DiffDay(ByRef sTime)
        DiffDay = ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function
    Public Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
        IsNewIcon = ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function
    Public Function MyState(ByRef s)
        MyState = ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
    End Function
    Public Function FilterBadWord(ByRef c, ByRef b)
        FilterBadWord = ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c, b)
    End Function
    Public Function StopBadWord(ByRef c, ByRef b)
        StopBadWord = ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c, b)
    End Function
    Public Function StopReg(ByRef c, ByRef b)
        StopReg = ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c, b)
    End Function
    Public Function htmlencode2(ByRef Sytavex_Net_Str)
        htmlencode2 = ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function
    Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        cutStr = ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function
    Public Function Base64Encode(ByVal asContents)
        ' The Base64 wrappers reach ASPX_Inc_Base64. Unlike the others, strAnsi2Unicode passes its
        ' argument ByRef.
        Base64Encode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
    End Function
    Public Function Base64Decode(ByVal asContents)
        Base64Decode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
    End Function

    Public Function strUnicodeLen(ByVal asContents)
        strUnicodeLen = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
    End Function
    Public Function strUnicode2Ansi(ByVal asContents)
        strUnicode2Ansi = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
    End Function
    Public Function strAnsi2Unicode(ByRef asContents)
        strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function


#End Region


#Region "ASPX_Admin_SysCode方法定义"

    '定义ASPX_Admin_SysCode方法属性
    Public Property SytavexLangText
        Get
            ' The language text lives on ASPX_Admin_SysCode.ASPX_Inc_Language. Reading or setting
            ' it needs both objects in place.
            SytavexLangText = ASPX_Admin_SysCode.ASPX_Inc_Language.SytavexLangText
        End Get
        Set(ByVal value)
            ASPX_Admin_SysCode.ASPX_Inc_Language.SytavexLangText = value
        End Set
    End Property
    '定义ASPX_Admin_SysCode方法函数
    Public Sub runsub(ByRef label, ByRef pagelabel)
        ' runsub passes label and pagelabel ByRef, so a change the helper makes to either reaches
        ' the caller.
        ASPX_Admin_SysCode.runsub(label, pagelabel)
    End Sub
    Public Function LoadIndexTemplate()
        LoadIndexTemplate = ASPX_Admin_SysCode.LoadIndexTemplate()
    End Function
    Public Function LoadSearchTemplate()
        LoadSearchTemplate = ASPX_Admin_SysCode.LoadSearchTemplate()
    End Function
    Public Function LoadSitemapTemplate()
        LoadSitemapTemplate = ASPX_Admin_SysCode.LoadSitemapTemplate()
    End Function
    Public Function CreatHtmlCS(ByRef CID)
        ' The CreatHtml, show_ and Get wrappers in this region call the same-named member on
        ' ASPX_Admin_SysCode and return its result unchanged.
        CreatHtmlCS = ASPX_Admin_SysCode.CreatHtmlCS(CID)
    End Function
    Public Function CreatHtmlS(ByRef ID)
        CreatHtmlS = ASPX_Admin_SysCode.CreatHtmlS(ID)
    End Function
    Public Function CreatHtmlC(ByRef [ID])
        ' [ID] is the bracket-escaped form of the name ID. The argument still passes ByRef like
        ' the others.
        CreatHtmlC = ASPX_Admin_SysCode.CreatHtmlC([ID])
    End Function
    Public Function CreatHtmlDownC(ByRef [ID])
        CreatHtmlDownC = ASPX_Admin_SysCode.CreatHtmlDownC([ID])
    End Function
    Public Function CreatHtmlProC(ByRef [ID])
        CreatHtmlProC = ASPX_Admin_SysCode.CreatHtmlProC([ID])
    End Function
    Public Function CreatHtmlShopC(ByRef [ID])
        CreatHtmlShopC = ASPX_Admin_SysCode.CreatHtmlShopC([ID])
    End Function
    Public Function CreatHtmlJobC(ByRef [ID])
        CreatHtmlJobC = ASPX_Admin_SysCode.CreatHtmlJobC([ID])
    End Function
    Public Function CreatHtmlL(ByRef ParentID, ByRef DataTable, ByRef PerPage)
        CreatHtmlL = ASPX_Admin_SysCode.CreatHtmlL(ParentID, DataTable, PerPage)
    End Function
    Public Function CreatHtmlPC(ByRef [ID])
        CreatHtmlPC = ASPX_Admin_SysCode.CreatHtmlPC([ID])
    End Function
    Public Function CreatHtmlJobL()
        CreatHtmlJobL = ASPX_Admin_SysCode.CreatHtmlJobL()
    End Function
    Public Function CreatHtmlDownL(ByRef ParentID)
        CreatHtmlDownL = ASPX_Admin_SysCode.CreatHtmlDownL(ParentID)
    End Function
    Public Function CreatHtmlPicL(ByRef ParentID)
        CreatHtmlPicL = ASPX_Admin_SysCode.CreatHtmlPicL(ParentID)
    End Function
    Public Function CreatHtmlProL(ByRef ParentID)
        CreatHtmlProL = ASPX_Admin_SysCode.CreatHtmlProL(ParentID)
    End Function
    Public Function CreatHtmlShopL(ByRef ParentID)
        CreatHtmlShopL = ASPX_Admin_SysCode.CreatHtmlShopL(ParentID)
    End Function
    Public Function show_nav(ByRef menuid)
        show_nav = ASPX_Admin_SysCode.show_nav(menuid)
    End Function
    Public Function show_sitemap()
        show_sitemap = ASPX_Admin_SysCode.show_sitemap()
    End Function
    Public Function show_extclass(ByRef classid)
        show_extclass = ASPX_Admin_SysCode.show_extclass(classid)
    End Function
    Public Function show_loginbox(ByRef styleid)
        show_loginbox = ASPX_Admin_SysCode.show_loginbox(styleid)
    End Function
    Public Function show_search(ByRef styleid, ByRef pid)
        show_search = ASPX_Admin_SysCode.show_search(styleid, pid)
    End Function
    Public Function show_subnav(ByRef topid, ByRef curid, ByRef rnum)
        show_subnav = ASPX_Admin_SysCode.show_subnav(topid, curid, rnum)
    End Function
    Public Function show_productclass(ByRef topid, ByRef styleid, ByRef rnum)
        show_productclass = ASPX_Admin_SysCode.show_productclass(topid, styleid, rnum)
    End Function
    Public Function show_text(ByRef contentid)
        show_text = ASPX_Admin_SysCode.show_text(contentid)
    End Function
    Public Function show_feedback(ByRef id, ByRef linkurl)
        show_feedback = ASPX_Admin_SysCode.show_feedback(id, linkurl)
    End Function
    Public Function showstarsign(ByRef fillstr, ByRef curfillstr)
        showstarsign = ASPX_Admin_SysCode.showstarsign(fillstr, curfillstr)
    End Function
    Public Function show_topinfo(ByRef topid, ByRef parentid, ByRef sid, ByRef n, ByRef strlen, ByRef timeshow, ByRef ispic, ByRef showid)
        ' Eight arguments are forwarded in the same order the helper's show_topinfo takes them, so
        ' their positions must match.
        show_topinfo = ASPX_Admin_SysCode.show_topinfo(topid, parentid, sid, n, strlen, timeshow, ispic, showid)
    End Function
    Public Function show_topjob(ByRef n, ByRef timeshow)
        show_topjob = ASPX_Admin_SysCode.show_topjob(n, timeshow)
    End Function
    Public Function show_vote(ByRef vid, ByRef vstyle)
        show_vote = ASPX_Admin_SysCode.show_vote(vid, vstyle)
    End Function
    Public Function show_maillist()
        show_maillist = ASPX_Admin_SysCode.show_maillist()
    End Function
    Public Function show_ad(ByRef aid)
        show_ad = ASPX_Admin_SysCode.show_ad(aid)
    End Function
    Public Function show_topdown(ByRef topid, ByRef parentid, ByRef sid, ByRef n)
        show_topdown = ASPX_Admin_SysCode.show_topdown(topid, parentid, sid, n)
    End Function
    Public Function show_topshop(ByRef topid, ByRef parentid, ByRef sid, ByRef n, ByRef showwhat, ByRef showid)
        show_topshop = ASPX_Admin_SysCode.show_topshop(topid, parentid, sid, n, showwhat, showid)
    End Function
    Public Function show_toppic(ByRef topid, ByRef parentid, ByRef sid, ByRef n, ByRef showid)
        show_toppic = ASPX_Admin_SysCode.show_toppic(topid, parentid, sid, n, showid)
    End Function
    Public Function show_toppro(ByRef topid, ByRef parentid, ByRef sid, ByRef n, ByRef showwhat, ByRef showid)
        show_toppro = ASPX_Admin_SysCode.show_toppro(topid, parentid, sid, n, showwhat, showid)
    End Function
    Public Function show_proslider(ByRef topid, ByRef parentid, ByRef sid, ByRef n)
        show_proslider = ASPX_Admin_SysCode.show_proslider(topid, parentid, sid, n)
    End Function
    Public Function show_proimage(ByRef pid, ByRef sid)
        show_proimage = ASPX_Admin_SysCode.show_proimage(pid, sid)
    End Function
    Public Function show_listinfo(ByRef parentid, ByRef strlen, ByRef timeshow, ByRef ispic, ByRef listpage)
        show_listinfo = ASPX_Admin_SysCode.show_listinfo(parentid, strlen, timeshow, ispic, listpage)
    End Function
    Public Function show_listjob(ByRef listpage)
        show_listjob = ASPX_Admin_SysCode.show_listjob(listpage)
    End Function
    Public Function show_applyjob()
        show_applyjob = ASPX_Admin_SysCode.show_applyjob()
    End Function
    Public Function show_listdown(ByRef parentid, ByRef listpage)
        show_listdown = ASPX_Admin_SysCode.show_listdown(parentid, listpage)
    End Function
    Public Function GetExtName(ByRef SetName)
        GetExtName = ASPX_Admin_SysCode.GetExtName(SetName)
    End Function
    Public Function show_listpic(ByRef parentid, ByRef listpage)
        show_listpic = ASPX_Admin_SysCode.show_listpic(parentid, listpage)
    End Function
    Public Function show_listpro(ByRef parentid, ByRef showwhat, ByRef listpage)
        show_listpro = ASPX_Admin_SysCode.show_listpro(parentid, showwhat, listpage)
    End Function
    Public Function show_listshop(ByRef parentid, ByRef showwhat, ByRef listpage)
        show_listshop = ASPX_Admin_SysCode.show_listshop(parentid, showwhat, listpage)
    End Function
    Public Function show_link(ByRef cid, ByRef n, ByRef showid)
        show_link = ASPX_Admin_SysCode.show_link(cid, n, showid)
    End Function
    Public Function show_skinlist()
        show_skinlist = ASPX_Admin_SysCode.show_skinlist()
    End Function
    Public Function makefntype(ByRef datestr, ByRef types, ByRef catalogid, ByRef ID)
        makefntype = ASPX_Admin_SysCode.makefntype(datestr, types, catalogid, ID)
    End Function
    Public Function makefndiy(ByRef fstr, ByRef catalogid)
        makefndiy = ASPX_Admin_SysCode.makefndiy(fstr, catalogid)
    End Function
    Public Function ReplaceBadChar(ByRef strChar)
        ReplaceBadChar = ASPX_Admin_SysCode.ReplaceBadChar(strChar)
    End Function
    Public Function AddToDic(ByRef reg, ByRef Key, ByRef Index, ByRef Sytavex_Net_Str, ByRef dic)
        ' All five arguments, including dic, pass ByRef, so the helper can update the caller's dic
        ' variable.
        AddToDic = ASPX_Admin_SysCode.AddToDic(reg, Key, Index, Sytavex_Net_Str, dic)
    End Function
    Public Function Keyword(ByRef Sytavex_Net_Str)
        Keyword = ASPX_Admin_SysCode.Keyword(Sytavex_Net_Str)
    End Function


    Public Function LoadTemplate(ByRef ParentID, ByRef Types)
        ' From here the region forwards to ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode, one level
        ' deeper, so both objects must exist.
        LoadTemplate = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.LoadTemplate(ParentID, Types)
    End Function
    Public Function CreatHtmlSearch()
        CreatHtmlSearch = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.CreatHtmlSearch()
    End Function
    Public Function CreatHtmlSitemap()
        CreatHtmlSitemap = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.CreatHtmlSitemap()
    End Function
    Public Function LoadFName(ByRef ParentID, ByRef Types)
        LoadFName = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.LoadFName(ParentID, Types)
    End Function
    Public Function LoadTemplateID(ByRef ID, ByRef CatalogID)
        LoadTemplateID = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.LoadTemplateID(ID, CatalogID)
    End Function
    Public Function LoadAdTemplate(ByRef SID)
        LoadAdTemplate = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.LoadAdTemplate(SID)
    End Function
    Public Function LoadShowTemplate(ByRef SID)
        LoadShowTemplate = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.LoadShowTemplate(SID)
    End Function
    Public Function ShowHtml(ByRef cpage)
        ShowHtml = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.ShowHtml(cpage)
    End Function
    Public Function CreatHtmlIndex()
        CreatHtmlIndex = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.CreatHtmlIndex()
    End Function
    Public Function CreatHtmlIndex2(ByRef CID)
        CreatHtmlIndex2 = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.CreatHtmlIndex2(CID)
    End Function
    Public Function show_prenextinfo(ByRef parentid, ByRef id)
        show_prenextinfo = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.show_prenextinfo(parentid, id)
    End Function
    Public Function show_prenextpro(ByRef parentid, ByRef id)
        show_prenextpro = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.show_prenextpro(parentid, id)
    End Function
    Public Function makesfntype(ByRef catalogid)
        makesfntype = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.makesfntype(catalogid)
    End Function
    Public Function GetSFName(ByRef CatalogID)
        GetSFName = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetSFName(CatalogID)
    End Function
    Public Function GetLFName(ByRef CatalogID)
        GetLFName = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetLFName(CatalogID)
    End Function
    Public Function GetLinkUrl(ByRef CID)
        GetLinkUrl = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetLinkUrl(CID)
    End Function
    Public Function GetDFName(ByRef CatalogID)
        GetDFName = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetDFName(CatalogID)
    End Function
    Public Function GetFolderName(ByRef ID)
        GetFolderName = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetFolderName(ID)
    End Function
    Public Function GetCatalogName(ByRef [ID])
        GetCatalogName = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetCatalogName([ID])
    End Function
    Public Function GetCatalogName2(ByRef [ID])
        GetCatalogName2 = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetCatalogName2([ID])
    End Function
    Public Function GetSkinLID(ByRef [ID], ByRef SysSkinID)
        ' The three GetSkin wrappers take an ID and a SysSkinID in the same order and return the
        ' nested helper's result.
        GetSkinLID = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetSkinLID([ID], SysSkinID)
    End Function
    Public Function GetSkinCID(ByRef [ID], ByRef SysSkinID)
        GetSkinCID = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetSkinCID([ID], SysSkinID)
    End Function
    Public Function GetSkinSID(ByRef [ID], ByRef SysSkinID)
        GetSkinSID = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetSkinSID([ID], SysSkinID)
    End Function

#End Region


#Region "ASPX_Inc_ConfigMail变量/方法定义"

    Public Property sqlcmail
        Get
            ' The mail-configuration properties keep no value in the page. Each get and set
            ' reaches ASPX_Inc_ConfigMail, the last helper Sytavex_Net_InitIncludeFiles builds.
            sqlcmail = ASPX_Inc_ConfigMail.sqlcmail
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigMail.sqlcmail = value
        End Set
    End Property
    Public Property rscmail
        Get
            rscmail = ASPX_Inc_ConfigMail.rscmail
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigMail.rscmail = value
        End Set
    End Property
    Public Property cachemaildata
        Get
            ' Setting cachemaildata here replaces the helper's value itself, so later reads
            ' through either the page or the helper return the new value.
            cachemaildata = ASPX_Inc_ConfigMail.cachemaildata
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigMail.cachemaildata = value
        End Set
    End Property
    Public Property MailObject
        Get
            MailObject = ASPX_Inc_ConfigMail.MailObject
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigMail.MailObject = value
        End Set
    End Property
    Public Property MailServer
        Get
            MailServer = ASPX_Inc_ConfigMail.MailServer
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigMail.MailServer = value
        End Set
    End Property
    Public Property MailName
        Get
            MailName = ASPX_Inc_ConfigMail.MailName
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigMail.MailName = value
        End Set
    End Property
    Public Property MailPassword
        Get
            ' Like the other mail settings, the password is held on ASPX_Inc_ConfigMail; the page
            ' only reads and writes it there.
            MailPassword = ASPX_Inc_ConfigMail.MailPassword
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigMail.MailPassword = value
        End Set
    End Property
    Public Property MailAddress
        Get
            ' Last mail property. Once Sytavex_Net_UnloadIncludeFiles clears ASPX_Inc_ConfigMail,
            ' any of these mail properties fails on Nothing.
            MailAddress = ASPX_Inc_ConfigMail.MailAddress
        End Get
        Set(ByVal value)
            ASPX_Inc_ConfigMail.MailAddress = value
        End Set
    End Property

#End Region


End Class
