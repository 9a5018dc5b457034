<%@ Application Codebehind="Global.asax.vb" Inherits="Esperanto.MvcApplication" Language="VB" %>
