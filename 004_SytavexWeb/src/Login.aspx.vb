' Renders the admin login form and connects the page to two include objects. On each load the page
' makes itself the host object, creates a _Conn and an _Inc_Const that both receive that host, and
' runs their own initialisation. It then writes the form HTML straight to the response. The Conn,
' ConnStr, DB, CloseConn and CloseRs members pass through to the _Conn instance, so they work only
' after initialisation has created it.
Partial Public Class _Admin_Login
    Inherits System.Web.UI.Page

    Public Sytavex_Net_Host_Class_Object '主程序类
    Public IsSqlDataBase '是否采用SQL数据库
    Public HttpUrl '站点更目录URL
    Public SytavexCopyRight '版权号
    Public SytavexXMLConfig 'XML配置信息
    Public DataBaseName '数据库名称
    Public ExtName '数据库扩展名
    Public SqlLocalName 'SQL数据库实例名,一般是 127.0.0.1
    Public SqlDatabaseName 'SQL数据库名称
    Public SqlUsername 'SQL用户名
    Public SqlPassword 'SQL密码
    Public ASPX_Conn As _Conn '加载通用数据库连接库文件
    Public ASPX_Inc_Const As _Inc_Const '加载系统专用定义库文件

    ''' <summary>
    ''' Each include is given the host reference before its own init runs, so the host must already
    ''' be set, as Page_Load does first.
    ''' </summary>
    Sub Sytavex_Net_InitIncludeFiles()
        ASPX_Conn = New _Conn
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Me.Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()

        ASPX_Inc_Const = New _Inc_Const
        ASPX_Inc_Const.Sytavex_Net_Host_Class_Object = Me.Sytavex_Net_Host_Class_Object
        ASPX_Inc_Const.Sytavex_Net_InitIncludeFiles()
    End Sub

    ''' <summary>
    ''' Only valid after Sytavex_Net_InitIncludeFiles has run; each include is unloaded before its
    ''' reference is dropped.
    ''' </summary>
    Sub Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing

        ASPX_Inc_Const.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Inc_Const = Nothing
    End Sub

    '后台登录表单,提交到 LoginCheck.aspx
    Sub Sytavex_Net_Page_Init()
        ' The whole page is emitted with Response.Write. The field names UserName and PassWord and
        ' the 20-character limits are what the posted form carries to LoginCheck.aspx.
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Admin Login</title></head><body>")
        Response.Write("<form name=""Login"" method=""post"" action=""/Admin/LoginCheck.aspx"">")
        Response.Write("<p>User name: <input type=""text"" name=""UserName"" maxlength=""20"" /></p>")
        Response.Write("<p>Password: <input type=""password"" name=""PassWord"" maxlength=""20"" /></p>")
        Response.Write("<p><input type=""submit"" value=""Login"" /></p></form></body></html>")
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This must come before the init call, otherwise both includes would receive Nothing as
        ' their host.
        Sytavex_Net_Host_Class_Object = Me
        Sytavex_Net_InitIncludeFiles()
        Sytavex_Net_Page_Init()
    End Sub

    ''' <summary>
    ''' These untyped properties pass values to and from the connection include unchanged; using
    ''' them before Page_Load has initialised would dereference Nothing.
    ''' </summary>
    Public Property Conn()
        Get
            Conn = ASPX_Conn.Conn
        End Get
        Set(ByVal value)
            ASPX_Conn.Conn = value
        End Set
    End Property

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

    Function CloseConn()
        ' Returns whatever the include's CloseConn returns, with no handling of its own.
        CloseConn = ASPX_Conn.CloseConn()
    End Function

    Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs()
    End Function

    ''' <summary>
    ''' These shared read-only members need no instance or initialisation and return a fixed value.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn()
        Get
            CE_Conn = ""
        End Get
    End Property

    Public Shared ReadOnly Property CE_RS()
        Get
            CE_RS = ""
        End Get
    End Property

    Public Shared ReadOnly Property CE_FSO()
        Get
            CE_FSO = ""
        End Get
    End Property

    Public Shared ReadOnly Property CE_HTTP()
        Get
            CE_HTTP = ""
        End Get
    End Property

    Public Shared ReadOnly Property Charsetutf8()
        Get
            Charsetutf8 = ""
        End Get
    End Property
End Class
