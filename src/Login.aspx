<%@ Page Title="Log In" Language="vb" MasterPageFile="~/Site.Master" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <asp:Login ID="Login1" runat="server" />
</asp:Content>
