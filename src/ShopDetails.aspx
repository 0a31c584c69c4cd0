<%@ Page Title="Shop" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="ShopDetails.aspx.vb" Inherits="SyroRex.ShopDetails" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>Shop</h2>
    <asp:GridView ID="GridView1" runat="server" AutoGenerateColumns="False" DataSourceID="ShopDetailsDS">
        <Columns>
            <asp:BoundField DataField="ShopName" HeaderText="Shop" />
            <asp:BoundField DataField="PostCode" HeaderText="Post code" />
            <asp:BoundField DataField="Description" HeaderText="Description" />
            <asp:ImageField DataImageUrlField="Photo" HeaderText="Photo" />
            <asp:BoundField DataField="Rating" HeaderText="Rating" />
            <asp:BoundField DataField="LastReviewDate" HeaderText="Last review" />
            <asp:HyperLinkField DataNavigateUrlFields="URL" DataTextField="URL" HeaderText="Web site" />
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="ShopDetailsDS" runat="server" ProviderName="SyroRex.OleDb"
        ConnectionString="<%$ ConnectionStrings:ConnectionStringRestaurants %>" SelectCommand="SELECT * FROM [Shops] WHERE ([ID] = ?)">
        <SelectParameters>
            <asp:QueryStringParameter Name="ID" QueryStringField="ID" Type="Int32" />
        </SelectParameters>
    </asp:SqlDataSource>
    <h3>Comments</h3>
    <asp:GridView ID="GridView2" runat="server" AutoGenerateColumns="False">
        <Columns>
            <asp:BoundField DataField="Comment_title" HeaderText="Title" />
            <asp:BoundField DataField="Comment" HeaderText="Comment" />
            <asp:BoundField DataField="Glutenfree_rating" HeaderText="Gluten-free" />
            <asp:BoundField DataField="Price" HeaderText="Price" />
            <asp:BoundField DataField="Availability" HeaderText="Availability" />
            <asp:BoundField DataField="Range" HeaderText="Range" />
            <asp:ImageField DataImageUrlField="Photo" HeaderText="Photo" />
            <asp:HyperLinkField DataTextField="UserName" DataNavigateUrlFields="UserName" DataNavigateUrlFormatString="Profile.aspx?UserName={0}" HeaderText="Member" />
        </Columns>
    </asp:GridView>
    <h3>Add a comment</h3>
    <p>Title: <asp:TextBox ID="tb_CommentTitle" runat="server" /></p>
    <p>Comment:<br /><asp:TextBox ID="tb_Comment" runat="server" TextMode="MultiLine" Rows="5" Columns="60" /></p>
    <p>Gluten-free: <asp:RadioButtonList ID="rbl_GFRating" runat="server" RepeatDirection="Horizontal"><asp:ListItem>1</asp:ListItem><asp:ListItem>2</asp:ListItem><asp:ListItem>3</asp:ListItem><asp:ListItem>4</asp:ListItem><asp:ListItem>5</asp:ListItem></asp:RadioButtonList></p>
    <p>Photo: <asp:FileUpload ID="f_Picture" runat="server" /></p>
    <p>Price: <asp:RadioButtonList ID="rbl_PriceBracket" runat="server" RepeatDirection="Horizontal"><asp:ListItem>1</asp:ListItem><asp:ListItem>2</asp:ListItem><asp:ListItem>3</asp:ListItem><asp:ListItem>4</asp:ListItem><asp:ListItem>5</asp:ListItem></asp:RadioButtonList></p>
    <p>Availability: <asp:RadioButtonList ID="rbl_Availibility" runat="server" RepeatDirection="Horizontal"><asp:ListItem>1</asp:ListItem><asp:ListItem>2</asp:ListItem><asp:ListItem>3</asp:ListItem><asp:ListItem>4</asp:ListItem><asp:ListItem>5</asp:ListItem></asp:RadioButtonList></p>
    <p>Range: <asp:RadioButtonList ID="rbl_Range" runat="server" RepeatDirection="Horizontal"><asp:ListItem>1</asp:ListItem><asp:ListItem>2</asp:ListItem><asp:ListItem>3</asp:ListItem><asp:ListItem>4</asp:ListItem><asp:ListItem>5</asp:ListItem></asp:RadioButtonList></p>
    <asp:Button ID="Button1" runat="server" Text="Submit comment" />
    <h3>Tags</h3>
    <asp:CheckBoxList ID="cbl_ShopTag" runat="server" DataSourceID="ShopTagDS" DataTextField="Tag" DataValueField="ID" RepeatDirection="Horizontal" />
    <asp:SqlDataSource ID="ShopTagDS" runat="server" ProviderName="SyroRex.OleDb"
        ConnectionString="<%$ ConnectionStrings:ConnectionStringRestaurants %>" SelectCommand="SELECT [ID], [Tag] FROM [Tags]" />
    <p>New tags (comma-separated): <asp:TextBox ID="tb_tags" runat="server" />
        <asp:Button ID="btn_TagShop" runat="server" Text="Tag" /></p>
</asp:Content>
