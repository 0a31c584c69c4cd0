<%@ Page Title="Thank you" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="confirmation.aspx.vb" Inherits="SyroRex.confirmation" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>Thank you!</h2>
    <p>Your entry has been added.</p>
    <p><a href="Default.aspx">Back to the home page</a></p>
</asp:Content>
