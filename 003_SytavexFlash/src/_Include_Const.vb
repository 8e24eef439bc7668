'网站常量定义: 组件名称(CE_Conn, CE_RS, CE_FSO, CE_HTTP)、字符集与 Base64 字母表即 part 4 的 _Inc_Const
Public Class _Include_Const
    Inherits Sytavex.Web._Inc_Const
    Public Flash_Host_Class_Object
    Public Sub Flash_InitIncludeFiles()
        Sytavex_Net_InitIncludeFiles()
    End Sub
    Public Sub Flash_UnloadIncludeFiles()
        Sytavex_Net_UnloadIncludeFiles()
    End Sub
    Public Sub Flash_Page_Init()
    End Sub
End Class
