Option Strict On
Option Explicit On


Partial Public Class _LogOut
End Class
