Option Strict On
Option Explicit On


Partial Public Class _Admin_FeedClassList

    Public Sytavex_Net_Host_Class_Object As Object

    Public sql As Object

    Public rs As Object

    Public iii As Object

    Public i As Object

    Public IsSqlDataBase As Object

    Public HttpUrl As Object

    Public SytavexCopyRight As Object

    Public SytavexXMLConfig As Object

    Public DataBaseName As Object

    Public ExtName As Object

    Public SqlLocalName As Object

    Public SqlDatabaseName As Object

    Public SqlUsername As Object

    Public SqlPassword As Object

    Public AdminCheckID As Object

    Public AdminCheckUserName As Object

    Public AdminCheckPassWord As Object

    Public AdminCheckIsAdmin As Object

    Public AdminCheckLoginState As Object
End Class
