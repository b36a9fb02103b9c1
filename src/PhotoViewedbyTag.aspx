<%@ Page Title="Photos by tag" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="PhotoViewedbyTag.aspx.vb" Inherits="IxviNo.PhotoViewedbyTag" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <asp:ImageButton ID="ibtm_RSS" runat="server" ImageUrl="~/Images/rss.png" AlternateText="RSS" PostBackUrl="~/RSS.aspx" />
    <asp:Button ID="btn_AddNewPhoto" runat="server" Text="Add new photo" />
    <h2>Photos tagged <%= Server.HtmlEncode(Request.Params("Tag")) %></h2>
    <asp:DataList ID="dl_viewedbytag" runat="server" DataSourceID="SqlDataSource1" RepeatColumns="4">
        <ItemTemplate>
            <img src='<%# Eval("Picture") %>' alt="" /><br />
            <%# Eval("PhotoName") %> by
            <asp:HyperLink runat="server" NavigateUrl='<%# "~/Profile.aspx?TravellerName=" & Server.UrlEncode(Eval("TravellerName")) %>' Text='<%# Eval("TravellerName") %>' />
        </ItemTemplate>
    </asp:DataList>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:KOPConn %>" ProviderName="<%$ ConnectionStrings:KOPConn.ProviderName %>"
        SelectCommand="SELECT PhotoName, TravellerName, Picture FROM Photolist WHERE Tag = @Tag ORDER BY PhotoID">
        <SelectParameters>
            <asp:QueryStringParameter Name="Tag" QueryStringField="Tag" />
        </SelectParameters>
    </asp:SqlDataSource>
    <h2>Tags</h2>
    <asp:GridView ID="GridView1" runat="server" DataSourceID="KOPDataSource" AutoGenerateColumns="False">
        <Columns>
            <asp:HyperLinkField HeaderText="Tag" DataTextField="Tag" DataNavigateUrlFields="Tag" DataNavigateUrlFormatString="~/PhotoViewedbyTag.aspx?Tag={0}" />
            <asp:BoundField HeaderText="Photos" DataField="Photos" />
        </Columns>
    </asp:GridView>
    <asp:SqlDataSource ID="KOPDataSource" runat="server" ConnectionString="<%$ ConnectionStrings:KOPConn %>" ProviderName="<%$ ConnectionStrings:KOPConn.ProviderName %>"
        SelectCommand="SELECT Tag, COUNT(*) AS Photos FROM Photolist GROUP BY Tag ORDER BY Tag" />
</asp:Content>
