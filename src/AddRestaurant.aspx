<%@ Page Title="Add restaurant" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="AddRestaurant.aspx.vb" Inherits="SyroRex.AddRestaurant" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>Add a restaurant</h2>
    <ajaxToolkit:ToolkitScriptManager ID="ToolkitScriptManager1" runat="server" />
    <p>Name: <asp:TextBox ID="tb_RestaurantName" runat="server" /></p>
    <p>Post code: <asp:TextBox ID="tb_PostCode" runat="server" /></p>
    <p>Description:<br /><asp:TextBox ID="tb_Description" runat="server" TextMode="MultiLine" Rows="5" Columns="60" /></p>
    <p>Photo: <asp:FileUpload ID="f_Picture" runat="server" /> Menu: <asp:FileUpload ID="f_Menu" runat="server" /></p>
    <p>Rating: <ajaxToolkit:Rating ID="r_Rating" runat="server" MaxRating="5" /></p>
    <p>Last review: <asp:TextBox ID="tb_RestaurantLastReviewDate" runat="server" />
        <ajaxToolkit:CalendarExtender ID="e_RestaurantLastReviewDate" runat="server" TargetControlID="tb_RestaurantLastReviewDate" Format="yyyy-MM-dd" /></p>
    <p>Price: <asp:RadioButtonList ID="rbl_PriceBracket" runat="server" RepeatDirection="Horizontal"><asp:ListItem>Low</asp:ListItem><asp:ListItem>Medium</asp:ListItem><asp:ListItem>High</asp:ListItem></asp:RadioButtonList></p>
    <p>Web site: <asp:TextBox ID="tb_URL" runat="server" /></p>
    <asp:Button ID="btn_AddRestaurant" runat="server" Text="Add restaurant" />
</asp:Content>
