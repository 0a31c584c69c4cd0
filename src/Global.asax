<%@ Application Codebehind="Global.asax.vb" Inherits="SyroRex.Global_asax" Language="vb" %>
