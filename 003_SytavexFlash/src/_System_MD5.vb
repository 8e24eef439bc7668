'MD5 加密: 即 part 4 的 _Inc_MD5, 另有只带一个参数的 MD5 (32 位小写)
Public Class _System_MD5
    Inherits Sytavex.Web._Inc_MD5
    Public Flash_Host_Class_Object
    Public Sub Flash_InitIncludeFiles()
        Sytavex_Net_InitIncludeFiles()
    End Sub
    Public Sub Flash_UnloadIncludeFiles()
        Sytavex_Net_UnloadIncludeFiles()
    End Sub
    Public Sub Flash_Page_Init()
    End Sub
    Public Overloads Function MD5(ByRef sMessage)
        MD5 = MyBase.MD5(sMessage, 32)
    End Function
End Class
