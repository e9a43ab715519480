<%@ WebService Language="c#" Codebehind="QBWS/QBWS.asmx.cs" Class="QBWS.QBService" %>
