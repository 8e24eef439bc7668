Imports System.Web.UI

Partial Public Class _Admin_KeywordUpdate
    Inherits Page

    ''' <summary>
    ''' Each helper field is Nothing until Sytavex_Net_InitIncludeFiles runs and again after
    ''' Sytavex_Net_UnloadIncludeFiles. The properties and functions of this class hold no state of
    ''' their own. Each one reads, writes or calls the matching member on one of these helpers, so
    ''' the helper holds the only copy.
    ''' </summary>
    Public ASPX_Conn As _Conn
    ''' <summary>
    ''' Built second and unloaded second. No property or function on this page forwards to it, so
    ''' the page reaches it only through the init, unload and page-setup calls.
    ''' </summary>
    Public ASPX_Admin_Admin As _Admin_Admin
    ''' <summary>
    ''' Backs every configuration property from sqlsetting through dataskin. In
    ''' Sytavex_Net_Page_Init its page setup runs only after the keyword command has executed. The
    ''' connection, admin and function helpers are set up before the request is read.
    ''' </summary>
    Public ASPX_Inc_ConfigSetting As _Inc_ConfigSetting
    ''' <summary>
    ''' Backs runsub, the template loaders, and the CreatHtml and show_ functions. Through its
    ''' nested ASPX_Admin_SysCodeEncode and ASPX_Inc_Language members it also backs the second-level
    ''' calls further down. Sytavex_Net_Page_Init sets up its nested language helper but does not
    ''' call this helper's own page setup.
    ''' </summary>
    Public ASPX_Admin_SysCode As _Admin_SysCode
    ''' <summary>
    ''' Backs the message, file and string functions. Through its nested ASPX_Inc_MD5,
    ''' ASPX_Inc_NoHack, ASPX_Inc_Function and ASPX_Inc_Base64 members it also backs the MD5 calls,
    ''' the server and CSB_NoSqlHack fields, the form helpers and the Base64 calls.
    ''' </summary>
    Public ASPX_Admin_Function As _Admin_Function

    ''' <summary>
    ''' Set to this page in Page_Load and handed to every helper before that helper's setup runs. It
    ''' holds Nothing until Page_Load assigns it.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object As Object
    ''' <summary>
    ''' These are page-level fields of this instance, all typed Object and starting as Nothing.
    ''' Unlike the properties below they are not forwarded, so values written here stay on the page
    ''' and are not copied into any helper by this class.
    ''' </summary>
    Public sql As Object, rs As Object, i As Object, IsSqlDataBase As Object, HttpUrl As Object, SytavexCopyRight As Object, SytavexXMLConfig As Object, DataBaseName As Object, ExtName As Object, SqlLocalName As Object, SqlDatabaseName As Object, SqlUsername As Object, SqlPassword As Object, AdminCheckID As Object, AdminCheckUserName As Object, AdminCheckPassWord As Object, AdminCheckIsAdmin As Object, AdminCheckLoginState As Object, SytavexLanguage As Object, LangSkinResult As Object, LangSkinMessage As Object, LangRunSubErr As Object, LangBarMessage As Object, LangSource As Object, LangAuthor As Object, LangPreNextNo As Object, LangInfoPre As Object, LangInfoNext As Object, LangProPre As Object, LangProNext As Object, LangNothing As Object, LangUserName As Object, LangPassword As Object, LangMemberReg As Object, LangSearchHigh As Object, LangSearchLow As Object, LangSearchNumber As Object, LangSelectDefault As Object, LangSelectClass As Object, LangSearchInfo As Object, LangSearchPro As Object, LangSInfoDefault As Object, LangSProDefault As Object, LangSearchErr As Object, LangSearchAdv As Object, LangSAdvIntro As Object, LangSystemErr As Object, LangSystemMsg As Object, LangTrueName As Object, LangGender As Object, LangBirthday As Object, LangIDNum As Object, LangMarry As Object, LangMarryNo As Object, LangMarryYes As Object, LangHeight As Object, LangHeightUnit As Object, LangLocation As Object, LangWorkYear As Object, LangEnLevel As Object, LangNormal As Object, LangGood As Object, LangVeryGood As Object, LangEnClass As Object, LangEnClassRem As Object, LangLanguage As Object, LangPCLevel As Object, LangEduLevel As Object, LangEdu1 As Object, LangEdu2 As Object, LangEdu3 As Object, LangEdu4 As Object, LangEdu5 As Object, LangEdu6 As Object, LangEduIntro As Object, LangWorkIntro As Object, LangSpecial As Object, LangJobFunction As Object, LangSalary As Object, LangSalaryRem As Object, LangAvaliDay As Object, LangAvaliDay1 As Object, LangAvaliDay2 As Object, LangAvaliDay3 As Object, LangAvaliDay4 As Object, LangAvaliDay5 As Object, LangAvaliDay6 As Object, LangSelfIntro As Object, LangMale As Object, LangFemale As Object, LangAge As Object, LangMobile As Object, LangTel As Object, LangEmail As Object, LangQQ As Object, LangMSN As Object, LangIndustry As Object, LangPosition As Object, LangCompany As Object, LangAddress As Object, LangPostCode As Object, LangHttp As Object, LangTitle As Object, LangContent As Object, LangIsMasterShow As Object, LangYes As Object, LangNo As Object, LangReset As Object, LangSubmit As Object, LangVoteSubmit As Object, LangVoteView As Object, LangVoteViewBtn As Object, LangCodeID As Object, LangPrice As Object, LangMPrice As Object, LangDetail As Object, LangOrder As Object, LangSPrice As Object, LangRMB As Object, LangPageFirst As Object, LangPagePrev As Object, LangPageNext As Object, LangPageLast As Object, LangPageTotal As Object, LangPageUnit As Object, LangPageCount As Object, LangJobSalary As Object, LangJobDetail As Object, LangJobName As Object, LangJobNum As Object, LangJobZone As Object, LangJobEnd As Object, LangJobStart As Object, LangJobManage As Object, LangApplyName As Object, LangApply As Object, LangdownNum As Object, LangdownFile As Object, LangProCode As Object, LangClickSelect As Object, LangNavHome As Object, LangMailSubmit As Object, LangMailCancel As Object, LangMailValue As Object, LangVCodeName As Object, LangVCode As Object, LangVCodeTitle As Object, LangFeedProName As Object, LangFeedProNum As Object, LangFeedBoxMsg As Object

    ''' <summary>
    ''' Builds the five helpers in a fixed order: connection, admin, configuration, page generation,
    ''' general functions. Every forwarding member below dereferences one of these fields, so none
    ''' of them may be used before this method runs. Until then the fields are Nothing and any
    ''' access raises NullReferenceException. Calling it again replaces the helpers with new
    ''' instances; this method does not unload the earlier ones.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()
        ' The connection helper is created first. If its constructor or setup throws, the
        ' exception leaves this method before any later helper is created, so on a fresh page the
        ' other four fields stay Nothing.
        ASPX_Conn = New _Conn()
        ' Each helper gets the host object before its own Sytavex_Net_InitIncludeFiles runs, so
        ' that setup already sees the page. The same assign-then-init order is repeated for every
        ' helper below.
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ' Helpers are set up one at a time. While this call runs on a fresh page, the admin,
        ' configuration, SysCode and function fields are still Nothing. Any forwarding member of
        ' this page backed by them would throw NullReferenceException if reached from inside this
        ' setup.
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Admin = New _Admin_Admin()
        ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
        ' Configuration is built third, so the connection and admin helpers have already finished
        ' their setup when it starts.
        ASPX_Inc_ConfigSetting = New _Inc_ConfigSetting()
        ASPX_Inc_ConfigSetting.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Inc_ConfigSetting.Sytavex_Net_InitIncludeFiles()
        ' The page-generation helper comes fourth. Its own setup runs before the function helper
        ' exists on this page.
        ASPX_Admin_SysCode = New _Admin_SysCode()
        ASPX_Admin_SysCode.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_SysCode.Sytavex_Net_InitIncludeFiles()
        ' The function helper is built last. Forwarders such as ReturnMsgBox, MD5 and the Base64
        ' calls depend on it, so on a fresh page they cannot be used from inside any earlier
        ' helper's setup.
        ASPX_Admin_Function = New _Admin_Function()
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ' Once this returns without an exception, all five fields hold new instances and every
        ' first-level forwarder has a target.
        ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
    End Sub

    ''' <summary>
    ''' Unloads each helper and then drops the page's reference to it. After this, every forwarding
    ''' property and function raises NullReferenceException; only the Shared constants keep working.
    ''' It assumes Sytavex_Net_InitIncludeFiles has run. If a field is still Nothing, the call on it
    ''' throws and the helpers after it stay loaded.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ' Helpers are released in the same order they were built, connection first, not in
        ' reverse. Each later helper's unload therefore runs after the connection helper has been
        ' unloaded and cleared on this page.
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ' Each field is cleared right after its unload call. A second call to this method
        ' therefore throws at its first line, because ASPX_Conn is Nothing by then.
        ASPX_Conn = Nothing
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing
        ASPX_Inc_ConfigSetting.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Inc_ConfigSetting = Nothing
        ASPX_Admin_SysCode.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_SysCode = Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ' Only the five helper fields are cleared. Sytavex_Net_Host_Class_Object and the
        ' page-level Object fields keep whatever values they had.
        ASPX_Admin_Function = Nothing
    End Sub

    ''' <summary>
    ''' ASP.NET creates a new page object for every request, postbacks included. The helpers are
    ''' therefore rebuilt on each load, and nothing held in these fields carries over between
    ''' requests.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' The page assigns itself here, before any helper exists, because
        ' Sytavex_Net_InitIncludeFiles copies this field's current value into each helper. If this
        ' line moves after that call, every helper receives Nothing. A later reassignment does not
        ' reach helpers that were already built.
        Sytavex_Net_Host_Class_Object = Me
        ' Neither Page_Load nor Sytavex_Net_Page_Init calls Sytavex_Net_UnloadIncludeFiles. The
        ' helpers built here stay referenced by the page until the page object itself is released.
        Sytavex_Net_InitIncludeFiles()
        ' Runs only after the host is set and all helpers are loaded, so page setup can go through
        ' any forwarding member of this class.
        Sytavex_Net_Page_Init()
    End Sub

    ''' <summary>
    ''' The Shared constants touch no helper. They can be read without a page instance, before
    ''' Sytavex_Net_InitIncludeFiles and after unload. Each is typed Object, so callers receive a
    ''' boxed String or Integer and must convert it for typed use.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn As Object
        Get
            ' CE_Conn and the three name constants after it return plain String literals. The
            ' parentheses only group the expression and do not change the value.
            Return ("Conn")
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS As Object
        Get
            Return ("RS")
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO As Object
        Get
            Return ("FSO")
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP As Object
        Get
            ' Unlike the three constants above, the returned text is not the same as the name's
            ' suffix: reading CE_HTTP yields XMLHTTP.
            Return ("XMLHTTP")
        End Get
    End Property
    Public Shared ReadOnly Property Charsetutf8 As Object
        Get
            ' "utf-8" is the standard label for the UTF-8 encoding, in the form used in charset
            ' names.
            Return ("utf-8")
        End Get
    End Property
    Public Shared ReadOnly Property BITS_TO_A_BYTE As Object
        Get
            ' The Integer is boxed anew on each read. Two reads compare equal with = but are
            ' separate objects under Is.
            Return 8
        End Get
    End Property
    Public Shared ReadOnly Property BYTES_TO_A_WORD As Object
        Get
            ' The value is typed Object, so arithmetic on it is late-bound. Under Option Strict
            ' On, multiplying it by BITS_TO_A_BYTE would not compile without an explicit
            ' conversion.
            Return 4
        End Get
    End Property
    Public Shared ReadOnly Property BITS_TO_A_WORD As Object
        Get
            ' BITS_TO_A_WORD equals BITS_TO_A_BYTE times BYTES_TO_A_WORD: 8 × 4 = 32. The three
            ' values are separate literals, so changing one does not update the others.
            Return 32
        End Get
    End Property
    Public Shared ReadOnly Property BASE_64_CHARACTERS As Object
        Get
            ' Sixty-four characters in standard Base64 order: 26 upper-case letters, 26 lower-case
            ' letters, 10 digits, then '+' and '/'. Index 0 is 'A' and index 63 is '/'. This
            ' Shared literal is independent of sBASE_64_CHARACTERS, which lives on the Base64
            ' helper and can be reassigned; setting that property leaves this value unchanged.
            Return ("ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/")
        End Get
    End Property
    ''' <summary>
    ''' Unlike the Shared constants above, this and every later instance property need
    ''' Sytavex_Net_InitIncludeFiles to have run. Until then both accessors throw
    ''' NullReferenceException.
    ''' </summary>
    Public Property InstalledObjects As Object
        Get
            ' The getter returns whatever the function helper currently holds, typed Object.
            ' Callers that index it must convert it to an array first or rely on late binding.
            Return (ASPX_Admin_Function.InstalledObjects)
        End Get
        Set(value As Object)
            ' The setter converts to Object(), so any value that is not an object array throws
            ' InvalidCastException, while Nothing passes through. Arrays of reference types such
            ' as String() convert through array covariance. Arrays of value types such as
            ' Integer() or Long() do not, and they throw as well.
            ASPX_Admin_Function.InstalledObjects = CType(value, Object())
        End Set
    End Property
    ''' <summary>
    ''' Unlike InstalledObjects, o passes values through with no conversion, so any object, array or
    ''' Nothing is accepted.
    ''' </summary>
    Public Property o As Object
        Get
            Return ASPX_Admin_Function.o
        End Get
        Set(value As Object)
            ASPX_Admin_Function.o = value
        End Set
    End Property
    Public Property m_lOnBits As Object
        Get
            ' This reaches two levels into the helpers. If ASPX_Admin_Function holds no
            ' ASPX_Inc_MD5 instance at this point, the getter throws NullReferenceException
            ' instead of returning Nothing.
            Return (ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits)
        End Get
        Set(value As Object)
            ' Uses the same Object() conversion as InstalledObjects, so a value-type array is
            ' rejected here. Numbers must be held in an Object() array to be accepted.
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = CType(value, Object())
        End Set
    End Property
    Public Property m_l2Power As Object
        Get
            ' Reads through the same two-level path as m_lOnBits, so it throws
            ' NullReferenceException under the same condition.
            Return (ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power)
        End Get
        Set(value As Object)
            ' Uses the same Object() conversion rule as m_lOnBits.
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = CType(value, Object())
        End Set
    End Property
    ''' <summary>
    ''' Both accessors of this property and the seven CSB_NoSqlHack properties go two levels deep.
    ''' They throw NullReferenceException if the function helper holds no ASPX_Inc_NoHack instance.
    ''' </summary>
    Public Property server_v1 As Object
        Get
            ' The server and CSB_NoSqlHack values are held on ASPX_Inc_NoHack inside
            ' ASPX_Admin_Function, not on this page. A write through any of these setters changes
            ' that helper's state for everything else that uses it.
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(value As Object)
            ' The setter stores the value as given, with no conversion, so any type is accepted,
            ' including Nothing.
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
        End Set
    End Property
    Public Property server_v2 As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
        End Set
    End Property
    ''' <summary>
    ''' Like server_v1, this value is held by the nested helper only. A later read returns what the
    ''' most recent writer stored, whether that was this page or another user of the helper.
    ''' </summary>
    Public Property CSB_NoSqlHack_AllStr As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Str As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlGet As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlPost As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Get As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Post As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
        End Set
    End Property
    ''' <summary>
    ''' Typed Object like the rest. A number written here comes back boxed and must be converted
    ''' before typed integer use.
    ''' </summary>
    Public Property CSB_NoSqlHack_i As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
        End Set
    End Property
    ''' <summary>
    ''' Two levels deep: both accessors throw NullReferenceException if the function helper holds no
    ''' ASPX_Inc_Base64 instance.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(value As Object)
            ' Writing here changes the alphabet held by the Base64 helper. Base64Encode and
            ' Base64Decode below call into that same helper instance.
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property

    ''' <summary>
    ''' The connection, its connection string and the database setting live on ASPX_Conn. Assigning
    ''' through this page replaces the helper's value, so every other reader of that helper sees the
    ''' change.
    ''' </summary>
    Public Property Conn As Object
        Get
            ' Sytavex_Net_Page_Init reads Conn when it binds the ADO command. By then the
            ' connection helper's own page setup has already run.
            Return ASPX_Conn.Conn
        End Get
        Set(value As Object)
            ASPX_Conn.Conn = value
        End Set
    End Property
    ''' <summary>
    ''' Writing ConnStr changes only the value stored on the helper. No code on this page reads
    ''' ConnStr.
    ''' </summary>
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
            ' DB is forwarded like Conn and ConnStr. The page itself does not read it.
            Return ASPX_Conn.DB
        End Get
        Set(value As Object)
            ASPX_Conn.DB = value
        End Set
    End Property
    ''' <summary>
    ''' Forwarded to ASPX_Conn; whatever that helper returns is passed back unchanged.
    ''' </summary>
    Public Function CloseConn() As Object
        ' This page's own code calls neither CloseConn nor CloseRs, so the caller decides whether
        ' and when they run.
        Return ASPX_Conn.CloseConn()
    End Function
    Public Function CloseRs() As Object
        Return ASPX_Conn.CloseRs()
    End Function
    ''' <summary>
    ''' Configuration values are stored only on ASPX_Inc_ConfigSetting. Every getter and setter from
    ''' here through dataskin reads or writes that helper directly, so no page copy can fall out of
    ''' step with it.
    ''' </summary>
    Public Property sqlsetting As Object
        Get
            ' These configuration setters store the value unconverted. Unlike the array
            ' properties, any type, including Nothing, passes through.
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
            ' FName is one of the configuration values the helper's page setup can reload.
            ' Sytavex_Net_Page_Init calls that setup after a save, so a value written here before
            ' then may be replaced.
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
    ''' The PerPage values are stored as Object. A count written as a string stays a string until
    ''' the code reading it converts it.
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
    ''' <summary>
    ''' Stored unconverted. A numeric day count written here is read back as a boxed value, not as a
    ''' typed Integer.
    ''' </summary>
    Public Property NewDays As Object
        Get
            Return ASPX_Inc_ConfigSetting.NewDays
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.NewDays = value
        End Set
    End Property
    ''' <summary>
    ''' The GetSkin functions further down take their own SysSkinID argument instead of reading this
    ''' property.
    ''' </summary>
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
    Public Property dataskin As Object
        Get
            Return ASPX_Inc_ConfigSetting.dataskin
        End Get
        Set(value As Object)
            ASPX_Inc_ConfigSetting.dataskin = value
        End Set
    End Property
    ''' <summary>
    ''' Both accessors go two levels deep through ASPX_Admin_SysCode.ASPX_Inc_Language, the helper
    ''' whose page setup Sytavex_Net_Page_Init reruns after a save. They throw
    ''' NullReferenceException if that nested member is Nothing.
    ''' </summary>
    Public Property SytavexLangText As Object
        Get
            ' SytavexLangText lives on the language helper nested in ASPX_Admin_SysCode, so the
            ' page reads and replaces that helper's array rather than holding its own.
            Return ASPX_Admin_SysCode.ASPX_Inc_Language.SytavexLangText
        End Get
        Set(value As Object)
            ' Uses the same Object() conversion rule as the other array properties, so a String()
            ' is accepted and an Integer() throws.
            ASPX_Admin_SysCode.ASPX_Inc_Language.SytavexLangText = CType(value, Object())
        End Set
    End Property
    ''' <summary>
    ''' Parameters stay ByRef through the forwarding, so if the helper assigns to label or
    ''' pagelabel, the caller's variable changes too. When the argument is a property, VB copies it
    ''' in and writes it back after the call returns.
    ''' </summary>
    Public Sub runsub(ByRef label As Object, ByRef pagelabel As Object)
        ' runsub is a Sub, so its only effects visible here are side effects and any values
        ' written back into label and pagelabel.
        ASPX_Admin_SysCode.runsub(label, pagelabel)
    End Sub
    Public Function LoadIndexTemplate() As Object
        ' The three loaders take no arguments and return the helper's result unchanged as Object.
        ' Any state they rely on is whatever the SysCode helper holds when they are called.
        Return ASPX_Admin_SysCode.LoadIndexTemplate()
    End Function
    Public Function LoadSearchTemplate() As Object
        Return ASPX_Admin_SysCode.LoadSearchTemplate()
    End Function
    Public Function LoadSitemapTemplate() As Object
        Return ASPX_Admin_SysCode.LoadSitemapTemplate()
    End Function
    ''' <summary>
    ''' The page-generation calls from here on forward to ASPX_Admin_SysCode with their ByRef
    ''' arguments intact. An assignment the helper makes to an ID or ParentID argument is visible to
    ''' the caller.
    ''' </summary>
    Public Function CreatHtmlCS(ByRef CID As Object) As Object
        ' CID is the only argument. If a page property such as MainMenuID is passed, VB copies it
        ' in and writes the helper's final value back to that property after the call.
        Return ASPX_Admin_SysCode.CreatHtmlCS(CID)
    End Function
    Public Function CreatHtmlS(ByRef ID As Object) As Object
        Return ASPX_Admin_SysCode.CreatHtmlS(ID)
    End Function
    Public Function CreatHtmlC(ByRef ID As Object) As Object
        Return ASPX_Admin_SysCode.CreatHtmlC(ID)
    End Function
    Public Function CreatHtmlDownC(ByRef ID As Object) As Object
        Return ASPX_Admin_SysCode.CreatHtmlDownC(ID)
    End Function
    Public Function CreatHtmlProC(ByRef ID As Object) As Object
        Return ASPX_Admin_SysCode.CreatHtmlProC(ID)
    End Function
    Public Function CreatHtmlShopC(ByRef ID As Object) As Object
        Return ASPX_Admin_SysCode.CreatHtmlShopC(ID)
    End Function
    Public Function CreatHtmlJobC(ByRef ID As Object) As Object
        Return ASPX_Admin_SysCode.CreatHtmlJobC(ID)
    End Function
    ''' <summary>
    ''' Despite its name, DataTable is an Object parameter, not a System.Data.DataTable. The three
    ''' arguments are passed on by position in the order shown.
    ''' </summary>
    Public Function CreatHtmlL(ByRef ParentID As Object, ByRef DataTable As Object, ByRef PerPage As Object) As Object
        Return ASPX_Admin_SysCode.CreatHtmlL(ParentID, DataTable, PerPage)
    End Function
    Public Function CreatHtmlPC(ByRef ID As Object) As Object
        Return ASPX_Admin_SysCode.CreatHtmlPC(ID)
    End Function
    ''' <summary>
    ''' Takes no argument, unlike the other list generators beside it that need a parent or category
    ''' ID.
    ''' </summary>
    Public Function CreatHtmlJobL() As Object
        Return ASPX_Admin_SysCode.CreatHtmlJobL()
    End Function
    Public Function CreatHtmlDownL(ByRef ParentID As Object) As Object
        Return ASPX_Admin_SysCode.CreatHtmlDownL(ParentID)
    End Function
    Public Function CreatHtmlPicL(ByRef ParentID As Object) As Object
        Return ASPX_Admin_SysCode.CreatHtmlPicL(ParentID)
    End Function
    Public Function CreatHtmlProL(ByRef ParentID As Object) As Object
        Return ASPX_Admin_SysCode.CreatHtmlProL(ParentID)
    End Function
    Public Function CreatHtmlShopL(ByRef ParentID As Object) As Object
        Return ASPX_Admin_SysCode.CreatHtmlShopL(ParentID)
    End Function
    ''' <summary>
    ''' menuid is forwarded as given. This method does not read the MainMenuID property, so the
    ''' caller must pass the value it wants.
    ''' </summary>
    Public Function show_nav(ByRef menuid As Object) As Object
        Return ASPX_Admin_SysCode.show_nav(menuid)
    End Function
    Public Function show_sitemap() As Object
        Return ASPX_Admin_SysCode.show_sitemap()
    End Function
    Public Function show_extclass(ByRef classid As Object) As Object
        Return ASPX_Admin_SysCode.show_extclass(classid)
    End Function
    Public Function show_loginbox(ByRef styleid As Object) As Object
        Return ASPX_Admin_SysCode.show_loginbox(styleid)
    End Function
    Public Function show_search(ByRef styleid As Object, ByRef pid As Object) As Object
        Return ASPX_Admin_SysCode.show_search(styleid, pid)
    End Function
    Public Function show_subnav(ByRef topid As Object, ByRef curid As Object, ByRef rnum As Object) As Object
        Return ASPX_Admin_SysCode.show_subnav(topid, curid, rnum)
    End Function
    Public Function show_productclass(ByRef topid As Object, ByRef styleid As Object, ByRef rnum As Object) As Object
        Return ASPX_Admin_SysCode.show_productclass(topid, styleid, rnum)
    End Function
    Public Function show_text(ByRef contentid As Object) As Object
        Return ASPX_Admin_SysCode.show_text(contentid)
    End Function
    Public Function show_feedback(ByRef id As Object, ByRef linkurl As Object) As Object
        Return ASPX_Admin_SysCode.show_feedback(id, linkurl)
    End Function
    Public Function showstarsign(ByRef fillstr As Object, ByRef curfillstr As Object) As Object
        Return ASPX_Admin_SysCode.showstarsign(fillstr, curfillstr)
    End Function
    ''' <summary>
    ''' All eight Object arguments go on by position. Every parameter has the same type, so swapping
    ''' two of them here would compile and silently swap their meanings.
    ''' </summary>
    Public Function show_topinfo(ByRef topid As Object, ByRef parentid As Object, ByRef sid As Object, ByRef n As Object, ByRef strlen As Object, ByRef timeshow As Object, ByRef ispic As Object, ByRef showid As Object) As Object
        Return ASPX_Admin_SysCode.show_topinfo(topid, parentid, sid, n, strlen, timeshow, ispic, showid)
    End Function
    Public Function show_topjob(ByRef n As Object, ByRef timeshow As Object) As Object
        Return ASPX_Admin_SysCode.show_topjob(n, timeshow)
    End Function
    Public Function show_vote(ByRef vid As Object, ByRef vstyle As Object) As Object
        Return ASPX_Admin_SysCode.show_vote(vid, vstyle)
    End Function
    Public Function show_maillist() As Object
        Return ASPX_Admin_SysCode.show_maillist()
    End Function
    Public Function show_ad(ByRef aid As Object) As Object
        Return ASPX_Admin_SysCode.show_ad(aid)
    End Function
    Public Function show_topdown(ByRef topid As Object, ByRef parentid As Object, ByRef sid As Object, ByRef n As Object) As Object
        Return ASPX_Admin_SysCode.show_topdown(topid, parentid, sid, n)
    End Function
    ''' <summary>
    ''' show_topshop and show_toppro share the same six-parameter shape. Keep each call's argument
    ''' order identical to the helper's signature.
    ''' </summary>
    Public Function show_topshop(ByRef topid As Object, ByRef parentid As Object, ByRef sid As Object, ByRef n As Object, ByRef showwhat As Object, ByRef showid As Object) As Object
        Return ASPX_Admin_SysCode.show_topshop(topid, parentid, sid, n, showwhat, showid)
    End Function
    Public Function show_toppic(ByRef topid As Object, ByRef parentid As Object, ByRef sid As Object, ByRef n As Object, ByRef showid As Object) As Object
        Return ASPX_Admin_SysCode.show_toppic(topid, parentid, sid, n, showid)
    End Function
    Public Function show_toppro(ByRef topid As Object, ByRef parentid As Object, ByRef sid As Object, ByRef n As Object, ByRef showwhat As Object, ByRef showid As Object) As Object
        Return ASPX_Admin_SysCode.show_toppro(topid, parentid, sid, n, showwhat, showid)
    End Function
    Public Function show_proslider(ByRef topid As Object, ByRef parentid As Object, ByRef sid As Object, ByRef n As Object) As Object
        Return ASPX_Admin_SysCode.show_proslider(topid, parentid, sid, n)
    End Function
    Public Function show_proimage(ByRef pid As Object, ByRef sid As Object) As Object
        Return ASPX_Admin_SysCode.show_proimage(pid, sid)
    End Function
    ''' <summary>
    ''' listpage travels ByRef like the other arguments. A paging value the helper writes back
    ''' reaches the caller's variable.
    ''' </summary>
    Public Function show_listinfo(ByRef parentid As Object, ByRef strlen As Object, ByRef timeshow As Object, ByRef ispic As Object, ByRef listpage As Object) As Object
        Return ASPX_Admin_SysCode.show_listinfo(parentid, strlen, timeshow, ispic, listpage)
    End Function
    Public Function show_listjob(ByRef listpage As Object) As Object
        Return ASPX_Admin_SysCode.show_listjob(listpage)
    End Function
    Public Function show_applyjob() As Object
        Return ASPX_Admin_SysCode.show_applyjob()
    End Function
    Public Function show_listdown(ByRef parentid As Object, ByRef listpage As Object) As Object
        Return ASPX_Admin_SysCode.show_listdown(parentid, listpage)
    End Function
    ''' <summary>
    ''' The page-level ExtName field is not touched here. The result is only returned, so the caller
    ''' must store it if it is needed later.
    ''' </summary>
    Public Function GetExtName(ByRef SetName As Object) As Object
        Return ASPX_Admin_SysCode.GetExtName(SetName)
    End Function
    Public Function show_listpic(ByRef parentid As Object, ByRef listpage As Object) As Object
        Return ASPX_Admin_SysCode.show_listpic(parentid, listpage)
    End Function
    Public Function show_listpro(ByRef parentid As Object, ByRef showwhat As Object, ByRef listpage As Object) As Object
        Return ASPX_Admin_SysCode.show_listpro(parentid, showwhat, listpage)
    End Function
    Public Function show_listshop(ByRef parentid As Object, ByRef showwhat As Object, ByRef listpage As Object) As Object
        Return ASPX_Admin_SysCode.show_listshop(parentid, showwhat, listpage)
    End Function
    Public Function show_link(ByRef cid As Object, ByRef n As Object, ByRef showid As Object) As Object
        Return ASPX_Admin_SysCode.show_link(cid, n, showid)
    End Function
    Public Function show_skinlist() As Object
        Return ASPX_Admin_SysCode.show_skinlist()
    End Function
    ''' <summary>
    ''' Four arguments go through by position: datestr, types, catalogid and ID. They must stay in
    ''' that order to match the helper.
    ''' </summary>
    Public Function makefntype(ByRef datestr As Object, ByRef types As Object, ByRef catalogid As Object, ByRef ID As Object) As Object
        Return ASPX_Admin_SysCode.makefntype(datestr, types, catalogid, ID)
    End Function
    Public Function makefndiy(ByRef fstr As Object, ByRef catalogid As Object) As Object
        Return ASPX_Admin_SysCode.makefndiy(fstr, catalogid)
    End Function
    ''' <summary>
    ''' dic travels ByRef. If the helper assigns a new object to it, the caller's variable refers to
    ''' that new object after the call.
    ''' </summary>
    Public Function AddToDic(ByRef reg As Object, ByRef Key As Object, ByRef Index As Object, ByRef Sytavex_Net_Str As Object, ByRef dic As Object) As Object
        Return ASPX_Admin_SysCode.AddToDic(reg, Key, Index, Sytavex_Net_Str, dic)
    End Function
    ''' <summary>
    ''' Keyword is forwarded but Sytavex_Net_Page_Init does not use it. That method stores the
    ''' form's Keyword field directly through an ADO command.
    ''' </summary>
    Public Function Keyword(ByRef Sytavex_Net_Str As Object) As Object
        Return ASPX_Admin_SysCode.Keyword(Sytavex_Net_Str)
    End Function
    ''' <summary>
    ''' These forward two levels down, through ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode. If that
    ''' nested member is Nothing, the call raises NullReferenceException.
    ''' </summary>
    Public Function LoadTemplate(ByRef ParentID As Object, ByRef Types As Object) As Object
        ' LoadTemplate and LoadFName share the same ParentID, Types signature. Both go through the
        ' encode helper nested in ASPX_Admin_SysCode.
        Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.LoadTemplate(ParentID, Types)
    End Function
    Public Function CreatHtmlSearch() As Object
        Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.CreatHtmlSearch()
    End Function
    Public Function CreatHtmlSitemap() As Object
        Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.CreatHtmlSitemap()
    End Function
    Public Function LoadFName(ByRef ParentID As Object, ByRef Types As Object) As Object
        Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.LoadFName(ParentID, Types)
    End Function
    Public Function LoadTemplateID(ByRef ID As Object, ByRef CatalogID As Object) As Object
        Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.LoadTemplateID(ID, CatalogID)
    End Function
    Public Function LoadAdTemplate(ByRef SID As Object) As Object
        Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.LoadAdTemplate(SID)
    End Function
    Public Function LoadShowTemplate(ByRef SID As Object) As Object
        Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.LoadShowTemplate(SID)
    End Function
    ''' <summary>
    ''' cpage is forwarded ByRef. A page number the helper adjusts in place is reflected in the
    ''' caller's variable.
    ''' </summary>
    Public Function ShowHtml(ByRef cpage As Object) As Object
        Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.ShowHtml(cpage)
    End Function
    ''' <summary>
    ''' Sytavex_Net_Page_Init calls this after a save, once configuration and language setup have
    ''' rerun, and discards the returned value.
    ''' </summary>
    Public Function CreatHtmlIndex() As Object
        Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.CreatHtmlIndex()
    End Function
    ''' <summary>
    ''' Forwards CID to the encode helper's variant of index generation. This page's own code does
    ''' not call it.
    ''' </summary>
    Public Function CreatHtmlIndex2(ByRef CID As Object) As Object
        Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.CreatHtmlIndex2(CID)
    End Function
    Public Function show_prenextinfo(ByRef parentid As Object, ByRef id As Object) As Object
        Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.show_prenextinfo(parentid, id)
    End Function
    Public Function show_prenextpro(ByRef parentid As Object, ByRef id As Object) As Object
        Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.show_prenextpro(parentid, id)
    End Function
    Public Function makesfntype(ByRef catalogid As Object) As Object
        Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.makesfntype(catalogid)
    End Function
    Public Function GetSFName(ByRef CatalogID As Object) As Object
        Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetSFName(CatalogID)
    End Function
    Public Function GetLFName(ByRef CatalogID As Object) As Object
        Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetLFName(CatalogID)
    End Function
    Public Function GetLinkUrl(ByRef CID As Object) As Object
        Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetLinkUrl(CID)
    End Function
    Public Function GetDFName(ByRef CatalogID As Object) As Object
        Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetDFName(CatalogID)
    End Function
    Public Function GetFolderName(ByRef ID As Object) As Object
        Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetFolderName(ID)
    End Function
    Public Function GetCatalogName(ByRef ID As Object) As Object
        Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetCatalogName(ID)
    End Function
    Public Function GetCatalogName2(ByRef ID As Object) As Object
        Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetCatalogName2(ID)
    End Function
    ''' <summary>
    ''' GetSkinLID, GetSkinCID and GetSkinSID each declare a parameter named SysSkinID. Inside these
    ''' methods it hides the SysSkinID property, so the helper gets whatever the caller passes, not
    ''' the configured value.
    ''' </summary>
    Public Function GetSkinLID(ByRef ID As Object, ByRef SysSkinID As Object) As Object
        Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetSkinLID(ID, SysSkinID)
    End Function
    Public Function GetSkinCID(ByRef ID As Object, ByRef SysSkinID As Object) As Object
        Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetSkinCID(ID, SysSkinID)
    End Function
    Public Function GetSkinSID(ByRef ID As Object, ByRef SysSkinID As Object) As Object
        Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetSkinSID(ID, SysSkinID)
    End Function
    Public Function w(ByRef a As Object, ByRef b As Object) As Object
        Return ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.w(a, b)
    End Function
    ''' <summary>
    ''' Sytavex_Net_Page_Init passes string literals for both arguments. Anything the helper assigns
    ''' to message or gourl therefore does not come back.
    ''' </summary>
    Public Sub ReturnMsgBox(ByRef message As Object, ByRef gourl As Object)
        ASPX_Admin_Function.ReturnMsgBox(message, gourl)
    End Sub
    Public Sub ReturnNoBox(ByRef gourl As Object)
        ASPX_Admin_Function.ReturnNoBox(gourl)
    End Sub
    Public Sub ReturnHtmlInfo(ByRef title As Object, ByRef info As Object, ByRef gourl As Object)
        ASPX_Admin_Function.ReturnHtmlInfo(title, info, gourl)
    End Sub
    ''' <summary>
    ''' The same as ReturnHtmlInfo but without a gourl argument.
    ''' </summary>
    Public Sub ReturnHtmlInfo2(ByRef title As Object, ByRef info As Object)
        ASPX_Admin_Function.ReturnHtmlInfo2(title, info)
    End Sub
    ''' <summary>
    ''' Forwards a title and info pair to the function helper, like the two ReturnHtmlInfo variants
    ''' above.
    ''' </summary>
    Public Sub ReturnErrMessage(ByRef title As Object, ByRef info As Object)
        ASPX_Admin_Function.ReturnErrMessage(title, info)
    End Sub
    ''' <summary>
    ''' All seven parameters pass through ByRef, so any value the helper assigns to a, b, c or d
    ''' reaches the caller's variables. A literal argument is passed as a temporary copy, and
    ''' anything assigned to it is lost.
    ''' </summary>
    Public Sub md5_FF(ByRef a As Object, ByRef b As Object, ByRef c As Object, ByRef d As Object, ByRef x As Object, ByRef s As Object, ByRef ac As Object)
        ' The four round subs share one parameter order: a, b, c, d, x, s, ac. Each forwards to
        ' the same MD5 helper instance.
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_GG(ByRef a As Object, ByRef b As Object, ByRef c As Object, ByRef d As Object, ByRef x As Object, ByRef s As Object, ByRef ac As Object)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_HH(ByRef a As Object, ByRef b As Object, ByRef c As Object, ByRef d As Object, ByRef x As Object, ByRef s As Object, ByRef ac As Object)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_II(ByRef a As Object, ByRef b As Object, ByRef c As Object, ByRef d As Object, ByRef x As Object, ByRef s As Object, ByRef ac As Object)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
    End Sub
    ''' <summary>
    ''' CheckSytavexDomain and SytavexDomainFree take no arguments and return the function helper's
    ''' result unchanged.
    ''' </summary>
    Public Function CheckSytavexDomain() As Object
        Return ASPX_Admin_Function.CheckSytavexDomain()
    End Function
    Public Function SytavexDomainFree() As Object
        Return ASPX_Admin_Function.SytavexDomainFree()
    End Function
    ''' <summary>
    ''' FilePath is forwarded ByRef. CheckFile, FileExist and DeleteFiles each take one path the
    ''' same way.
    ''' </summary>
    Public Function CheckFile(ByRef FilePath As Object) As Object
        Return ASPX_Admin_Function.CheckFile(FilePath)
    End Function
    Public Function ReadText(ByRef Fileurl As Object, ByRef Charset As Object) As Object
        Return ASPX_Admin_Function.ReadText(Fileurl, Charset)
    End Function
    Public Function IsObjInstalled(ByRef strClassString As Object) As Object
        Return ASPX_Admin_Function.IsObjInstalled(strClassString)
    End Function
    Public Function CreateDir(ByRef sPATH As Object) As Object
        Return ASPX_Admin_Function.CreateDir(sPATH)
    End Function
    Public Function CreateFolder(ByRef sPATH As Object) As Object
        Return ASPX_Admin_Function.CreateFolder(sPATH)
    End Function
    Public Function DelFile(ByRef fPath As Object) As Object
        Return ASPX_Admin_Function.DelFile(fPath)
    End Function
    ''' <summary>
    ''' digits travels ByRef. If the caller passes a variable, any change the helper makes to it is
    ''' kept after the call.
    ''' </summary>
    Public Function rannumkey(ByRef digits As Object) As Object
        Return ASPX_Admin_Function.rannumkey(digits)
    End Function
    Public Function FormatDate(ByRef sTime As Object, ByRef Types As Object) As Object
        Return ASPX_Admin_Function.FormatDate(sTime, Types)
    End Function
    Public Function gotTopic(ByRef Sytavex_Net_Str As Object, ByRef strlen As Object) As Object
        Return ASPX_Admin_Function.gotTopic(Sytavex_Net_Str, strlen)
    End Function
    Public Function getFileInfo(ByRef FileName As Object) As Object
        Return ASPX_Admin_Function.getFileInfo(FileName)
    End Function
    Public Function getPathList(ByRef pathName As Object) As Object
        Return ASPX_Admin_Function.getPathList(pathName)
    End Function
    Public Function getFileIcons(ByRef Sytavex_Net_Str As Object) As Object
        Return ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
    End Function
    Public Function GetTotalSize(ByRef GetLocal As Object, ByRef Sytavex_Net_GetType As Object) As Object
        Return ASPX_Admin_Function.GetTotalSize(GetLocal, Sytavex_Net_GetType)
    End Function
    Public Function DateToStr(ByRef Sytavex_Net_DateTime As Object, ByRef ShowType As Object) As Object
        Return ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function
    Public Function randomStr(ByRef intLength As Object) As Object
        Return ASPX_Admin_Function.randomStr(intLength)
    End Function
    ''' <summary>
    ''' The source and target paths go through by position. Swapping them here would swap the
    ''' direction of the copy.
    ''' </summary>
    Public Function CopyFiles(ByRef TempSource As Object, ByRef TempEnd As Object) As Object
        Return ASPX_Admin_Function.CopyFiles(TempSource, TempEnd)
    End Function
    Public Function DeleteFiles(ByRef FilePath As Object) As Object
        Return ASPX_Admin_Function.DeleteFiles(FilePath)
    End Function
    Public Function FileExist(ByRef FilePath As Object) As Object
        Return ASPX_Admin_Function.FileExist(FilePath)
    End Function
    Public Function DisI(ByRef b As Object) As Object
        Return ASPX_Admin_Function.DisI(b)
    End Function
    ''' <summary>
    ''' RD and Path take their argument ByVal, unlike most forwarders here, so a reassignment inside
    ''' the helper never reaches the caller's variable.
    ''' </summary>
    Public Function RD(ByVal sPath As Object) As Object
        Return ASPX_Admin_Function.RD(sPath)
    End Function
    Public Function Path(ByVal sPath As Object) As Object
        Return ASPX_Admin_Function.Path(sPath)
    End Function
    Public Function bc(ByRef t As Object, ByRef s As Object) As Object
        Return ASPX_Admin_Function.bc(t, s)
    End Function
    Public Function getcode() As Object
        Return ASPX_Admin_Function.getcode()
    End Function
    Public Function SendMyMail(ByRef mailsend As Object, ByRef tomail As Object, ByRef title As Object, ByRef content As Object) As Object
        Return ASPX_Admin_Function.SendMyMail(mailsend, tomail, title, content)
    End Function
    Public Function PermitLevelIF(ByRef levelstr As Object) As Object
        Return ASPX_Admin_Function.PermitLevelIF(levelstr)
    End Function
    Public Function LoadHtmlStr(ByRef sPath As Object) As Object
        Return ASPX_Admin_Function.LoadHtmlStr(sPath)
    End Function
    Public Function ReadFile(ByRef filePath As Object, ByRef CharSet As Object) As Object
        Return ASPX_Admin_Function.ReadFile(filePath, CharSet)
    End Function
    ''' <summary>
    ''' datatable and wherestr are Object parameters passed by position to the function helper. The
    ''' page adds nothing to them.
    ''' </summary>
    Public Function showcount(ByRef datatable As Object, ByRef wherestr As Object) As Object
        Return ASPX_Admin_Function.showcount(datatable, wherestr)
    End Function
    Public Function GetContent(ByRef Sytavex_Net_Str As Object, ByRef start As Object, ByRef last As Object, ByRef n As Object) As Object
        Return ASPX_Admin_Function.GetContent(Sytavex_Net_Str, start, last, n)
    End Function
    Public Function addzero(ByRef ID As Object) As Object
        Return ASPX_Admin_Function.addzero(ID)
    End Function
    Public Function CheckShowTimes(ByRef TheChar As Object, ByRef TheString As Object) As Object
        Return ASPX_Admin_Function.CheckShowTimes(TheChar, TheString)
    End Function
    Public Function CopyFolders(ByRef fromfile As Object, ByRef tofile As Object) As Object
        Return ASPX_Admin_Function.CopyFolders(fromfile, tofile)
    End Function
    Public Function SetArchiveBit(ByRef filepath As Object) As Object
        Return ASPX_Admin_Function.SetArchiveBit(filepath)
    End Function
    Public Function ReplaceBadChar(ByRef strChar As Object) As Object
        Return ASPX_Admin_Function.ReplaceBadChar(strChar)
    End Function
    ''' <summary>
    ''' The shift, rotate and MD5 functions forward to the MD5 helper nested in ASPX_Admin_Function,
    ''' and its results are passed back as they are.
    ''' </summary>
    Public Function LShift(ByRef lValue As Object, ByRef iShiftBits As Object) As Object
        ' lValue and iShiftBits are ByRef here. If the helper changes either in place, the
        ' caller's variables change too.
        Return ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
    End Function
    Public Function RShift(ByRef lValue As Object, ByRef iShiftBits As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
    End Function
    Public Function RotateLeft(ByRef lValue As Object, ByRef iShiftBits As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
    End Function
    Public Function AddUnsigned(ByRef lX As Object, ByRef lY As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function
    Public Function md5_F(ByRef x As Object, ByRef y As Object, ByRef z As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x, y, z)
    End Function
    Public Function md5_G(ByRef x As Object, ByRef y As Object, ByRef z As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x, y, z)
    End Function
    Public Function md5_H(ByRef x As Object, ByRef y As Object, ByRef z As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x, y, z)
    End Function
    Public Function md5_I(ByRef x As Object, ByRef y As Object, ByRef z As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x, y, z)
    End Function
    ''' <summary>
    ''' sMessage is ByRef, as in MD5 below. A variable passed here can be changed by the helper.
    ''' </summary>
    Public Function ConvertToWordArray(ByRef sMessage As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    Public Function WordToHex(ByRef lValue As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function
    ''' <summary>
    ''' stype is forwarded as given. How it affects the result is decided inside the MD5 helper.
    ''' </summary>
    Public Function MD5(ByRef sMessage As Object, ByRef stype As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function
    ''' <summary>
    ''' These take ByVal arguments, so the caller's variables are never changed through these calls.
    ''' They forward to ASPX_Inc_Function nested in ASPX_Admin_Function.
    ''' </summary>
    Public Function InStrCheck(ByVal cValue As Object, ByVal iValue As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function
    Public Function CheckRadio(ByVal sValue As Object, ByVal cValue As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function
    Public Function MCheckRadio(ByVal sValue As Object, ByVal cValue As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function
    Public Function CheckSelect(ByVal sValue As Object, ByVal cValue As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function
    Public Function CheckNull(ByVal sValue As Object, ByVal cValue As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function
    Public Function CheckIsNo(ByVal sValue As Object, ByVal isValue As Object, ByVal noValue As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function
    Public Function CheckIsValue(ByVal cValue As Object, ByVal tValue As Object, ByVal isValue As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function
    Public Function TitleSignIcon(ByVal tValue As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function
    ''' <summary>
    ''' From DiffDay onward, the ASPX_Inc_Function forwarders take ByRef arguments again, unlike the
    ''' ByVal group above.
    ''' </summary>
    Public Function DiffDay(ByRef sTime As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function
    Public Function IsNewIcon(ByRef sTime As Object, ByRef sShow As Object, ByRef sDay As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function
    Public Function MyState(ByRef s As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
    End Function
    Public Function FilterBadWord(ByRef c As Object, ByRef b As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c, b)
    End Function
    Public Function StopBadWord(ByRef c As Object, ByRef b As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c, b)
    End Function
    Public Function StopReg(ByRef c As Object, ByRef b As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c, b)
    End Function
    ''' <summary>
    ''' The string goes to the nested function helper ByRef, and the encoded result comes back as
    ''' Object.
    ''' </summary>
    Public Function htmlencode2(ByRef Sytavex_Net_Str As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function
    Public Function cutStr(ByRef Sytavex_Net_Str As Object, ByRef strlen As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function
    ''' <summary>
    ''' Base64Encode, Base64Decode, strUnicodeLen and strUnicode2Ansi take their argument ByVal and
    ''' forward to ASPX_Inc_Base64.
    ''' </summary>
    Public Function Base64Encode(ByVal asContents As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
    End Function
    Public Function Base64Decode(ByVal asContents As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
    End Function
    ''' <summary>
    ''' Like the other three Base64-helper calls grouped above, this takes its argument ByVal.
    ''' </summary>
    Public Function strUnicodeLen(ByVal asContents As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
    End Function
    Public Function strUnicode2Ansi(ByVal asContents As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
    End Function
    ''' <summary>
    ''' strAnsi2Unicode takes its argument ByRef, unlike the Base64 functions above, so a
    ''' reassignment in the helper reaches the caller's variable.
    ''' </summary>
    Public Function strAnsi2Unicode(ByRef asContents As Object) As Object
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function

    '保存关键字链接: Action=Add 添加, Action=Edit&ID= 修改, Action=Del&ID= 删除; 关键字与链接不能为空; 保存后重新生成首页
    Public Sub Sytavex_Net_Page_Init()
        ' The connection, admin and function helpers are set up before the request is read. Their
        ' page state is therefore in place when Conn and ReturnMsgBox are used below.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ' Admin page setup runs second, before any form value is read. Whatever it does finishes
        ' before the database command is built or executed.
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ' ASPX_Admin_SysCode's own page setup is not called here. Only its nested language helper
        ' is set up, after the save.
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' Action comes from the query string, and the keyword and link come from the posted form.
        ' VB's Trim strips leading and trailing spaces, so a field of only spaces, or a missing
        ' form field, ends up as an empty string.
        Dim Action = Request.QueryString("Action"), KeyStr = Trim(Request.Form("Keyword")), LinkUrl = Trim(Request.Form("LinkUrl"))
        ' The command is created by ProgID through COM late binding. Every property and method
        ' used on it below is resolved at run time, so a misspelt member fails only when its line
        ' executes.
        Dim cmd = CreateObject("ADODB.Command")
        ' Binding ActiveConnection reads the Conn property, which forwards to the connection
        ' helper. It needs ASPX_Conn to be set, which Page_Load ensures by building the helpers
        ' before calling this method.
        cmd.ActiveConnection = Conn
        ' Under Option Compare Binary the comparison is case-sensitive. A value such as del or DEL
        ' falls into the else branch and is handled as an edit.
        If Action = "Del" Then
            ' The delete needs only the ID placeholder. The empty-field check in the else branch
            ' is skipped, so a delete proceeds even with an empty form.
            cmd.CommandText = "delete from Sytavex_Keyword where ID=?"
        Else
            ' Or evaluates both comparisons, and either empty value triggers the message. For
            ' example, a Keyword of three spaces becomes empty after Trim and is caught even with
            ' a LinkUrl filled in. The message passes an empty gourl.
            If KeyStr = "" Or LinkUrl = "" Then ReturnMsgBox("The keyword and the link must not be empty.", "")
            ' Only the exact value Add selects the insert. Every other action that reaches here
            ' selects the update, including Edit or no Action at all, and the update then needs
            ' the ID appended below. IIf evaluates both literal strings before choosing.
            cmd.CommandText = IIf(Action = "Add", "insert into Sytavex_Keyword (Keyword,LinkUrl,Orders) values (?,?,?)", "update Sytavex_Keyword set Keyword=?,LinkUrl=?,Orders=? where ID=?")
            ' ADO binds ? placeholders by position, not by name. The keyword, link and orders
            ' parameters must be appended in the same order as their columns in both statements.
            ' 202 and 1 are ADO's adVarWChar and adParamInput, and 50 is the size in characters.
            cmd.Parameters.Append(cmd.CreateParameter("keyword", 202, 1, 50, KeyStr))
            ' Same text type and direction as the keyword, but sized 255 characters for the link.
            cmd.Parameters.Append(cmd.CreateParameter("link", 202, 1, 255, LinkUrl))
            ' Val reads the leading number of the Orders field and ignores spaces, and CInt rounds
            ' to the nearest Integer with ties to even. For example, "12abc" gives 12, "" gives 0,
            ' "2.5" gives 2 and "3.7" gives 4. A value past Integer range such as "1e10" makes
            ' CInt throw OverflowException. Type 3 is ADO's adInteger.
            cmd.Parameters.Append(cmd.CreateParameter("orders", 3, 1, 4, CInt(Val(Request.Form("Orders")))))
        End If
        ' Appending the ID last fits both statements that need it: it is the delete's only
        ' placeholder, and in the update WHERE ID=? follows the three column values. The insert
        ' takes no ID. A missing or non-numeric ID becomes 0 through Val and CInt.
        If Action <> "Add" Then cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, CInt(Val(Request.QueryString("ID")))))
        ' No returned records are used. A database error raises here and ends the method before
        ' configuration reloads or the home page is regenerated.
        cmd.Execute()
        ' Configuration setup runs after the write. Anything it reads from the database is read
        ' after the keyword change is applied and before the index is built.
        ASPX_Inc_ConfigSetting.Sytavex_Net_Page_Init()
        ' The language helper nested in the SysCode helper is set up next, also before the index
        ' is generated.
        ASPX_Admin_SysCode.ASPX_Inc_Language.Sytavex_Net_Page_Init()
        ' Regenerates the index through the encode helper. The returned value is discarded, so the
        ' message below is shown unless this call throws.
        CreatHtmlIndex()
        ' This second message passes Keyword.aspx as its gourl, unlike the validation message
        ' above, which passes an empty one.
        ReturnMsgBox("Saved; the home page was generated again.", "Keyword.aspx")
    End Sub

End Class
