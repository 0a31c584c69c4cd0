<%@ Page Title="Change password" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="ChangePassword.aspx.vb" Inherits="SyroRex.ChangePassword" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>Change password</h2>
    <asp:ChangePassword ID="ChangeUserPassword" runat="server" SuccessPageUrl="~/ChangePasswordSuccess.aspx" ContinueDestinationPageUrl="~/ChangePasswordSuccess.aspx" />
</asp:Content>
