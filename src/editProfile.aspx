<%@ Page Title="Edit profile" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="editProfile.aspx.vb" Inherits="IxviNo.editProfile" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <asp:ToolkitScriptManager ID="ToolkitScriptManager1" runat="server" />
    <h2>Edit profile</h2>
    <p>First name <asp:TextBox ID="tb_FirstName" runat="server" /></p>
    <p>Last name <asp:TextBox ID="tb_LastName" runat="server" /></p>
    <p>Date of birth <asp:TextBox ID="tb_DoB" runat="server" />
        <asp:CalendarExtender ID="tb_DoB_CalendarExtender" runat="server" TargetControlID="tb_DoB" /></p>
    <p>About <asp:TextBox ID="tb_Description" runat="server" TextMode="MultiLine" /></p>
    <p>Picture <asp:FileUpload ID="fup_Picture" runat="server" /></p>
    <asp:Button ID="btn_Save" runat="server" Text="Save" />
</asp:Content>
