<%@ Page Title="Profile" Language="vb" MasterPageFile="~/Site.Master" AutoEventWireup="false" CodeBehind="Profile.aspx.vb" Inherits="IxviNo.Profile" %>
<asp:Content ID="BodyContent" ContentPlaceHolderID="MainContent" runat="server">
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:KOPConn %>" ProviderName="<%$ ConnectionStrings:KOPConn.ProviderName %>"
        SelectCommand="SELECT * FROM Profile WHERE TravellerName = @TravellerName">
        <SelectParameters>
            <asp:QueryStringParameter Name="TravellerName" QueryStringField="TravellerName" />
        </SelectParameters>
    </asp:SqlDataSource>
    <asp:DetailsView ID="DetailsView1" runat="server" DataSourceID="SqlDataSource1" AutoGenerateRows="False">
        <Fields>
            <asp:ImageField DataImageUrlField="Picture" />
            <asp:BoundField HeaderText="Traveller" DataField="TravellerName" />
            <asp:BoundField HeaderText="First name" DataField="FirstName" />
            <asp:BoundField HeaderText="Last name" DataField="LastName" />
            <asp:BoundField HeaderText="About" DataField="Description" />
            <asp:BoundField HeaderText="Date of birth" DataField="DoB" />
            <asp:BoundField HeaderText="Last upload" DataField="LastUploadDate" />
        </Fields>
    </asp:DetailsView>
    <asp:Button ID="btn_editProfile" runat="server" Text="Edit profile" PostBackUrl="~/editProfile.aspx" />
    <asp:Button ID="btn_changePassword" runat="server" Text="Change password" PostBackUrl="~/ChangePassword.aspx" />
    <h2>Photos</h2>
    <asp:ListView ID="ListView1" runat="server" DataSourceID="SqlDataSource2">
        <LayoutTemplate><ul><li runat="server" id="itemPlaceholder" /></ul></LayoutTemplate>
        <ItemTemplate>
            <li><img src='<%# Eval("Picture") %>' alt="" /> <%# Eval("PhotoName") %> (<%# Eval("Tag") %>)</li>
        </ItemTemplate>
    </asp:ListView>
    <asp:SqlDataSource ID="SqlDataSource2" runat="server" ConnectionString="<%$ ConnectionStrings:KOPConn %>" ProviderName="<%$ ConnectionStrings:KOPConn.ProviderName %>"
        SelectCommand="SELECT PhotoName, Tag, Picture FROM Photolist WHERE TravellerName = @TravellerName ORDER BY PhotoID">
        <SelectParameters>
            <asp:QueryStringParameter Name="TravellerName" QueryStringField="TravellerName" />
        </SelectParameters>
    </asp:SqlDataSource>
</asp:Content>
