' Screens an ASP.NET request's query-string and form values against a fixed list of SQL-like words
' and stops the response on the first hit. The constructor builds the word list and caches the
' current request's objects, so an instance must be created during a request.
' Sytavex_Net_Page_Init hands each value to NoSqlHack_Found, which reports through the host page.
Imports System.Web.HttpContext


Public Class _Inc_NoHack
    Public Sub Sytavex_Net_InitIncludeFiles()
        CSB_NoSqlHack_AllStr = "'|exec(|exec |xp_cmdshell|union select|insert into|delete from|drop table|truncate table|declare @"
        ' The first split entry is a lone apostrophe, so a value such as "O'Brien" is rejected.
        CSB_NoSqlHack_Str = Split(CSB_NoSqlHack_AllStr, "|")
    End Sub
    Public Sub Sytavex_Net_UnloadIncludeFiles()
    End Sub
    Private p_Response As System.Web.HttpResponse
    Private p_Request As System.Web.HttpRequest
    Private p_Application As System.Web.HttpApplicationState
    Private P_Server As System.Web.HttpServerUtility
    Private P_Session As System.Web.SessionState.HttpSessionState
    Private p_Value1, p_Value2, p_Value3, p_Value4, p_Value5, p_Value6, p_Value7, p_Value8, p_Value9


    Sub New()
        ' Runs first so the word list exists before any check.
        Me.Sytavex_Net_InitIncludeFiles()
        p_Response = System.Web.HttpContext.Current.Response
        p_Request = System.Web.HttpContext.Current.Request
        Me.p_Application = System.Web.HttpContext.Current.Application
        Me.P_Server = System.Web.HttpContext.Current.Server
        Me.P_Session = System.Web.HttpContext.Current.Session
    End Sub
    ''' <summary>
    ''' Late-bound, so its ReturnMsgBox(message, gourl) is resolved only at run time.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    Public server_v1, server_v2
    ''' <summary>
    ''' Shows the message through the host page's own ReturnMsgBox, so set Sytavex_Net_Host_Class_Object
    ''' before calling this.
    ''' </summary>
    Sub ReturnMsgBox(ByRef message, ByRef gourl)
        Sytavex_Net_Host_Class_Object.ReturnMsgBox(message, gourl)
    End Sub

    '防注入: 查询串或表单的值含 CSB_NoSqlHack_Str 中的词时提示并结束响应
    Public Sub Sytavex_Net_Page_Init()
        CSB_NoSqlHack_ComeUrlGet = p_Request.QueryString
        CSB_NoSqlHack_ComeUrlPost = p_Request.Form
        ' Enumeration yields keys, and a repeated key's values come back comma-joined, so each one
        ' is scanned.
        For Each CSB_NoSqlHack_Get In CSB_NoSqlHack_ComeUrlGet
            If NoSqlHack_Found(CSB_NoSqlHack_ComeUrlGet(CSB_NoSqlHack_Get)) Then Exit Sub
        Next
        For Each CSB_NoSqlHack_Post In CSB_NoSqlHack_ComeUrlPost
            If NoSqlHack_Found(CSB_NoSqlHack_ComeUrlPost(CSB_NoSqlHack_Post)) Then Exit Sub
        Next
    End Sub
    Private Function NoSqlHack_Found(value) As Boolean
        For CSB_NoSqlHack_i = 0 To UBound(CSB_NoSqlHack_Str)
            ' Text comparison ignores case, so "EXEC(" matches "exec(", and appending "" turns a
            ' missing value into an empty string.
            If CSB_NoSqlHack_Str(CSB_NoSqlHack_i) <> "" And InStr(1, value & "", CSB_NoSqlHack_Str(CSB_NoSqlHack_i), CompareMethod.Text) > 0 Then
                ReturnMsgBox("The request contains a word that is not allowed: " & CSB_NoSqlHack_Str(CSB_NoSqlHack_i), "")
                p_Response.End()
                Return True
            End If
        Next
    End Function


    Public CSB_NoSqlHack_AllStr, CSB_NoSqlHack_Str, CSB_NoSqlHack_ComeUrlGet, CSB_NoSqlHack_ComeUrlPost, CSB_NoSqlHack_Get, CSB_NoSqlHack_Post, CSB_NoSqlHack_i
End Class
