<%@ Page Title="Home" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="Default.aspx.vb" Inherits="SyroRex._Default" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>Welcome to SyroRex</h2>
    <p>Members share gluten-free restaurants, shops and recipes: browse them by tag, read and write comments and ratings, and talk in the forum.</p>
</asp:Content>
