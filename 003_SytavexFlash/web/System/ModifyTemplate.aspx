<%@ Page AutoEventWireup="true" ValidateRequest="false" Inherits="Sytavex.Flash._System_ModifyTemplate" %>
