<%@ Page Title="Recipe" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="RecipeDetails.aspx.vb" Inherits="SyroRex.RecipeDetails" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>Recipe</h2>
    <asp:GridView ID="GridView1" runat="server" AutoGenerateColumns="False" DataSourceID="RecipeDetailsDS">
        <Columns>
            <asp:BoundField DataField="Title" HeaderText="Title" />
            <asp:BoundField DataField="FullRecipe" HeaderText="Recipe" />
            <asp:ImageField DataImageUrlField="Photo" HeaderText="Photo" />
            <asp:HyperLinkField DataTextField="UserName" DataNavigateUrlFields="UserName" DataNavigateUrlFormatString="Profile.aspx?UserName={0}" HeaderText="Member" />
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="RecipeDetailsDS" runat="server" ProviderName="SyroRex.OleDb"
        ConnectionString="<%$ ConnectionStrings:ConnectionStringRestaurants %>" SelectCommand="SELECT * FROM [Recipes] WHERE ([ID] = ?)">
        <SelectParameters>
            <asp:QueryStringParameter Name="ID" QueryStringField="ID" Type="Int32" />
        </SelectParameters>
    </asp:SqlDataSource>
    <h3>Comments</h3>
    <asp:GridView ID="GridView2" runat="server" AutoGenerateColumns="False">
        <Columns>
            <asp:BoundField DataField="Comment_title" HeaderText="Title" />
            <asp:BoundField DataField="Comment" HeaderText="Comment" />
            <asp:TemplateField HeaderText="Rating">
                <ItemTemplate><%# getRating(Eval("Rating")) %></ItemTemplate>
            </asp:TemplateField>
            <asp:HyperLinkField DataTextField="UserName" DataNavigateUrlFields="UserName" DataNavigateUrlFormatString="Profile.aspx?UserName={0}" HeaderText="Member" />
        </Columns>
    </asp:GridView>
    <h3>Add a comment</h3>
    <p>Title: <asp:TextBox ID="tb_CommentTitle" runat="server" /></p>
    <p>Comment:<br /><asp:TextBox ID="tb_Comment" runat="server" TextMode="MultiLine" Rows="5" Columns="60" /></p>
    <p>Rating: <asp:RadioButtonList ID="rbl_Rating" runat="server" RepeatDirection="Horizontal"><asp:ListItem>1</asp:ListItem><asp:ListItem>2</asp:ListItem><asp:ListItem>3</asp:ListItem><asp:ListItem>4</asp:ListItem><asp:ListItem>5</asp:ListItem></asp:RadioButtonList></p>
    <asp:Button ID="btn_submit" runat="server" Text="Submit comment" />
    <h3>Tags</h3>
    <asp:CheckBoxList ID="cbl_Tags" runat="server" DataSourceID="RecipeTagDS" DataTextField="Tag" DataValueField="ID" RepeatDirection="Horizontal" />
    <asp:SqlDataSource ID="RecipeTagDS" runat="server" ProviderName="SyroRex.OleDb"
        ConnectionString="<%$ ConnectionStrings:ConnectionStringRestaurants %>" SelectCommand="SELECT [ID], [Tag] FROM [TagsRecipes]" />
    <p>New tags (comma-separated): <asp:TextBox ID="tb_tags" runat="server" />
        <asp:Button ID="btn_Tag" runat="server" Text="Tag" /></p>
</asp:Content>
