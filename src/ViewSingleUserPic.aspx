<%@ Page Title="Style" MasterPageFile="~/naija.Master" AutoEventWireup="false" Inherits="WebApplication11.WebForm13" %>
<asp:Content ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <asp:ListView ID="ListView1" runat="server" DataSourceID="SqlDataSource1">
        <LayoutTemplate><asp:PlaceHolder ID="itemPlaceholder" runat="server" /></LayoutTemplate>
        <ItemTemplate><p><img src='<%# Eval("ProfileImage") %>' alt="" /><br /><%# Eval("PicTitle") %></p></ItemTemplate>
    </asp:ListView>
    <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:mobilestandardsdb %>"
        ProviderName="<%$ ConnectionStrings:mobilestandardsdb.ProviderName %>" SelectCommand="SELECT PicTitle, ProfileImage FROM UsersUpload WHERE ID = @ID">
        <SelectParameters><asp:QueryStringParameter Name="ID" QueryStringField="ID" /></SelectParameters>
    </asp:SqlDataSource>
    <asp:DetailsView ID="DetailsView1" runat="server" DataSourceID="SqlDataSource2" />
    <asp:SqlDataSource ID="SqlDataSource2" runat="server" ConnectionString="<%$ ConnectionStrings:mobilestandardsdb %>"
        ProviderName="<%$ ConnectionStrings:mobilestandardsdb.ProviderName %>"
        SelectCommand="SELECT Category, Style, Gender, Ethnic AS [Ethnic group], Description, TodayDate AS [Date], UserName AS [Uploaded by] FROM UsersUpload WHERE ID = @ID">
        <SelectParameters><asp:QueryStringParameter Name="ID" QueryStringField="ID" /></SelectParameters>
    </asp:SqlDataSource>
    <asp:ListView ID="ListView2" runat="server" DataSourceID="SqlDataSource3">
        <LayoutTemplate><asp:PlaceHolder ID="itemPlaceholder" runat="server" /></LayoutTemplate>
        <ItemTemplate><p><img src='<%# Eval("ProfileImage") %>' alt="" height="80" /></p></ItemTemplate>
    </asp:ListView>
    <asp:DetailsView ID="DetailsView2" runat="server" DataSourceID="SqlDataSource3" AutoGenerateRows="false">
        <Fields>
            <asp:BoundField DataField="UserName" HeaderText="User" />
            <asp:BoundField DataField="FirstName" HeaderText="First name" />
            <asp:BoundField DataField="LastName" HeaderText="Last name" />
            <asp:BoundField DataField="Gender" HeaderText="Gender" />
            <asp:BoundField DataField="CompanyName" HeaderText="Company" />
            <asp:BoundField DataField="Location" HeaderText="Location" />
        </Fields>
    </asp:DetailsView>
    <asp:SqlDataSource ID="SqlDataSource3" runat="server" ConnectionString="<%$ ConnectionStrings:mobilestandardsdb %>"
        ProviderName="<%$ ConnectionStrings:mobilestandardsdb.ProviderName %>"
        SelectCommand="SELECT p.* FROM Profiles p JOIN UsersUpload u ON p.UserName = u.UserName WHERE u.ID = @ID ORDER BY p.ID DESC LIMIT 1">
        <SelectParameters><asp:QueryStringParameter Name="ID" QueryStringField="ID" /></SelectParameters>
    </asp:SqlDataSource>
</asp:Content>
