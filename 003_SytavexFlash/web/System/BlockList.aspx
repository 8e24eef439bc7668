<%@ Page AutoEventWireup="false" Inherits="Sytavex.Flash._System_BlockList" %>
