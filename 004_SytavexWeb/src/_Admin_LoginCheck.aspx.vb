' Checks an administrator's posted name and password. On a match it writes login cookies, updates
' that account's login statistics and redirects to the admin home page. Page_Load first sets the
' host object to this page. It then creates the connection and admin-function helpers, giving each
' the host before calling its own init, and only after that runs the check. The Conn, ConnStr, DB
' and InstalledObjects properties and the close functions pass through to those helpers, so they
' work only after Sytavex_Net_InitIncludeFiles has run.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.diagnostics
Imports System.Data.SqlClient
Imports System

Public Partial Class _Admin_LoginCheck
    Inherits System.Web.UI.Page
    '定义应用变量
    Public UserName, PassWord, Rs, Sql, IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig, DataBaseName, ExtName, SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword
    ''' <summary>
    ''' Page_Load sets this to the page itself, and it is copied into each helper so the helpers can
    ''' reach the page.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    Public ASPX_Conn As _Conn
    Public ASPX_Admin_Function As _Admin_Function

    Public Sub New()
    End Sub

    Public Sub Sytavex_Net_InitIncludeFiles()
        ASPX_Conn = New _Conn()
        ' The host has to be assigned before the helper's own init, which comes on the next line.
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Function = New _Admin_Function()
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
    End Sub

    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ' Relies on init having run first, since otherwise both helpers are still Nothing.
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing
    End Sub

    '检查管理员名称与密码,正确则写入后台登录 Cookies 并进入后台
    Public Sub Sytavex_Net_Page_Init()
        ' Helpers are initialised in the order they were created, with the connection first.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        UserName = Trim(Request.Form("UserName"))
        PassWord = Trim(Request.Form("PassWord"))
        ' The lookup uses a parameterised ADODB command on the connection returned by the Conn
        ' property.
        Dim cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        cmd.CommandText = "select ID,AdminName,PassWord from Sytavex_Admin where AdminName=? and PassWord=?"
        ' In ADO, 202 is the wide varchar type and 1 marks an input parameter, and each value is
        ' capped at 50 characters. Placeholders bind by position, so the name must be appended
        ' before the password.
        cmd.Parameters.Append(cmd.CreateParameter("name", 202, 1, 50, UserName))
        ' The stored password is compared against the value returned by MD5(PassWord, 32), not
        ' against the text as typed.
        cmd.Parameters.Append(cmd.CreateParameter("pass", 202, 1, 50, MD5(PassWord, 32)))
        Rs = cmd.Execute()
        ' An empty name, an empty password or no matching row all produce the same message and
        ' point back to Login.aspx.
        If UserName = "" Or PassWord = "" Or Rs.EOF Then ReturnMsgBox("Wrong administrator name or password.", "Login.aspx")
        Dim ID = Rs("ID")
        ' The row's ID is kept because it also keys the login-statistics update below.
        Response.Cookies(Sytavex_Net_SysPara.sys_GuestCookieName)("UserID") = ID
        Response.Cookies(Sytavex_Net_SysPara.sys_GuestCookieName)("UserName") = Rs("AdminName")
        Response.Cookies(Sytavex_Net_SysPara.sys_GuestCookieName)("PassWord") = Rs("PassWord")
        ' IsAdmin holds Md5String_86 of the name followed by a comma, so user admin gives
        ' Md5String_86("admin,").
        Response.Cookies(Sytavex_Net_SysPara.sys_GuestCookieName)("IsAdmin") = Sytavex_Net_SysPara.Md5String_86(UserName & ",")
        ' The login state goes in a separate cookie, named cookiepublicname plus "_Admin".
        Response.Cookies(Sytavex_Net_SysPara.cookiepublicname & "_Admin")("LoginState") = True
        ' The recordset is closed before a new command is built for the update.
        Rs.Close()
        cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        cmd.CommandText = "update Sytavex_Admin set LoginTimes=LoginTimes+1,LastLoginTime=Now(),LastLoginIP=? where ID=?"
        cmd.Parameters.Append(cmd.CreateParameter("ip", 202, 1, 50, Request.ServerVariables("REMOTE_ADDR")))
        ' In ADO, type 3 is a four-byte integer, which matches the numeric ID read from the row.
        cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, ID))
        cmd.Execute()
        ' The redirect comes after the update so the statistics are written before the page is
        ' left.
        Response.Redirect("/Admin/Default.aspx")
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This must come before init so the helpers are given a non-null host.
        Sytavex_Net_Host_Class_Object = Me
        Sytavex_Net_InitIncludeFiles()
        Sytavex_Net_Page_Init()
    End Sub

    Public Overloads Property Conn()
        Get
            Return ASPX_Conn.Conn
        End Get
        Set(value)
            ASPX_Conn.Conn = value
        End Set
    End Property

    Public Overloads Property ConnStr()
        Get
            Return ASPX_Conn.ConnStr
        End Get
        Set(value)
            ASPX_Conn.ConnStr = value
        End Set
    End Property

    Public Overloads Property DB()
        Get
            Return ASPX_Conn.DB
        End Get
        Set(value)
            ASPX_Conn.DB = value
        End Set
    End Property

    Public Overloads Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn()
    End Function

    Public Overloads Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs()
    End Function

    Public Overloads Shared ReadOnly Property CE_Conn()
        Get
            Return ""
        End Get
    End Property

    Public Overloads Shared ReadOnly Property CE_RS()
        Get
            Return ""
        End Get
    End Property

    Public Overloads Shared ReadOnly Property CE_FSO()
        Get
            Return ""
        End Get
    End Property

    Public Overloads Shared ReadOnly Property CE_HTTP()
        Get
            Return ""
        End Get
    End Property

    Public Overloads Shared ReadOnly Property Charsetutf8()
        Get
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' These are fixed word-size constants: 8 bits per byte, 4 bytes per word and 32 bits per word
    ''' (8 × 4).
    ''' </summary>
    Public Overloads Shared ReadOnly Property BITS_TO_A_BYTE()
        Get
            Return 8
        End Get
    End Property

    Public Overloads Shared ReadOnly Property BYTES_TO_A_WORD()
        Get
            Return 4
        End Get
    End Property

    Public Overloads Shared ReadOnly Property BITS_TO_A_WORD()
        Get
            Return 32
        End Get
    End Property

    Public Overloads Shared ReadOnly Property BASE_64_CHARACTERS()
        Get
            Return ""
        End Get
    End Property

    Public Overloads Property InstalledObjects()
        Get
            Return ASPX_Admin_Function.InstalledObjects
        End Get
        Set(value)
            ASPX_Admin_Function.InstalledObjects = value
        End Set
    End Property

End Class
