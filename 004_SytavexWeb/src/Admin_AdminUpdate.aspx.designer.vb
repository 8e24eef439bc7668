Partial Public Class _Admin_AdminUpdate
End Class
