<%@ Page Title="Thank you" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="CommentConfirmation.aspx.vb" Inherits="SyroRex.CommentConfirmation" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>Thank you for your comment!</h2>
    <asp:HyperLink ID="HyperLink1" runat="server" NavigateUrl="~/Default.aspx">Back to the home page</asp:HyperLink>
</asp:Content>
