<%@ Page Title="All travellers" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="showalluser.aspx.vb" Inherits="IxviNo.showalluser" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <h2>All travellers</h2>
    <asp:ListView ID="ListView1" runat="server" DataSourceID="SqlDataSource1">
        <LayoutTemplate><ul><li runat="server" id="itemPlaceholder" /></ul></LayoutTemplate>
        <ItemTemplate>
            <li><asp:HyperLink runat="server" NavigateUrl='<%# "~/Profile.aspx?TravellerName=" & Server.UrlEncode(Eval("TravellerName")) %>' Text='<%# Eval("TravellerName") %>' />
                <%# Eval("FirstName") %> <%# Eval("LastName") %></li>
        </ItemTemplate>
    </asp:ListView>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:KOPConn %>" ProviderName="<%$ ConnectionStrings:KOPConn.ProviderName %>"
        SelectCommand="SELECT TravellerName, FirstName, LastName FROM Profile ORDER BY TravellerName" />
</asp:Content>
