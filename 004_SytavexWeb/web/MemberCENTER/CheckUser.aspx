<%@ Page AutoEventWireup="false" Inherits="Sytavex.Web._MemberCENTER_CheckUser" %>
