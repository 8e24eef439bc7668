' Builds the member-centre page that renders an edit form for the member whose ID comes from
' ASPX_MemberCENTER_Admin.UserID. Page_Load makes this page the host object, creates the include
' modules and hands each that host, then runs Page_Init. Page_Init runs the connection, admin,
' function and config modules' own Page_Init, reads one Sytavex_Member row, and writes header,
' left column, form and footer in that order. Almost every other member forwards to a module
' field, so the modules must exist before any of them is touched.
#If DEBUG Then
Option Explicit Off
#Else
Option Explicit Off
#End If


Imports System
'-----------------------------------------------------------------------
' Code behind class for web form/user control Sytavex.Web._MemberCENTER_Edit
'-----------------------------------------------------------------------

Partial Public Class _MemberCENTER_Edit
	Inherits System.Web.UI.Page

#Region "Code behind class for Sytavex Net"

#Region "Declare"
    '声明全局变量
    Public Sytavex_Net_Host_Class_Object As Object

    '带入Conn，Rs到Page共享
    Public sql As Object
    ''' <summary>
    ''' Holds the ADODB recordset that Page_Init opens for the member row. It is public, so the
    ''' included modules can reach it through the host object. Page_Init closes it once every form
    ''' field has been written.
    ''' </summary>
    Public rs As Object


    '带入Conn中的服务器变量到本页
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

    '带入Conn中的语言包变量到本页
    Public SytavexLanguage As Object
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
    ''' <summary>
    ''' The ten labels LangTrueName, LangEmail, LangTel, LangMobile, LangQQ, LangMSN, LangCompany,
    ''' LangAddress, LangPostCode and LangHttp are paired by position with the column names in
    ''' Page_Init. They go into the HTML as they are, without HtmlEncode, unlike the record values
    ''' placed beside them.
    ''' </summary>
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
    Public LangJobEnd As Object
    Public LangJobStart As Object
    Public LangJobManage As Object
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
    Public LangFeedBoxMsg As Object

    '声明includes文件
    Public ASPX_Conn As _Conn
    ''' <summary>
    ''' Supplies the UserID that selects which Sytavex_Member row the form edits.
    ''' </summary>
    Public ASPX_MemberCENTER_Admin As _MemberCENTER_Admin
    ''' <summary>
    ''' Holds the nested ASPX_Inc_MD5, ASPX_Inc_Language and ASPX_Inc_Function objects. Many
    ''' forwarding members reach through this field, so it has to be set before they are called.
    ''' </summary>
    Public ASPX_Function As _Function
    ''' <summary>
    ''' Backs every site-setting property from sqlsetting to dataskin. Those properties store
    ''' nothing on this page.
    ''' </summary>
    Public ASPX_Inc_ConfigSetting As _Inc_ConfigSetting
    ''' <summary>
    ''' Header, Left and Footer produce output only from their own Page_Init. Page_Init calls them
    ''' around the form so that their markup frames it.
    ''' </summary>
    Public ASPX_MemberCENTER_Header As _MemberCENTER_Header
    Public ASPX_MemberCENTER_Left As _MemberCENTER_Left
    Public ASPX_MemberCENTER_Footer As _MemberCENTER_Footer

#End Region

    '初始化includes文件
    Public Sub Sytavex_Net_InitIncludeFiles()
        ' Each module is created, given the same host object, and then initialised, in the same
        ' order used by Sytavex_Net_UnloadIncludeFiles. Page_Load sets
        ' Sytavex_Net_Host_Class_Object before calling this, so every module receives this page
        ' rather than Nothing.
        ASPX_Conn = New _Conn
        ' The host is handed over before the module's own Sytavex_Net_InitIncludeFiles runs, so
        ' that init already sees this page as its host.
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ASPX_MemberCENTER_Admin = New _MemberCENTER_Admin
        ASPX_MemberCENTER_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_MemberCENTER_Admin.Sytavex_Net_InitIncludeFiles()
        ASPX_Function = New _Function
        ASPX_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Function.Sytavex_Net_InitIncludeFiles()
        ASPX_Inc_ConfigSetting = New _Inc_ConfigSetting
        ASPX_Inc_ConfigSetting.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Inc_ConfigSetting.Sytavex_Net_InitIncludeFiles()
        ASPX_MemberCENTER_Header = New _MemberCENTER_Header
        ASPX_MemberCENTER_Header.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_MemberCENTER_Header.Sytavex_Net_InitIncludeFiles()
        ASPX_MemberCENTER_Left = New _MemberCENTER_Left
        ASPX_MemberCENTER_Left.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_MemberCENTER_Left.Sytavex_Net_InitIncludeFiles()
        ASPX_MemberCENTER_Footer = New _MemberCENTER_Footer
        ASPX_MemberCENTER_Footer.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_MemberCENTER_Footer.Sytavex_Net_InitIncludeFiles()
    End Sub

    '卸载includes文件
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        '单元过程调用
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ' Each module is unloaded and then dropped. This only works after
        ' Sytavex_Net_InitIncludeFiles has finished: a module that was never created is Nothing
        ' here and the call throws. After unloading, every forwarding member below fails until
        ' init runs again.
        ASPX_Conn = Nothing
        ' The modules are unloaded in the same order they were created, and each field is cleared
        ' right after its module unloads.
        ASPX_MemberCENTER_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_MemberCENTER_Admin = Nothing
        ASPX_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Function = Nothing
        ASPX_Inc_ConfigSetting.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Inc_ConfigSetting = Nothing
        ASPX_MemberCENTER_Header.Sytavex_Net_UnloadIncludeFiles()
        ASPX_MemberCENTER_Header = Nothing
        ASPX_MemberCENTER_Left.Sytavex_Net_UnloadIncludeFiles()
        ASPX_MemberCENTER_Left = Nothing
        ASPX_MemberCENTER_Footer.Sytavex_Net_UnloadIncludeFiles()
        ASPX_MemberCENTER_Footer = Nothing
    End Sub

    '修改资料表单: 登录会员的资料, 提交到 EditSave.aspx
    Public Sub Sytavex_Net_Page_Init()
        ' Conn, which is read a few lines below, comes from ASPX_Conn, and ASPX_Conn's Page_Init
        ' runs first. The admin module's Page_Init also runs before UserID is read for the query.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_MemberCENTER_Admin.Sytavex_Net_Page_Init()
        ASPX_Function.Sytavex_Net_Page_Init()
        ASPX_Inc_ConfigSetting.Sytavex_Net_Page_Init()
        ' Under Option Explicit Off these locals are untyped Objects. cmd is a late-bound COM
        ' ADODB.Command, so a mistyped member name only fails at run time.
        Dim cmd = CreateObject("ADODB.Command"), names, labels, i
        cmd.ActiveConnection = Conn
        cmd.CommandText = "select * from Sytavex_Member where ID=?"
        ' In ADO, type 3 is a 4-byte integer and direction 1 is input, which matches size 4.
        ' UserID is bound to the single ? placeholder, so its value is never placed into the SQL
        ' text.
        cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, ASPX_MemberCENTER_Admin.UserID))
        ' Page_Init does not test rs.EOF. If no row matches UserID, the first field read,
        ' rs("UserName"), raises an ADO error and no form is written.
        rs = cmd.Execute()
        ' Header and Left run after the query but before any form markup. Their output precedes
        ' the form, and rs is already open while they run.
        ASPX_MemberCENTER_Header.Sytavex_Net_Page_Init()
        ASPX_MemberCENTER_Left.Sytavex_Net_Page_Init()
        ' This page only renders the form. The posted fields are handled by EditSave.aspx, and
        ' their names must match what that page reads.
        Response.Write("<h2>Edit profile</h2><form method=""post"" action=""EditSave.aspx"">")
        ' Appending "" turns a DBNull column into an empty string before HtmlEncode. For example,
        ' a user name of a<b is written as a&lt;b. The user name is shown as text and not as an
        ' input, so it is not posted.
        Response.Write("<p>" & LangUserName & ": " & Server.HtmlEncode(rs("UserName") & "") & "</p>")
        ' The result of CheckRadio is placed inside each input tag just after its value attribute.
        ' With Gender 1, only the first call is given a match, and with Gender 0 only the second.
        Response.Write("<p>" & LangGender & ": <input type=""radio"" name=""Gender"" value=""1""" & CheckRadio(rs("Gender"), 1) & " />" & LangMale & " <input type=""radio"" name=""Gender"" value=""0""" & CheckRadio(rs("Gender"), 0) & " />" & LangFemale & "</p>")
        ' Each entry serves both as the form field name and as the recordset column name. For
        ' example, at i = 2 the input is named Tel, filled from rs("Tel"), and labelled with
        ' LangTel.
        names = Split("TrueName,Email,Tel,Mobile,QQ,MSN,Company,Address,PostCode,Http", ",")
        labels = New Object() {LangTrueName, LangEmail, LangTel, LangMobile, LangQQ, LangMSN, LangCompany, LangAddress, LangPostCode, LangHttp}
        ' UBound(names) is 9, so the loop runs ten times and reads labels(0) to labels(9). A new
        ' field has to be added to both arrays at the same position, or the labels shift or go out
        ' of range.
        For i = 0 To UBound(names)
            ' HtmlEncode also encodes double quotes, so a stored value that contains " stays
            ' inside the value attribute. The maxlength of 100 is enforced only by the browser.
            Response.Write("<p>" & labels(i) & ": <input type=""text"" name=""" & names(i) & """ maxlength=""100"" value=""" & Server.HtmlEncode(rs(names(i)) & "") & """ /></p>")
        Next
        ' Reset restores the values loaded from the record, not empty fields, because each input
        ' carries its value attribute.
        Response.Write("<p><input type=""submit"" value=""" & LangSubmit & """ /> <input type=""reset"" value=""" & LangReset & """ /></p></form>")
        ' The recordset is closed only after all eleven fields have been read. The footer that
        ' follows does not use it.
        rs.Close()
        ' The footer is written last so its markup closes the page after the form.
        ASPX_MemberCENTER_Footer.Sytavex_Net_Page_Init()
    End Sub
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The condition is constant, so the host object is always set to this page before the
        ' modules are created.
        If True Then
            '将当前对象注入Qianbo.Net模块，使其成为全局变量
            Sytavex_Net_Host_Class_Object = Me
        End If
        ' Sytavex_Net_Page_Init comes after the modules exist, because most members of this page
        ' forward into those modules and throw NullReferenceException while they are still
        ' Nothing.
        Me.Sytavex_Net_InitIncludeFiles()
        Me.Sytavex_Net_Page_Init()
    End Sub

#Region "引入函数"

    ''' <summary>
    ''' The connection that Page_Init hands to the ADODB command. Reading or setting it goes
    ''' straight through to ASPX_Conn.Conn, so the page and the module share one value.
    ''' </summary>
    Public Property Conn As Object
        Get
            Return ASPX_Conn.Conn
        End Get
        Set(value As Object)
            ASPX_Conn.Conn = value
        End Set
    End Property
    Public Property ConnStr As Object
        Get
            Return ASPX_Conn.ConnStr
        End Get
        Set(value As Object)
            ASPX_Conn.ConnStr = value
        End Set
    End Property
    Public Property DB As Object
        Get
            Return ASPX_Conn.DB
        End Get
        Set(value As Object)
            ASPX_Conn.DB = value
        End Set
    End Property
    ''' <summary>
    ''' CloseConn and CloseRs act on ASPX_Conn and return whatever its versions return. Page_Init
    ''' closes rs itself and calls neither.
    ''' </summary>
    Public Function CloseConn()
        Return ASPX_Conn.CloseConn()
    End Function
    Public Function CloseRs()
        Return ASPX_Conn.CloseRs()
    End Function
    ''' <summary>
    ''' These shared properties read fixed positions of Base64Char.Chars and touch no module. Unlike
    ''' the instance members, they work before init and after unload.
    ''' </summary>
    Public ReadOnly Shared Property CE_Conn As Object
        Get
            Return Base64Char.Chars(1181916)
        End Get
    End Property
    Public ReadOnly Shared Property CE_RS As Object
        Get
            Return Base64Char.Chars(1181952)
        End Get
    End Property
    Public ReadOnly Shared Property CE_FSO As Object
        Get
            Return Base64Char.Chars(1181986)
        End Get
    End Property
    Public ReadOnly Shared Property CE_HTTP As Object
        Get
            Return Base64Char.Chars(1182042)
        End Get
    End Property
    Public ReadOnly Shared Property Charsetutf8 As Object
        Get
            Return Base64Char.Chars(1182080)
        End Get
    End Property
    ''' <summary>
    ''' BITS_TO_A_BYTE is 8 and BYTES_TO_A_WORD is 4, so BITS_TO_A_WORD is 4 × 8 = 32, written as
    ''' &amp;H20. They are shared constants and need no module.
    ''' </summary>
    Public ReadOnly Shared Property BITS_TO_A_BYTE As Object
        Get
            Return &H8
        End Get
    End Property
    Public ReadOnly Shared Property BYTES_TO_A_WORD As Object
        Get
            Return &H4
        End Get
    End Property
    Public ReadOnly Shared Property BITS_TO_A_WORD As Object
        Get
            Return &H20
        End Get
    End Property
    ''' <summary>
    ''' This property reaches two levels down, ASPX_Function then ASPX_Inc_MD5, so both objects must
    ''' be non-Nothing for get or set to work.
    ''' </summary>
    Public Property m_lOnBits As Object
        Get
            Return ASPX_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(value As Object)
            ASPX_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property
    Public Property m_l2Power As Object
        Get
            Return ASPX_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(value As Object)
            ASPX_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property
    ''' <summary>
    ''' Reads and writes the language text held by ASPX_Function.ASPX_Inc_Language, so a value set
    ''' here is the one that module sees.
    ''' </summary>
    Public Property SytavexLangText As Object
        Get
            Return ASPX_Function.ASPX_Inc_Language.SytavexLangText
        End Get
        Set(value As Object)
            ASPX_Function.ASPX_Inc_Language.SytavexLangText = value
        End Set
    End Property
    ''' <summary>
    ''' Both arguments are passed ByRef all the way through. If the module reassigns message or
    ''' gourl, the caller's own variable changes too.
    ''' </summary>
    Public Sub ReturnMsgBox(ByRef message As Object, ByRef gourl As Object)
        ASPX_Function.ReturnMsgBox(message, gourl)
    End Sub
    Public Sub ReturnMsgBoxB2(ByRef message As Object)
        ASPX_Function.ReturnMsgBoxB2(message)
    End Sub
    Public Sub ReturnMsgBoxB3(ByRef message As Object)
        ASPX_Function.ReturnMsgBoxB3(message)
    End Sub
    Public Sub ReturnMsgBoxB4(ByRef message As Object)
        ASPX_Function.ReturnMsgBoxB4(message)
    End Sub
    ''' <summary>
    ''' md5_FF through md5_II forward every argument ByRef. Any update the MD5 module makes to a, or
    ''' to any other argument, lands in the caller's variable.
    ''' </summary>
    Public Sub md5_FF(ByRef a As Object, ByRef b As Object, ByRef c As Object, ByRef d As Object, ByRef x As Object, ByRef s As Object, ByRef ac As Object)
        ASPX_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_GG(ByRef a As Object, ByRef b As Object, ByRef c As Object, ByRef d As Object, ByRef x As Object, ByRef s As Object, ByRef ac As Object)
        ASPX_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_HH(ByRef a As Object, ByRef b As Object, ByRef c As Object, ByRef d As Object, ByRef x As Object, ByRef s As Object, ByRef ac As Object)
        ASPX_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_II(ByRef a As Object, ByRef b As Object, ByRef c As Object, ByRef d As Object, ByRef x As Object, ByRef s As Object, ByRef ac As Object)
        ASPX_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
    End Sub
    Public Function SendMyMail(ByRef mailsend As Object, ByRef tomail As Object, ByRef title As Object, ByRef content As Object)
        Return ASPX_Function.SendMyMail(mailsend, tomail, title, content)
    End Function
    ''' <summary>
    ''' LShift, RShift and RotateLeft return the MD5 module's result unchanged. This page does no
    ''' range checking on iShiftBits.
    ''' </summary>
    Public Function LShift(ByRef lValue As Object, ByRef iShiftBits As Object)
        Return ASPX_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
    End Function
    Public Function RShift(ByRef lValue As Object, ByRef iShiftBits As Object)
        Return ASPX_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
    End Function
    Public Function RotateLeft(ByRef lValue As Object, ByRef iShiftBits As Object)
        Return ASPX_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
    End Function
    ''' <summary>
    ''' Returns whatever sum ASPX_Inc_MD5.AddUnsigned produces for lX and lY. The page only
    ''' forwards.
    ''' </summary>
    Public Function AddUnsigned(ByRef lX As Object, ByRef lY As Object)
        Return ASPX_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function
    Public Function md5_F(ByRef x As Object, ByRef y As Object, ByRef z As Object)
        Return ASPX_Function.ASPX_Inc_MD5.md5_F(x, y, z)
    End Function
    Public Function md5_G(ByRef x As Object, ByRef y As Object, ByRef z As Object)
        Return ASPX_Function.ASPX_Inc_MD5.md5_G(x, y, z)
    End Function
    Public Function md5_H(ByRef x As Object, ByRef y As Object, ByRef z As Object)
        Return ASPX_Function.ASPX_Inc_MD5.md5_H(x, y, z)
    End Function
    Public Function md5_I(ByRef x As Object, ByRef y As Object, ByRef z As Object)
        Return ASPX_Function.ASPX_Inc_MD5.md5_I(x, y, z)
    End Function
    Public Function ConvertToWordArray(ByRef sMessage As Object)
        Return ASPX_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    Public Function WordToHex(ByRef lValue As Object)
        Return ASPX_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function
    ''' <summary>
    ''' Delegates the whole digest to ASPX_Inc_MD5.MD5. stype is passed through as is, so the output
    ''' format is decided there.
    ''' </summary>
    Public Function MD5(ByRef sMessage As Object, ByRef stype As Object)
        Return ASPX_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function
    ''' <summary>
    ''' Parameters declared without a type or ByRef default to ByVal Object. Unlike the MD5 and
    ''' message-box wrappers above, these helpers cannot change the caller's variables.
    ''' </summary>
    Public Function InStrCheck(cValue, iValue)
        Return ASPX_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function
    ''' <summary>
    ''' This is the helper Page_Init uses to mark the stored gender radio button. It forwards to
    ''' ASPX_Inc_Function.
    ''' </summary>
    Public Function CheckRadio(sValue, cValue)
        Return ASPX_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function
    Public Function MCheckRadio(sValue, cValue)
        Return ASPX_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function
    Public Function CheckSelect(sValue, cValue)
        Return ASPX_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function
    Public Function CheckNull(sValue, cValue)
        Return ASPX_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function
    Public Function CheckIsNo(sValue, isValue, noValue)
        Return ASPX_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function
    Public Function CheckIsValue(cValue, tValue, isValue)
        Return ASPX_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function
    ''' <summary>
    ''' FormatDate and DateToStr pass their arguments ByRef to ASPX_Inc_Function and return its
    ''' result directly.
    ''' </summary>
    Public Function FormatDate(ByRef sTime As Object, ByRef Types As Object)
        Return ASPX_Function.ASPX_Inc_Function.FormatDate(sTime, Types)
    End Function
    Public Function DateToStr(ByRef Sytavex_Net_DateTime As Object, ByRef ShowType As Object)
        Return ASPX_Function.ASPX_Inc_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function
    Public Function TitleSignIcon(tValue)
        Return ASPX_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function
    Public Function DiffDay(ByRef sTime As Object)
        Return ASPX_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function
    Public Function IsNewIcon(ByRef sTime As Object, ByRef sShow As Object, ByRef sDay As Object)
        Return ASPX_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function
    Public Function MyState(ByRef s As Object)
        Return ASPX_Function.ASPX_Inc_Function.MyState(s)
    End Function
    ''' <summary>
    ''' FilterBadWord, StopBadWord and StopReg each forward c and b ByRef to ASPX_Inc_Function and
    ''' return its result.
    ''' </summary>
    Public Function FilterBadWord(ByRef c As Object, ByRef b As Object)
        Return ASPX_Function.ASPX_Inc_Function.FilterBadWord(c, b)
    End Function
    Public Function StopBadWord(ByRef c As Object, ByRef b As Object)
        Return ASPX_Function.ASPX_Inc_Function.StopBadWord(c, b)
    End Function
    Public Function StopReg(ByRef c As Object, ByRef b As Object)
        Return ASPX_Function.ASPX_Inc_Function.StopReg(c, b)
    End Function
    ''' <summary>
    ''' htmlencode2 is the module's own encoder. Page_Init uses Server.HtmlEncode instead.
    ''' </summary>
    Public Function htmlencode2(ByRef Sytavex_Net_Str As Object)
        Return ASPX_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function
    ''' <summary>
    ''' cutStr forwards both the string and strlen ByRef and returns whatever
    ''' ASPX_Inc_Function.cutStr produces.
    ''' </summary>
    Public Function cutStr(ByRef Sytavex_Net_Str As Object, ByRef strlen As Object)
        Return ASPX_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function

    ''' <summary>
    ''' From here to dataskin, each getter and setter reads or writes the matching member of
    ''' ASPX_Inc_ConfigSetting. A value set through this page is therefore the same value the config
    ''' module holds.
    ''' </summary>
    Public Property sqlsetting As Object
        Get
            Return ASPX_Inc_ConfigSetting.sqlsetting
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.sqlsetting = value
        End Set
    End Property
    Public Property rssetting As Object
        Get
            Return ASPX_Inc_ConfigSetting.rssetting
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.rssetting = value
        End Set
    End Property
    Public Property cachesysdata As Object
        Get
            Return ASPX_Inc_ConfigSetting.cachesysdata
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.cachesysdata = value
        End Set
    End Property
    Public Property TemplateHtml As Object
        Get
            Return ASPX_Inc_ConfigSetting.TemplateHtml
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.TemplateHtml = value
        End Set
    End Property
    Public Property FName As Object
        Get
            Return ASPX_Inc_ConfigSetting.FName
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.FName = value
        End Set
    End Property
    Public Property MainMenuID As Object
        Get
            Return ASPX_Inc_ConfigSetting.MainMenuID
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.MainMenuID = value
        End Set
    End Property
    Public Property SiteName As Object
        Get
            Return ASPX_Inc_ConfigSetting.SiteName
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.SiteName = value
        End Set
    End Property
    ''' <summary>
    ''' SiteIsClose and CloseIntro are only forwarded here. Page_Init renders the form without
    ''' reading either.
    ''' </summary>
    Public Property SiteIsClose As Object
        Get
            Return ASPX_Inc_ConfigSetting.SiteIsClose
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.SiteIsClose = value
        End Set
    End Property
    Public Property CloseIntro As Object
        Get
            Return ASPX_Inc_ConfigSetting.CloseIntro
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.CloseIntro = value
        End Set
    End Property
    Public Property CompanyName As Object
        Get
            Return ASPX_Inc_ConfigSetting.CompanyName
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.CompanyName = value
        End Set
    End Property
    Public Property CreatTime As Object
        Get
            Return ASPX_Inc_ConfigSetting.CreatTime
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.CreatTime = value
        End Set
    End Property
    Public Property SiteICP As Object
        Get
            Return ASPX_Inc_ConfigSetting.SiteICP
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.SiteICP = value
        End Set
    End Property
    Public Property AdminMail As Object
        Get
            Return ASPX_Inc_ConfigSetting.AdminMail
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.AdminMail = value
        End Set
    End Property
    Public Property HtmlPath As Object
        Get
            Return ASPX_Inc_ConfigSetting.HtmlPath
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.HtmlPath = value
        End Set
    End Property
    Public Property FNExtName As Object
        Get
            Return ASPX_Inc_ConfigSetting.FNExtName
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.FNExtName = value
        End Set
    End Property
    Public Property FNType As Object
        Get
            Return ASPX_Inc_ConfigSetting.FNType
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.FNType = value
        End Set
    End Property
    Public Property ProFNType As Object
        Get
            Return ASPX_Inc_ConfigSetting.ProFNType
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.ProFNType = value
        End Set
    End Property
    ''' <summary>
    ''' The PerPage settings are forwarded unchanged. This page shows one record and does no paging
    ''' of its own.
    ''' </summary>
    Public Property PerPageInfo As Object
        Get
            Return ASPX_Inc_ConfigSetting.PerPageInfo
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.PerPageInfo = value
        End Set
    End Property
    Public Property PerPagePic As Object
        Get
            Return ASPX_Inc_ConfigSetting.PerPagePic
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.PerPagePic = value
        End Set
    End Property
    Public Property PerPagePro As Object
        Get
            Return ASPX_Inc_ConfigSetting.PerPagePro
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.PerPagePro = value
        End Set
    End Property
    Public Property PerPageShop As Object
        Get
            Return ASPX_Inc_ConfigSetting.PerPageShop
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.PerPageShop = value
        End Set
    End Property
    Public Property PerPageDown As Object
        Get
            Return ASPX_Inc_ConfigSetting.PerPageDown
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.PerPageDown = value
        End Set
    End Property
    Public Property PerPageJob As Object
        Get
            Return ASPX_Inc_ConfigSetting.PerPageJob
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.PerPageJob = value
        End Set
    End Property
    Public Property NewIsClose As Object
        Get
            Return ASPX_Inc_ConfigSetting.NewIsClose
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.NewIsClose = value
        End Set
    End Property
    Public Property NewDays As Object
        Get
            Return ASPX_Inc_ConfigSetting.NewDays
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.NewDays = value
        End Set
    End Property
    Public Property SysSkinID As Object
        Get
            Return ASPX_Inc_ConfigSetting.SysSkinID
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.SysSkinID = value
        End Set
    End Property
    Public Property CateJobID As Object
        Get
            Return ASPX_Inc_ConfigSetting.CateJobID
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.CateJobID = value
        End Set
    End Property
    Public Property IndexTitle As Object
        Get
            Return ASPX_Inc_ConfigSetting.IndexTitle
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.IndexTitle = value
        End Set
    End Property
    Public Property IndexFileName As Object
        Get
            Return ASPX_Inc_ConfigSetting.IndexFileName
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.IndexFileName = value
        End Set
    End Property
    Public Property IndexKeywords As Object
        Get
            Return ASPX_Inc_ConfigSetting.IndexKeywords
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.IndexKeywords = value
        End Set
    End Property
    Public Property IndexDescription As Object
        Get
            Return ASPX_Inc_ConfigSetting.IndexDescription
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.IndexDescription = value
        End Set
    End Property
    Public Property SplitText As Object
        Get
            Return ASPX_Inc_ConfigSetting.SplitText
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.SplitText = value
        End Set
    End Property
    ''' <summary>
    ''' rsskin and sqlskin belong to the config module, separate from this page's own rs and sql
    ''' fields.
    ''' </summary>
    Public Property rsskin As Object
        Get
            Return ASPX_Inc_ConfigSetting.rsskin
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.rsskin = value
        End Set
    End Property
    Public Property sqlskin As Object
        Get
            Return ASPX_Inc_ConfigSetting.sqlskin
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.sqlskin = value
        End Set
    End Property
    Public Property show_indextemplate As Object
        Get
            Return ASPX_Inc_ConfigSetting.show_indextemplate
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.show_indextemplate = value
        End Set
    End Property
    Public Property show_cssjs As Object
        Get
            Return ASPX_Inc_ConfigSetting.show_cssjs
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.show_cssjs = value
        End Set
    End Property
    Public Property show_header As Object
        Get
            Return ASPX_Inc_ConfigSetting.show_header
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.show_header = value
        End Set
    End Property
    Public Property show_bottom As Object
        Get
            Return ASPX_Inc_ConfigSetting.show_bottom
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.show_bottom = value
        End Set
    End Property
    Public Property show_searchtemplate As Object
        Get
            Return ASPX_Inc_ConfigSetting.show_searchtemplate
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.show_searchtemplate = value
        End Set
    End Property
    Public Property show_sitemaptemplate As Object
        Get
            Return ASPX_Inc_ConfigSetting.show_sitemaptemplate
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.show_sitemaptemplate = value
        End Set
    End Property
    ''' <summary>
    ''' The last forwarded setting. Like the others, it throws while ASPX_Inc_ConfigSetting is
    ''' Nothing, that is, before init or after unload.
    ''' </summary>
    Public Property dataskin As Object
        Get
            Return ASPX_Inc_ConfigSetting.dataskin
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.dataskin = value
        End Set
    End Property


#End Region

#Region "共享的"

#End Region

#End Region

End Class
