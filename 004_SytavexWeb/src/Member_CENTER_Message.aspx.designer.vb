Partial Public Class _MemberCENTER_Message
End Class
