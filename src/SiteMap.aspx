<%@ Page Title="Site map" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="SiteMap.aspx.vb" Inherits="SyroRex.SiteMap" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>Site map</h2>
    <asp:TreeView ID="TreeView1" runat="server" DataSourceID="SiteMapDataSource1" />
    <asp:SiteMapDataSource ID="SiteMapDataSource1" runat="server" />
</asp:Content>
