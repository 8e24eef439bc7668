'网站数据库连接: 数据文件 data/SytavexFlash.db (相对站点根目录), 经 ADODB 打开; 另建函数库 _Include_Function
Public Class _Include_ConnSiteData
    Public Flash_Host_Class_Object
    ''' <summary>
    ''' Conn stays Nothing until Flash_Page_Init opens it, and CloseConn sets it back to Nothing, so
    ''' a later Flash_Page_Init opens a new connection.
    ''' </summary>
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
        ' MapPath with "~/" resolves the data file against the application root. This string must
        ' be set before Flash_Page_Init opens the connection.
        ConnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Server.MapPath("~/" & DB)
        ASPX_Include_Function = New _Include_Function()
        ASPX_Include_Function.Flash_Host_Class_Object = Flash_Host_Class_Object
        ASPX_Include_Function.Flash_InitIncludeFiles()
        ' The connection opens only when the database file exists. Otherwise Conn stays Nothing
        ' until Flash_Page_Init is called later.
        If HasDataBase() Then Flash_Page_Init()
    End Sub

    Public Sub Flash_UnloadIncludeFiles()
        ' The connection is closed before the function library is unloaded and released.
        CloseConn()
        If Not ASPX_Include_Function Is Nothing Then
            ASPX_Include_Function.Flash_UnloadIncludeFiles()
            ASPX_Include_Function = Nothing
        End If
    End Sub

    '对象建立(连接数据库)
    Public Sub Flash_Page_Init()
        ' This guard means repeated calls share one open connection.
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
            ' Each value becomes an ADO input parameter (type 12, variant; direction 1, input), so
            ' Values must follow the order of the ? marks in Text.
            cmd.Parameters.Append(cmd.CreateParameter("", 12, 1, 0, v))
        Next
        Query = cmd.Execute()
    End Function

    '树形表(关于页面、导航及各分类表)的 SortPath 为 "0,上级,...,自己,": Table 中 ID 一行的 SortPath, 无此行时为 ""
    Public Function SortPathOf(ByVal Table, ByVal ID)
        Dim rs
        SortPathOf = ""
        rs = Query("select SortPath from " & Table & " where ID=?", ID)
        If Not rs.EOF Then SortPathOf = rs("SortPath") & ""
        rs.Close()
    End Function

    '添加在 ParentID 之下的一行所取的 SortPath: 上级的 SortPath; 无此上级时为顶层 "0,", ParentID 归 0
    Public Function ParentSortPath(ByVal Table, ByRef ParentID)
        Dim rs
        ParentSortPath = "0,"
        rs = Query("select SortPath from " & Table & " where ID=?", ParentID)
        ' ParentID is ByRef, so the caller's ID is reset to 0 when no such parent row exists.
        If rs.EOF Then ParentID = 0 Else ParentSortPath = rs("SortPath") & ""
        rs.Close()
    End Function

    '刚添加的一行(最大的 ID)的 SortPath 为上级的 SortPath 接上自己的 ID
    Public Sub SetNewSortPath(ByVal Table, ByVal SortPath)
        Dim rs, ID
        ' The row with the largest ID is taken as the one just added. With a parent path of "0,3,"
        ' and a new ID of 7, the stored path is "0,3,7,".
        rs = Query("select max(ID) as NewID from " & Table)
        ID = rs("NewID")
        rs.Close()
        Query("update " & Table & " set SortPath=? where ID=?", SortPath & ID & ",", ID)
    End Sub

    '删除 ID 一行及其下级各行(SortPath 以它的 SortPath 开头)
    Public Sub DeleteTree(ByVal Table, ByVal ID)
        Dim rs, SortPath
        rs = Query("select SortPath from " & Table & " where ID=?", ID)
        If Not rs.EOF Then
            SortPath = rs("SortPath") & ""
            rs.Close()
            ' Because each path ends with a comma, the prefix "0,3,%" matches "0,3," and "0,3,7,"
            ' but not "0,31,".
            Query("delete from " & Table & " where SortPath like ?", SortPath & "%")
        Else
            rs.Close()
        End If
    End Sub

    '树的下拉选项(按 SortPath 排, 每深一级名称前多 "--"): SelectedID 一项选中, 它的 SortPath 放入 SelectedPath
    Public Function SortOptions(ByVal Table, ByVal NameField, Optional ByVal SelectedID = 0, Optional ByRef SelectedPath = Nothing)
        Dim rs
        SortOptions = ""
        rs = Query("select ID," & NameField & ",SortPath from " & Table & " order by SortPath")
        Do While Not rs.EOF
            If rs("ID") = SelectedID Then SelectedPath = rs("SortPath") & ""
            ' Indentation comes from the depth. "0,3," splits into four pieces, so UBound is 2 and
            ' there are no dashes. "0,3,7," gives UBound 3, so two dashes.
            SortOptions = SortOptions & "<option value=""" & rs("ID") & """" & IIf(rs("ID") = SelectedID, " selected=""selected""", "") & ">" & New String("-"c, 2 * (UBound(Split(rs("SortPath") & "", ",")) - 2)) & Server.HtmlEncode(rs(NameField) & "") & "</option>"
            rs.MoveNext()
        Loop
        rs.Close()
    End Function

    Public Function CloseConn()
        If Not Conn Is Nothing Then
            ' A State of 0 means the connection is closed, so Close is called only on an open
            ' connection.
            If Conn.State <> 0 Then Conn.Close()
            Conn = Nothing
        End If
        CloseConn = Nothing
    End Function
End Class
