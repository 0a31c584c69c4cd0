<%@ Page Title="Shops" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="ShopList.aspx.vb" Inherits="SyroRex.ShopList" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>Shops</h2>
    <asp:Menu ID="Menu1" runat="server" Orientation="Horizontal">
        <Items>
            <asp:MenuItem NavigateUrl="~/AddShop.aspx" Text="Add shop" />
        </Items>
    </asp:Menu>
    <p>Tags:
        <asp:Repeater ID="repeater_Tags" runat="server" DataSourceID="ShopTagsDS">
            <ItemTemplate><asp:HyperLink runat="server" NavigateUrl='<%# "ShopList.aspx?Tag=" & Server.UrlEncode(Eval("Tag")) %>' Text='<%# Eval("Tag") %>' /></ItemTemplate>
            <SeparatorTemplate> | </SeparatorTemplate>
        </asp:Repeater></p>
    <asp:SqlDataSource ID="ShopTagsDS" runat="server" ProviderName="SyroRex.OleDb"
        ConnectionString="<%$ ConnectionStrings:ConnectionStringRestaurants %>" SelectCommand="SELECT DISTINCT [Tag] FROM [Tags]" />
    <asp:GridView ID="GridView1" runat="server" AutoGenerateColumns="False" DataSourceID="ShopDB">
        <Columns>
            <asp:HyperLinkField DataTextField="ShopName" DataNavigateUrlFields="ID" DataNavigateUrlFormatString="ShopDetails.aspx?ID={0}" HeaderText="Shop" />
            <asp:BoundField DataField="PostCode" HeaderText="Post code" />
            <asp:TemplateField HeaderText="Rating">
                <ItemTemplate><%# getRating(Eval("Rating")) %></ItemTemplate>
            </asp:TemplateField>
            <asp:BoundField DataField="LastReviewDate" HeaderText="Last review" />
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="ShopDB" runat="server" ProviderName="SyroRex.OleDb" CancelSelectOnNullParameter="False"
        ConnectionString="<%$ ConnectionStrings:ConnectionStringRestaurants %>">
        <SelectParameters>
            <asp:QueryStringParameter Name="Tag" QueryStringField="Tag" Type="String" />
        </SelectParameters>
    </asp:SqlDataSource>
</asp:Content>
