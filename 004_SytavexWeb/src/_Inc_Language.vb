'网站语言: 把 Sytavex_Language 表中的文字填入主页面的同名字段(Lang* 及 SytavexLanguage)
Public Class _Inc_Language
    Public Sytavex_Net_Host_Class_Object
    Public SytavexLangText

    Public Sub Sytavex_Net_InitIncludeFiles()
    End Sub

    Public Sub Sytavex_Net_UnloadIncludeFiles()
    End Sub

    '主页面的连接须已打开(Conn)
    Public Sub Sytavex_Net_Page_Init()
        Dim host = Sytavex_Net_Host_Class_Object, rs = CreateObject(_Inc_Const.CE_RS), name
        rs.Open("SELECT LangName, LangValue FROM Sytavex_Language", host.Conn, 1, 1)
        Do While Not rs.EOF
            name = rs("LangName") & ""
            ' A row is used only when its name starts with Lang or equals SytavexLanguage and
            ' matches a public instance field of the host in any letter case. Other rows are
            ' skipped, so CallByName never gets an unknown name.
            If (name Like "Lang*" Or name = "SytavexLanguage") AndAlso host.GetType().GetField(name, Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.IgnoreCase) IsNot Nothing Then
                ' A later row with the same name overwrites the earlier value.
                CallByName(host, name, CallType.Let, rs("LangValue") & "")
            End If
            rs.MoveNext()
        Loop
        rs.Close()
    End Sub
End Class
