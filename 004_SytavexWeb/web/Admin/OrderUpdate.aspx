<%@ Page AutoEventWireup="false" Inherits="Sytavex.Web._Admin_OrderUpdate" %>
