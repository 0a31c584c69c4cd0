<%@ Page Title="Restaurants by tag" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="RestaurantsByTag.aspx.vb" Inherits="SyroRex.RestaurantsByTag" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>Restaurants tagged <%: Request.QueryString("Tag") %></h2>
    <asp:GridView ID="GridView1" runat="server" AutoGenerateColumns="False" DataSourceID="SqlDataSource1">
        <Columns>
            <asp:HyperLinkField DataTextField="RestaurantName" DataNavigateUrlFields="ID" DataNavigateUrlFormatString="RestaurantsDetail.aspx?ID={0}" HeaderText="Restaurant" />
            <asp:BoundField DataField="PostCode" HeaderText="Post code" />
            <asp:BoundField DataField="Rating" HeaderText="Rating" />
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ProviderName="SyroRex.OleDb"
        ConnectionString="<%$ ConnectionStrings:ConnectionStringRestaurants %>"
        SelectCommand="SELECT DISTINCT [ID], [RestaurantName], [PostCode], [Rating] FROM [RestaurantTagView] WHERE ([Tag] = ?)">
        <SelectParameters>
            <asp:QueryStringParameter Name="Tag" QueryStringField="Tag" Type="String" />
        </SelectParameters>
    </asp:SqlDataSource>
</asp:Content>
