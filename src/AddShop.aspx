<%@ Page Title="Add shop" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="AddShop.aspx.vb" Inherits="SyroRex.AddShop" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>Add a shop</h2>
    <ajaxToolkit:ToolkitScriptManager ID="ToolkitScriptManager1" runat="server" />
    <p>Name: <asp:TextBox ID="tb_ShopName" runat="server" /></p>
    <p>Post code: <asp:TextBox ID="tb_PostCode" runat="server" /></p>
    <p>Description:<br /><asp:TextBox ID="tb_Description" runat="server" TextMode="MultiLine" Rows="5" Columns="60" /></p>
    <p>Photo: <asp:FileUpload ID="f_Photo" runat="server" /></p>
    <p>Rating: <asp:RadioButtonList ID="rbl_Rating" runat="server" RepeatDirection="Horizontal"><asp:ListItem>1</asp:ListItem><asp:ListItem>2</asp:ListItem><asp:ListItem>3</asp:ListItem><asp:ListItem>4</asp:ListItem><asp:ListItem>5</asp:ListItem></asp:RadioButtonList></p>
    <p>Last review: <asp:TextBox ID="tb_ShopLastReviewDate" runat="server" />
        <ajaxToolkit:CalendarExtender ID="e_ShopLastReviewDate" runat="server" TargetControlID="tb_ShopLastReviewDate" Format="yyyy-MM-dd" /></p>
    <p>Web site: <asp:TextBox ID="tb_URL" runat="server" /></p>
    <asp:Button ID="btn_AddShop" runat="server" Text="Add shop" />
</asp:Content>
