Option Strict On
Option Explicit On

Partial Public Class _MemberCENTER_EditPWSave
End Class
