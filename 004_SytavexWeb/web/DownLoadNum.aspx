<%@ Page AutoEventWireup="false" Inherits="Sytavex.Web._DownLoadNum" %>
