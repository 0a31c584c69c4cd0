<%@ Page Title="About" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="About.aspx.vb" Inherits="SyroRex.About" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>About</h2>
    <p>SyroRex is a meeting place for people who live gluten-free. Every restaurant, shop and recipe here was added and rated by a member.</p>
</asp:Content>
