Partial Public Class _MemberCENTER_Shopping
End Class
