<%@ Page AutoEventWireup="false" Inherits="Sytavex.Web._SubmitFeedBack" %>
