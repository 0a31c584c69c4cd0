<%@ Page Title="Restaurant" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="RestaurantsDetail.aspx.vb" Inherits="SyroRex.RestaurantsDetail" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>Restaurant</h2>
    <asp:GridView ID="GridView1" runat="server" AutoGenerateColumns="False" DataSourceID="SqlDataSource2">
        <Columns>
            <asp:BoundField DataField="RestaurantName" HeaderText="Restaurant" />
            <asp:BoundField DataField="PostCode" HeaderText="Post code" />
            <asp:BoundField DataField="Description" HeaderText="Description" />
            <asp:ImageField DataImageUrlField="Photo" HeaderText="Photo" />
            <asp:HyperLinkField DataNavigateUrlFields="Menu" Text="Menu" HeaderText="Menu" />
            <asp:BoundField DataField="Rating" HeaderText="Rating" />
            <asp:BoundField DataField="LastReviewDate" HeaderText="Last review" />
            <asp:BoundField DataField="PriceBracket" HeaderText="Price" />
            <asp:HyperLinkField DataNavigateUrlFields="URL" DataTextField="URL" HeaderText="Web site" />
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="SqlDataSource2" runat="server" ProviderName="SyroRex.OleDb"
        ConnectionString="<%$ ConnectionStrings:ConnectionStringRestaurants %>" SelectCommand="SELECT * FROM [Restaurants] WHERE ([ID] = ?)">
        <SelectParameters>
            <asp:QueryStringParameter Name="ID" QueryStringField="ID" Type="Int32" />
        </SelectParameters>
    </asp:SqlDataSource>
    <h3>Comments</h3>
    <asp:GridView ID="GridView2" runat="server" AutoGenerateColumns="False">
        <Columns>
            <asp:BoundField DataField="Comment_title" HeaderText="Title" />
            <asp:BoundField DataField="Comment" HeaderText="Comment" />
            <asp:BoundField DataField="Gluten-free_rating" HeaderText="Gluten-free" />
            <asp:BoundField DataField="Food_quality" HeaderText="Food" />
            <asp:BoundField DataField="Price" HeaderText="Price" />
            <asp:BoundField DataField="Overall_rating" HeaderText="Overall" />
            <asp:ImageField DataImageUrlField="Photo" HeaderText="Photo" />
            <asp:HyperLinkField DataNavigateUrlFields="Menu" Text="Menu" HeaderText="Menu" />
            <asp:HyperLinkField DataTextField="UserName" DataNavigateUrlFields="UserName" DataNavigateUrlFormatString="Profile.aspx?UserName={0}" HeaderText="Member" />
        </Columns>
    </asp:GridView>
    <h3>Add a comment</h3>
    <p>Title: <asp:TextBox ID="tb_CommentTitle" runat="server" /></p>
    <p>Gluten-free: <asp:RadioButtonList ID="rbl_GFRating" runat="server" RepeatDirection="Horizontal"><asp:ListItem>1</asp:ListItem><asp:ListItem>2</asp:ListItem><asp:ListItem>3</asp:ListItem><asp:ListItem>4</asp:ListItem><asp:ListItem>5</asp:ListItem></asp:RadioButtonList></p>
    <p>Food quality: <asp:RadioButtonList ID="rbl_FoodQuality" runat="server" RepeatDirection="Horizontal"><asp:ListItem>1</asp:ListItem><asp:ListItem>2</asp:ListItem><asp:ListItem>3</asp:ListItem><asp:ListItem>4</asp:ListItem><asp:ListItem>5</asp:ListItem></asp:RadioButtonList></p>
    <p>Price: <asp:RadioButtonList ID="rbl_PriceBracket" runat="server" RepeatDirection="Horizontal"><asp:ListItem>Low</asp:ListItem><asp:ListItem>Medium</asp:ListItem><asp:ListItem>High</asp:ListItem></asp:RadioButtonList></p>
    <p>Overall: <asp:RadioButtonList ID="rbl_Rating" runat="server" RepeatDirection="Horizontal"><asp:ListItem>1</asp:ListItem><asp:ListItem>2</asp:ListItem><asp:ListItem>3</asp:ListItem><asp:ListItem>4</asp:ListItem><asp:ListItem>5</asp:ListItem></asp:RadioButtonList></p>
    <p>Photo: <asp:FileUpload ID="f_Picture" runat="server" /> Menu: <asp:FileUpload ID="f_Menu" runat="server" /></p>
    <p>Comment:<br /><asp:TextBox ID="tb_Comment" runat="server" TextMode="MultiLine" Rows="5" Columns="60" /></p>
    <asp:Button ID="btn_SubmitComment" runat="server" Text="Submit comment" />
    <h3>Tags</h3>
    <asp:CheckBoxList ID="cbl_restauranttags" runat="server" DataSourceID="TagsDS" DataTextField="Tag" DataValueField="ID" RepeatDirection="Horizontal" />
    <asp:SqlDataSource ID="TagsDS" runat="server" ProviderName="SyroRex.OleDb"
        ConnectionString="<%$ ConnectionStrings:ConnectionStringRestaurants %>" SelectCommand="SELECT [ID], [Tag] FROM [Tags]" />
    <p>New tags (comma-separated): <asp:TextBox ID="tb_tags" runat="server" />
        <asp:Button ID="Button1" runat="server" Text="Tag" /></p>
</asp:Content>
