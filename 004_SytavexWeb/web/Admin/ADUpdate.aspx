<%@ Page AutoEventWireup="false" ValidateRequest="false" Inherits="Sytavex.Web._Admin_ADUpdate" %>
