<%@ Page Title="Log In" Language="vb" MasterPageFile="~/10_26_primary.master" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <asp:Login ID="Login1" runat="server" />
</asp:Content>
