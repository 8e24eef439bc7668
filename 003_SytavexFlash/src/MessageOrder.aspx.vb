' Reads the edited message form and, when Result is 1, checks the required fields and fills in
' defaults. It then writes the row back through a parameterized ADO UPDATE and emits a script that
' alerts and redirects. Flash_Page_Init runs the helpers' init and then MesEdit. NoHtml strips
' markup characters from every text field before storage, and AddTextParameter binds the values in
' placeholder order.
Option Explicit On 
Imports System.Xml.XPath
Imports VBScript_RegExp_55

Partial Public Class _System_MessageEdit


Sub MesEdit()
  Dim Error_Msg
  
  ' State 0 is ADO's closed state, so the connection is opened only if nothing has opened it yet.
  If Conn.State=0 Then
    ConnRs(Conn,ConnStr)
  End If
  
  Result=SytavexRequest("Result", 4)
  ' ID is read raw and converted by CLng only when the SQL text is built. A non-numeric ID
  ' therefore stops the method there with a conversion error, before any update runs.
  ID=Request("ID")
  mMesName=NoHtml(SytavexRequest("mMesName", 3))
  mContent=NoHtml(SytavexRequest("mContent", 3))
  mLinkman=NoHtml(SytavexRequest("mLinkman", 3))
  mCompany=NoHtml(SytavexRequest("mCompany", 3))
  mAddress=NoHtml(SytavexRequest("mAddress", 3))
  mZipCode=NoHtml(SytavexRequest("mZipCode", 3))
  mTelephone=NoHtml(SytavexRequest("mTelephone", 3))
  mFax=NoHtml(SytavexRequest("mFax", 3))
  mMobile=NoHtml(SytavexRequest("mMobile", 3))
  mEmail=NoHtml(SytavexRequest("mEmail", 3))
  mAddTime=NoHtml(SytavexRequest("mAddTime", 3))
  mReplyContent=NoHtml(SytavexRequest("mReplyContent", 3))
  mReplyTime=NoHtml(SytavexRequest("mReplyTime", 3))
  
  Dim AdminName
  
  
  ' Only Result 1 checks required fields, fills defaults and sets AdminName. For any other value
  ' AdminName stays unset, and AddTextParameter binds it as an empty string.
  Select Case Result
    Case 1
    AdminName=CompanyAdminName
    If mMesName="" Then
     Error_Msg=Error_Msg &"<li>请输入留言主题"
    End If
    If mContent="" Then
    Error_Msg=Error_Msg &"<li>请输入留言内容"
    End If
    If mLinkman="" Then
     Error_Msg=Error_Msg &"<li>请输入联系人"
    End If
    If mCompany="" Then
    Error_Msg=Error_Msg &"<li>请输入公司名称"
    End If
    If mTelephone="" Then
    Error_Msg=Error_Msg &"<li>请输入联系电话"
    End If
    If mEmail="" Then
    mEmail="不详细"
    End If
    If mFax="" Then
    mFax="不详细"
    End If
    If mMobile="" Then
    mMobile="不详细"
    End If
    If mAddress="" Then
    mAddress="不详细"
    End If
    If mZipCode="" Then
    mZipCode="不详细"
    End If
    ' The reply time becomes the current time only when the submitted reply differs from the
    ' trimmed ReplyContent value of the Data cookie. Otherwise the posted mReplyTime is kept.
    If Trim(Request.cookies("Data")("ReplyContent"))<> mReplyContent Then
     mReplyTime=Now()
    End If
  End Select

  
  ' Any collected message stops the method before the update. The alert lists every missing field,
  ' and Response.End ends the request without calling Flash_UnloadIncludeFiles.
  If Error_Msg<> "" Then
   Response.Write("<meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"">")
   Response.Write("<script language=JavaScript src=""themes/Skin1/script/AlertMessage.js""></script>")
   Response.Write("<script language=JavaScript>alert('"&Error_Msg &"');Back();</script>")
   Response.End()
  End If
  
  Dim Temps_Val
  Temps_Val="  UPDATE SytaVex_Message SET "
  Temps_Val=Temps_Val+" mMesName=?, "
  Temps_Val=Temps_Val+" mContent=?, "
  Temps_Val=Temps_Val+" mLinkman=?, "
  Temps_Val=Temps_Val+" mAdminMark=?, "
  Temps_Val=Temps_Val+" mCompany=?, "
  Temps_Val=Temps_Val+" mAddress=?, "
  Temps_Val=Temps_Val+" mZipCode=?, "
  Temps_Val=Temps_Val+" mTelephone=?, "
  Temps_Val=Temps_Val+" mFax=?, "
  Temps_Val=Temps_Val+" mMobile=?, "
  Temps_Val=Temps_Val+" mEmail=?, "
  Temps_Val=Temps_Val+" mAddTime=?, "
  Temps_Val=Temps_Val+" mReplyContent=?, "
  Temps_Val=Temps_Val+" mReplyTime=? "
  ' The fourteen placeholders are positional, so the AddTextParameter calls below must stay in
  ' exactly this order. The fourth placeholder, mAdminMark, takes AdminName.
  Temps_Val=Temps_Val+" WHERE ID="&CLng(ID)
  
  Dim Cmd
  Cmd=CreateObject("ADODB.Command")
  Cmd.ActiveConnection=Conn
  Cmd.CommandText=Temps_Val
  AddTextParameter(Cmd, mMesName)
  AddTextParameter(Cmd, mContent)
  AddTextParameter(Cmd, mLinkman)
  AddTextParameter(Cmd, AdminName)
  AddTextParameter(Cmd, mCompany)
  AddTextParameter(Cmd, mAddress)
  AddTextParameter(Cmd, mZipCode)
  AddTextParameter(Cmd, mTelephone)
  AddTextParameter(Cmd, mFax)
  AddTextParameter(Cmd, mMobile)
  AddTextParameter(Cmd, mEmail)
  AddTextParameter(Cmd, mAddTime)
  AddTextParameter(Cmd, mReplyContent)
  AddTextParameter(Cmd, mReplyTime)
  Cmd.Execute()
  Cmd=Nothing
  
  Response.Write("<script language=JavaScript src=""themes/Skin1/script/AlertMessage.js""></script>")
 
  Response.Write ("<script language=""JavaScript"">AlertAndGotoUrl(""修改成功!"",""../index.aspx?Modules=EnableSiteManageCode&Job=message"");</script>")

  Flash_UnloadIncludeFiles()
  Response.End()
End Sub

''' <summary>
''' Binds one input parameter (ADO direction 1) as variable-length Unicode text (type 202), or as
''' long Unicode text (type 203) when the value is over 4000 characters. DBNull and Nothing become
''' "", and the size is at least 1, so an empty value still has a positive size. For example, a
''' 5000-character reply gets type 203 and size 5000.
''' </summary>
Private Sub AddTextParameter(Cmd, Value)
  Dim s As String = ""
  If Not IsDBNull(Value) AndAlso Not IsNothing(Value) Then s = CStr(Value)
  Dim pType As Integer = 202
  If Len(s) > 4000 Then pType = 203
  Cmd.Parameters.Append(Cmd.CreateParameter("", pType, 1, Math.Max(Len(s), 1), s))
End Sub

#Region "留言加保护验证码部分"

 '----放在公共文件时删除开始----------------------------------------------------------------
Public Function NoHtml(strng)
  ' Global matching removes every ">", every single and double quote, any "&#...;" sequence, and
  ' any "<" that reaches a ">" at least two characters later. Empty input returns "". For example
  ' "a'b" becomes "ab", and "<b>hi</b>" becomes "" because the lazy match runs from the first "<"
  ' to the ">" at the end.
  Dim re,Match
  NoHtml=""
  If strng=""   Or  IsDBNull(strng)=True Then Exit Function
   re=New RegExp
   re.IgnoreCase=True
   re.Global=True
   re.Pattern="(>|'|""|&#.+?;|<[^>].+?>)"
   NoHtml=re.Replace(strng,"")
   re=Nothing
End Function
 '----放在公共文件时删除结束----------------------------------------------------------------
#End Region

#Region "系统初始化处理过程"
''' <summary>
''' The const and admin-check helpers run their page init before MesEdit. MesEdit ends the response
''' on both of its paths, so nothing placed after it here would run.
''' </summary>
Sub Flash_Page_Init()
  ASPX_Include_Const.Flash_Page_Init()
  ASPX_System_CheckAdmin.Flash_Page_Init()
  MesEdit()
  
End Sub
#End Region

End Class
