Option Strict On
Option Explicit On


Partial Public Class _Admin_LinkUpdate
End Class
