<%@ Page AutoEventWireup="false" Inherits="Sytavex.Flash._GoXML" %>
