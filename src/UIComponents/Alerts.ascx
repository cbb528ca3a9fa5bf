<%@ Control Language="vb" AutoEventWireup="false" CodeBehind="Alerts.ascx.vb" Inherits="UIComponents_Alerts" %>
