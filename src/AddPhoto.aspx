<%@ Page Title="Add a photo" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="AddPhoto.aspx.vb" Inherits="IxviNo.AddPhoto" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>Add a photo</h2>
    <p>Name <asp:TextBox ID="tb_PhotoName" runat="server" /></p>
    <p>Tag <asp:TextBox ID="tb_Tag" runat="server" /></p>
    <p>Picture <asp:FileUpload ID="fup_Picture" runat="server" /></p>
    <asp:Button ID="btn_Save" runat="server" Text="Save" />
    <asp:Label ID="lbl_Message" runat="server" />
</asp:Content>
