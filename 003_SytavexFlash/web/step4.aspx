<%@ Page AutoEventWireup="true" Inherits="Sytavex.Flash._step4" %>
