Option Strict On
Option Explicit On


Partial Public Class _Admin_editor_smile

End Class
