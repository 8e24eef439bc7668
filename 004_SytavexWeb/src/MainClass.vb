Namespace Global.Sytavex.Core
    Public Class MainClass
        '站点参数: Cookie 名称与读取, 管理员标记用的 MD5
        Public Class Sytavex_Net_SysPara
            Public Const sys_GuestCookieName = "SytavexNet"
            Public Const cookiepublicname = "SytavexNetPublic"
            Public Shared Function cookieaccess_item(cookieName, key)
                ' Needs a live request: outside one, HttpContext.Current is Nothing and this line
                ' throws.
                Dim c = System.Web.HttpContext.Current.Request.Cookies(cookieName)
                If c Is Nothing Then Return ""
                ' Appending "" turns a missing key's Nothing into an empty string, so callers get
                ' a string either way.
                Return c(key) & ""
            End Function
            Public Shared Function Md5String_86(text)
                ' A fresh _Inc_MD5 instance is created on every call.
                Return New Global.Sytavex.Web._Inc_MD5().MD5(text, 32)
            End Function
        End Class
    End Class
End Namespace
