<%@ Page AutoEventWireup="false" ValidateRequest="false" Inherits="Sytavex.Flash._System_MessageEdit" %>
