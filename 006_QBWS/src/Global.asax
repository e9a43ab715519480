<%@ Application Codebehind="QBWS/Global.asax.cs" Inherits="QBWS.Global" %>
