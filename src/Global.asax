<%@ Application Codebehind="Global.asax.vb" Inherits="IxviNo.Global_asax" Language="vb" %>
