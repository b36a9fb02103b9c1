<%@ Page Title="Home" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="Default.aspx.vb" Inherits="IxviNo._Default1" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <asp:ToolkitScriptManager ID="ToolkitScriptManager1" runat="server" />
    <h2>Latest photos</h2>
    <asp:DataList ID="DataList1" runat="server" DataSourceID="SqlDataSource1" RepeatColumns="4">
        <ItemTemplate>
            <a href='PhotoViewedbyTag.aspx?Tag=<%# Server.UrlEncode(Eval("Tag")) %>'><img src='<%# Eval("Picture") %>' alt="" /></a><br />
            <%# Eval("PhotoName") %>
        </ItemTemplate>
    </asp:DataList>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:KOPConn %>" ProviderName="<%$ ConnectionStrings:KOPConn.ProviderName %>"
        SelectCommand="SELECT PhotoName, Tag, Picture FROM Photolist ORDER BY PhotoID DESC LIMIT 8" />
    <h2>Tags</h2>
    <asp:DataList ID="DataList2" runat="server" DataSourceID="SqlDataSource2" RepeatDirection="Horizontal">
        <ItemTemplate>
            <asp:HyperLink runat="server" NavigateUrl='<%# "~/PhotoViewedbyTag.aspx?Tag=" & Server.UrlEncode(Eval("Tag")) %>' Text='<%# Eval("Tag") %>' />
        </ItemTemplate>
    </asp:DataList>
    <asp:SqlDataSource ID="SqlDataSource2" runat="server" ConnectionString="<%$ ConnectionStrings:KOPConn %>" ProviderName="<%$ ConnectionStrings:KOPConn.ProviderName %>"
        SelectCommand="SELECT DISTINCT Tag FROM Photolist ORDER BY Tag" />
    <h2>Travellers</h2>
    <asp:DataList ID="DataList3" runat="server" DataSourceID="SqlDataSource3" RepeatDirection="Horizontal">
        <ItemTemplate>
            <asp:HyperLink runat="server" NavigateUrl='<%# "~/Profile.aspx?TravellerName=" & Server.UrlEncode(Eval("TravellerName")) %>' Text='<%# Eval("TravellerName") %>' />
        </ItemTemplate>
    </asp:DataList>
    <asp:SqlDataSource ID="SqlDataSource3" runat="server" ConnectionString="<%$ ConnectionStrings:KOPConn %>" ProviderName="<%$ ConnectionStrings:KOPConn.ProviderName %>"
        SelectCommand="SELECT TravellerName FROM Profile ORDER BY TravellerName" />
    <h2>Latest profile updates</h2>
    <asp:DataList ID="DataList4" runat="server" DataSourceID="SqlDataSource4">
        <ItemTemplate>
            <asp:HyperLink runat="server" NavigateUrl='<%# "~/Profile.aspx?TravellerName=" & Server.UrlEncode(Eval("TravellerName")) %>' Text='<%# Eval("TravellerName") %>' />
            <%# Eval("LastUploadDate") %>
        </ItemTemplate>
    </asp:DataList>
    <asp:SqlDataSource ID="SqlDataSource4" runat="server" ConnectionString="<%$ ConnectionStrings:KOPConn %>" ProviderName="<%$ ConnectionStrings:KOPConn.ProviderName %>"
        SelectCommand="SELECT TravellerName, LastUploadDate FROM Profile ORDER BY LastUploadDate DESC LIMIT 5" />
</asp:Content>
