'网站数据库连接: 数据文件 data/SytavexFlash.db (相对站点根目录), 经 ADODB 打开; 另建函数库 _Include_Function
Public Class _Include_ConnSiteData
    Public Flash_Host_Class_Object
    Public Conn, ConnStr
    Public ASPX_Include_Function As _Include_Function
    Public Const BASE_64_CHARACTERS = Sytavex.Web._Inc_Const.BASE_64_CHARACTERS
    '数据库文件, 由安装页 Install.aspx 按 data/SytavexFlash.sql 建立
    Public Const DB = "data/SytavexFlash.db"

    Private Server As System.Web.HttpServerUtility

    Public Sub New()
        Server = System.Web.HttpContext.Current.Server
    End Sub

    '定义连接字符串, 数据库已建立时即打开连接
    Public Sub Flash_InitIncludeFiles()
        ConnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Server.MapPath("~/" & DB)
        ASPX_Include_Function = New _Include_Function()
        ASPX_Include_Function.Flash_Host_Class_Object = Flash_Host_Class_Object
        ASPX_Include_Function.Flash_InitIncludeFiles()
        If HasDataBase() Then Flash_Page_Init()
    End Sub

    Public Sub Flash_UnloadIncludeFiles()
        CloseConn()
        If Not ASPX_Include_Function Is Nothing Then
            ASPX_Include_Function.Flash_UnloadIncludeFiles()
            ASPX_Include_Function = Nothing
        End If
    End Sub

    '对象建立(连接数据库)
    Public Sub Flash_Page_Init()
        If Conn Is Nothing Then
            Conn = CreateObject(Sytavex.Web._Inc_Const.CE_Conn)
            Conn.Open(ConnStr)
        End If
    End Sub

    '数据库文件是否已建立
    Public Function HasDataBase()
        HasDataBase = System.IO.File.Exists(Server.MapPath("~/" & DB))
    End Function

    '执行带参数的 SQL(? 依次取 Values), 返回记录集
    Public Function Query(ByVal Text, ByVal ParamArray Values())
        Dim cmd, v
        cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        cmd.CommandText = Text
        For Each v In Values
            cmd.Parameters.Append(cmd.CreateParameter("", 12, 1, 0, v))
        Next
        Query = cmd.Execute()
    End Function

    Public Function CloseConn()
        If Not Conn Is Nothing Then
            If Conn.State <> 0 Then Conn.Close()
            Conn = Nothing
        End If
        CloseConn = Nothing
    End Function
End Class
