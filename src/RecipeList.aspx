<%@ Page Title="Recipes" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="RecipeList.aspx.vb" Inherits="SyroRex.RecipeList" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>Recipes</h2>
    <asp:Menu ID="Menu1" runat="server" Orientation="Horizontal">
        <Items>
            <asp:MenuItem NavigateUrl="~/AddRecipe.aspx" Text="Add recipe" />
        </Items>
    </asp:Menu>
    <p>Tags:
        <asp:Repeater ID="rp_RecipeTags" runat="server" DataSourceID="RecipeTagsDS">
            <ItemTemplate><asp:HyperLink runat="server" NavigateUrl='<%# "RecipeList.aspx?Tag=" & Server.UrlEncode(Eval("Tag")) %>' Text='<%# Eval("Tag") %>' /></ItemTemplate>
            <SeparatorTemplate> | </SeparatorTemplate>
        </asp:Repeater></p>
    <asp:SqlDataSource ID="RecipeTagsDS" runat="server" ProviderName="SyroRex.OleDb"
        ConnectionString="<%$ ConnectionStrings:ConnectionStringRestaurants %>" SelectCommand="SELECT DISTINCT [Tag] FROM [TagsRecipes]" />
    <asp:GridView ID="GridView1" runat="server" AutoGenerateColumns="False" DataSourceID="RecipeListDS">
        <Columns>
            <asp:HyperLinkField DataTextField="Title" DataNavigateUrlFields="ID" DataNavigateUrlFormatString="RecipeDetails.aspx?ID={0}" HeaderText="Recipe" />
            <asp:BoundField DataField="UserName" HeaderText="Member" />
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="RecipeListDS" runat="server" ProviderName="SyroRex.OleDb" CancelSelectOnNullParameter="False"
        ConnectionString="<%$ ConnectionStrings:ConnectionStringRestaurants %>">
        <SelectParameters>
            <asp:QueryStringParameter Name="Tag" QueryStringField="Tag" Type="String" />
        </SelectParameters>
    </asp:SqlDataSource>
    <h3>Most viewed</h3>
    <asp:ListView ID="ListView1" runat="server" DataSourceID="RecipeListViewDS">
        <LayoutTemplate><ol><asp:PlaceHolder ID="itemPlaceholder" runat="server" /></ol></LayoutTemplate>
        <ItemTemplate><li><a href="RecipeDetails.aspx?ID=<%# Eval("ID") %>"><%# Eval("Title") %></a> (<%# Eval("Views") %> views)</li></ItemTemplate>
    </asp:ListView>
    <asp:SqlDataSource ID="RecipeListViewDS" runat="server" ProviderName="SyroRex.OleDb"
        ConnectionString="<%$ ConnectionStrings:ConnectionStringRestaurants %>"
        SelectCommand="SELECT TOP 5 [Recipes].[ID], [Recipes].[Title], COUNT(*) AS [Views] FROM [RecipesViewed] INNER JOIN [Recipes] ON [Recipes].[ID] = [RecipesViewed].[Recipe_fkID] GROUP BY [Recipes].[ID], [Recipes].[Title] ORDER BY COUNT(*) DESC, MAX([RecipesViewed].[ID]) DESC" />
</asp:Content>
