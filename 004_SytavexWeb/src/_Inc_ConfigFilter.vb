''' <summary>
''' Loads the filter settings from the Sytavex_Filter table into four public fields, using the
''' connection of the host object. The host must set Sytavex_Net_Host_Class_Object and open its Conn
''' before calling Sytavex_Net_Page_Init.
''' </summary>
Public Class _Inc_ConfigFilter
Public Sytavex_Net_Host_Class_Object
Public sqlfilter,rsfilter,cachefilterdata
Public Nostr,Badstr,LimitUser,LimitIP
Dim rs,Conn,Myconn,Sql,Rs1,Sql1,cacheconfigdata
Dim jSession
Dim jResponse As System.Web.HttpResponse
Dim jRequest As System.Web.HttpRequest
Dim jApplication As System.Web.HttpApplicationState
Dim jServer As System.Web.HttpServerUtility
Dim Session As System.Web.SessionState.HttpSessionState
Sub Sytavex_Net_InitIncludeFiles()
End Sub
Sub Sytavex_Net_UnloadIncludeFiles()
End Sub
'读取过滤列表(以 | 分隔),经主页面已打开的连接
Public Sub Sytavex_Net_Page_Init()
sqlfilter = "select * from Sytavex_Filter"
rsfilter = CreateObject(_Inc_Const.CE_RS)
rsfilter.Open(sqlfilter, Sytavex_Net_Host_Class_Object.Conn, 1, 1)
' Only the first row is read; an empty table leaves all four fields unset.
If Not rsfilter.EOF Then
Nostr = rsfilter("Nostr") : Badstr = rsfilter("Badstr") : LimitUser = rsfilter("LimitUser") : LimitIP = rsfilter("LimitIP")
End If
' Only the recordset is closed; the host's connection stays open for its own use.
rsfilter.Close()
End Sub

Public Sub New()
Sytavex_Net_InitIncludeFiles()

jResponse=System.Web.HttpContext.Current.Response
jRequest=System.Web.HttpContext.Current.Request
jApplication=System.Web.HttpContext.Current.Application
jServer=System.Web.HttpContext.Current.Server
Session=System.Web.HttpContext.Current.Session

End Sub
End Class
