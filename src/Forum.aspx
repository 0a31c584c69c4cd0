<%@ Page Title="Forum" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="Forum.aspx.vb" Inherits="SyroRex.Forum" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>Forum</h2>
    <asp:GridView ID="GridView1" runat="server" AutoGenerateColumns="False">
        <Columns>
            <asp:BoundField DataField="Discussion_title" HeaderText="Discussion" />
            <asp:BoundField DataField="Comment" HeaderText="Comment" />
            <asp:HyperLinkField DataTextField="UserName" DataNavigateUrlFields="UserName" DataNavigateUrlFormatString="Profile.aspx?UserName={0}" HeaderText="Member" />
        </Columns>
    </asp:GridView>
    <h3>Start a discussion</h3>
    <p>Title: <asp:TextBox ID="tb_DiscussionTitle" runat="server" /></p>
    <p>Comment:<br /><asp:TextBox ID="tb_Comment" runat="server" TextMode="MultiLine" Rows="5" Columns="60" /></p>
    <asp:Button ID="btn_Submit" runat="server" Text="Submit" />
</asp:Content>
