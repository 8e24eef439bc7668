'会员中心列表页的分页条, 与后台相同
Public Class _MemberCENTER_Page
    Inherits _Admin_Page
End Class
