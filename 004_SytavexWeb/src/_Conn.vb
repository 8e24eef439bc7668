''' <summary>
''' Owns the page's database connection to data/Sytavex.db under the site root. The calls must run
''' in order: Sytavex_Net_InitIncludeFiles builds ConnStr, Sytavex_Net_Page_Init creates the object
''' that CE_Conn names and opens it, and Sytavex_Net_UnloadIncludeFiles closes it through CloseConn.
''' CloseRs closes the host object's rs field, not a recordset of this class. The shared properties
''' pass the _Inc_Const values through.
''' </summary>
Public Class _Conn
    Public Sytavex_Net_Host_Class_Object
    '数据库连接对象、连接字符串及数据库文件(相对站点根目录)
    Public Conn, ConnStr, DB

    Public Shared ReadOnly Property CE_Conn()
        Get
            Return _Inc_Const.CE_Conn
        End Get
    End Property

    Public Shared ReadOnly Property CE_RS()
        Get
            Return _Inc_Const.CE_RS
        End Get
    End Property

    Public Shared ReadOnly Property CE_FSO()
        Get
            Return _Inc_Const.CE_FSO
        End Get
    End Property

    Public Shared ReadOnly Property CE_HTTP()
        Get
            Return _Inc_Const.CE_HTTP
        End Get
    End Property

    Public Shared ReadOnly Property Charsetutf8()
        Get
            Return _Inc_Const.Charsetutf8
        End Get
    End Property

    Public Shared ReadOnly Property BASE_64_CHARACTERS()
        Get
            Return _Inc_Const.BASE_64_CHARACTERS
        End Get
    End Property

    Private Server As System.Web.HttpServerUtility

    Public Sub New()
        ' Needs a live request, since HttpContext.Current is read once here for MapPath.
        Server = System.Web.HttpContext.Current.Server
    End Sub

    '定义数据库文件及连接字符串
    Public Sub Sytavex_Net_InitIncludeFiles()
        DB = "data/Sytavex.db"
        ' The "~/" prefix resolves DB from the application root, not from the folder of the
        ' current page.
        ConnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Server.MapPath("~/" & DB)
    End Sub

    Public Sub Sytavex_Net_UnloadIncludeFiles()
        CloseConn()
    End Sub

    '对象建立(连接数据库)
    Public Sub Sytavex_Net_Page_Init()
        ' A connection that already exists is reused. CloseConn sets Conn to Nothing, so a later
        ' call opens a new one.
        If Conn Is Nothing Then
            Conn = CreateObject(CE_Conn)
            Conn.Open(ConnStr)
        End If
    End Sub

    Public Function CloseConn()
        If Not Conn Is Nothing Then
            ' State 0 means the connection is closed, so only an open connection is closed; the
            ' reference is dropped either way.
            If Conn.State <> 0 Then Conn.Close()
            Conn = Nothing
        End If
        CloseConn = Nothing
    End Function

    '关闭主页面的记录集 rs
    Public Function CloseRs()
        ' Late-bound, so the host must expose a public rs member.
        If Not Sytavex_Net_Host_Class_Object.rs Is Nothing Then
            If Sytavex_Net_Host_Class_Object.rs.State <> 0 Then Sytavex_Net_Host_Class_Object.rs.Close()
            Sytavex_Net_Host_Class_Object.rs = Nothing
        End If
        CloseRs = Nothing
    End Function
End Class
