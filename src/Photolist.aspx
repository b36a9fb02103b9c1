<%@ Page Title="Photo list" Language="vb" MasterPageFile="~/Site.Master" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>All photos</h2>
    <asp:GridView ID="GridView1" runat="server" DataSourceID="SqlDataSource1" />
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:KOPConn %>" ProviderName="<%$ ConnectionStrings:KOPConn.ProviderName %>"
        SelectCommand="SELECT PhotoName, Tag, TravellerName, UploadDate FROM Photolist ORDER BY PhotoID" />
</asp:Content>
