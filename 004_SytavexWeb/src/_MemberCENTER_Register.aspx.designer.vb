Partial Public Class _MemberCENTER_Register

End Class
