<%@ Page Title="Edit profile" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="EditProfile.aspx.vb" Inherits="SyroRex.EditProfile" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>Edit your profile</h2>
    <ajaxToolkit:ToolkitScriptManager ID="ToolkitScriptManager1" runat="server" />
    <p>First name: <asp:TextBox ID="tb_FirstName" runat="server" /></p>
    <p>Last name: <asp:TextBox ID="tb_LastName" runat="server" /></p>
    <p>About me:<br /><asp:TextBox ID="tb_Details" runat="server" TextMode="MultiLine" Rows="5" Columns="60" /></p>
    <p>Picture: <asp:FileUpload ID="f_Picture" runat="server" /></p>
    <p>Favourite restaurant: <asp:TextBox ID="tb_FavRestaurant" runat="server" /></p>
    <p>Favourite shop: <asp:TextBox ID="tb_FavShop" runat="server" /></p>
    <p>Hometown: <asp:TextBox ID="tb_Hometown" runat="server" /></p>
    <p>Gluten-free since: <asp:TextBox ID="tb_Glutenfreesince" runat="server" />
        <ajaxToolkit:CalendarExtender ID="tb_GlutenFreeSinceWithCalendar" runat="server" TargetControlID="tb_Glutenfreesince" /></p>
    <asp:Button ID="btn_Update" runat="server" Text="Update" />
</asp:Content>
