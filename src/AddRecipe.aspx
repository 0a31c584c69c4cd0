<%@ Page Title="Add recipe" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="AddRecipe.aspx.vb" Inherits="SyroRex.AddRecipe" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>Add a recipe</h2>
    <p>Title: <asp:TextBox ID="tb_Title" runat="server" /></p>
    <p>Recipe:<br /><asp:TextBox ID="tb_Recipe" runat="server" TextMode="MultiLine" Rows="15" Columns="60" /></p>
    <p>Photo: <asp:FileUpload ID="f_Photo" runat="server" /></p>
    <asp:Button ID="Button1" runat="server" Text="Add recipe" />
</asp:Content>
