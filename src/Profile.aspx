<%@ Page Title="Profile" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="Profile.aspx.vb" Inherits="SyroRex.Profile" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>Profile</h2>
    <asp:GridView ID="GridView1" runat="server" AutoGenerateColumns="False" DataSourceID="SqlDataSource1">
        <Columns>
            <asp:BoundField DataField="FirstName" HeaderText="First name" />
            <asp:BoundField DataField="LastName" HeaderText="Last name" />
            <asp:BoundField DataField="Details" HeaderText="About" />
            <asp:ImageField DataImageUrlField="Picture" HeaderText="Picture" />
            <asp:BoundField DataField="MyFavouriteRestaurant" HeaderText="Favourite restaurant" />
            <asp:BoundField DataField="MyFavouriteShop" HeaderText="Favourite shop" />
            <asp:BoundField DataField="Hometown" HeaderText="Hometown" />
            <asp:BoundField DataField="GlutenfreeSince" HeaderText="Gluten-free since" />
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ProviderName="SyroRex.OleDb"
        ConnectionString="<%$ ConnectionStrings:ConnectionStringRestaurants %>"
        SelectCommand="SELECT * FROM [Profile] WHERE ([UserName] = ?)">
        <SelectParameters>
            <asp:QueryStringParameter Name="UserName" QueryStringField="UserName" Type="String" />
        </SelectParameters>
    </asp:SqlDataSource>
    <asp:Button ID="btn_EditProfile" runat="server" Text="Edit profile" />
    <h3>Restaurants viewed</h3>
    <asp:ListView ID="ListView1" runat="server" DataSourceID="SqlDataSource2">
        <LayoutTemplate><ul><asp:PlaceHolder ID="itemPlaceholder" runat="server" /></ul></LayoutTemplate>
        <ItemTemplate><li><a href="RestaurantsDetail.aspx?ID=<%# Eval("ID") %>"><%# Eval("RestaurantName") %></a></li></ItemTemplate>
    </asp:ListView>
    <asp:SqlDataSource ID="SqlDataSource2" runat="server" ProviderName="SyroRex.OleDb"
        ConnectionString="<%$ ConnectionStrings:ConnectionStringRestaurants %>"
        SelectCommand="SELECT [Restaurants].[ID], [Restaurants].[RestaurantName] FROM [RestaurantsViewed] INNER JOIN [Restaurants] ON [Restaurants].[ID] = [RestaurantsViewed].[Restaurant_fkID] WHERE ([RestaurantsViewed].[Viewer] = ?) ORDER BY [RestaurantsViewed].[ID] DESC">
        <SelectParameters>
            <asp:QueryStringParameter Name="UserName" QueryStringField="UserName" Type="String" />
        </SelectParameters>
    </asp:SqlDataSource>
</asp:Content>
