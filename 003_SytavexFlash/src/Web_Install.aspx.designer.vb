Option Strict On
Option Explicit On


Partial Public Class _Install
End Class
