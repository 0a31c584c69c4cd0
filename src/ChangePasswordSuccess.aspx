<%@ Page Title="Password changed" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="ChangePasswordSuccess.aspx.vb" Inherits="SyroRex.ChangePasswordSuccess" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>Change password</h2>
    <p>Your password has been changed.</p>
</asp:Content>
