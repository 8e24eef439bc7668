Option Strict On
Option Explicit On


Partial Public Class _MemberCENTER_Edit
End Class
