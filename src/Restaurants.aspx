<%@ Page Title="Restaurants" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="Restaurants.aspx.vb" Inherits="SyroRex.Restaurants" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>Restaurants</h2>
    <asp:Menu ID="Menu1" runat="server" Orientation="Horizontal">
        <Items>
            <asp:MenuItem NavigateUrl="~/AddRestaurant.aspx" Text="Add restaurant" />
        </Items>
    </asp:Menu>
    <p>Search: <asp:TextBox ID="tb_Search" runat="server" />
        <asp:ImageButton ID="btn_Search" runat="server" AlternateText="Search" OnClick="btnSearch_Click" />
        <asp:ImageButton ID="btn_ClearSearch" runat="server" AlternateText="Clear search" OnClick="btnClearSearch_Click" /></p>
    <p>Tags:
        <asp:Repeater ID="Repeater1" runat="server" DataSourceID="TagsDataSource">
            <ItemTemplate><asp:HyperLink runat="server" NavigateUrl='<%# "Restaurants.aspx?Tag=" & Server.UrlEncode(Eval("Tag")) %>' Text='<%# Eval("Tag") %>' /></ItemTemplate>
            <SeparatorTemplate> | </SeparatorTemplate>
        </asp:Repeater></p>
    <asp:SqlDataSource ID="TagsDataSource" runat="server" ProviderName="SyroRex.OleDb"
        ConnectionString="<%$ ConnectionStrings:ConnectionStringRestaurants %>" SelectCommand="SELECT DISTINCT [Tag] FROM [Tags]" />
    <asp:GridView ID="GridView1" runat="server" AutoGenerateColumns="False" DataSourceID="RestaurantsDB">
        <Columns>
            <asp:TemplateField HeaderText="Restaurant">
                <ItemTemplate><a href='RestaurantsDetail.aspx?ID=<%# Eval("ID") %>'><%# HighlightText(Eval("RestaurantName")) %></a></ItemTemplate>
            </asp:TemplateField>
            <asp:BoundField DataField="PostCode" HeaderText="Post code" />
            <asp:TemplateField HeaderText="Rating">
                <ItemTemplate><%# getRating(Eval("Rating")) %></ItemTemplate>
            </asp:TemplateField>
            <asp:BoundField DataField="LastReviewDate" HeaderText="Last review" />
            <asp:BoundField DataField="PriceBracket" HeaderText="Price" />
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="RestaurantsDB" runat="server" ProviderName="SyroRex.OleDb" CancelSelectOnNullParameter="False"
        ConnectionString="<%$ ConnectionStrings:ConnectionStringRestaurants %>" FilterExpression="RestaurantName LIKE '%{0}%'">
        <SelectParameters>
            <asp:QueryStringParameter Name="Tag" QueryStringField="Tag" Type="String" />
        </SelectParameters>
        <FilterParameters>
            <asp:ControlParameter Name="Search" ControlID="tb_Search" PropertyName="Text" />
        </FilterParameters>
    </asp:SqlDataSource>
</asp:Content>
