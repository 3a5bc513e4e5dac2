<%@ Page Title="Upload a style" MasterPageFile="~/naija.Master" AutoEventWireup="false" Inherits="WebApplication11.UploadStyle" %>
<asp:Content ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <p>Signed in as <asp:LoginName ID="LoginName1" runat="server" /></p>
    <p><asp:Label ID="UploadDetails" runat="server" Text="Upload a picture of your style" /></p>
    <p>Category <asp:DropDownList ID="CategoryDrop" runat="server" DataSourceID="Category" DataTextField="CategoryName" DataValueField="CategoryName" />
    <asp:SqlDataSource ID="Category" runat="server" ConnectionString="<%$ ConnectionStrings:mobilestandardsdb %>"
        ProviderName="<%$ ConnectionStrings:mobilestandardsdb.ProviderName %>" SelectCommand="SELECT CategoryName FROM Categories ORDER BY CategoryName" />
    Style <asp:DropDownList ID="StyleDrop" runat="server" DataSourceID="Style" DataTextField="StyleName" DataValueField="StyleName" />
    <asp:SqlDataSource ID="Style" runat="server" ConnectionString="<%$ ConnectionStrings:mobilestandardsdb %>"
        ProviderName="<%$ ConnectionStrings:mobilestandardsdb.ProviderName %>" SelectCommand="SELECT StyleName FROM Styles ORDER BY StyleName" />
    Gender <asp:DropDownList ID="GenderDrop" runat="server" DataSourceID="Gender" DataTextField="GenderName" DataValueField="GenderName" />
    <asp:SqlDataSource ID="Gender" runat="server" ConnectionString="<%$ ConnectionStrings:mobilestandardsdb %>"
        ProviderName="<%$ ConnectionStrings:mobilestandardsdb.ProviderName %>" SelectCommand="SELECT GenderName FROM Genders ORDER BY GenderName" />
    Ethnic group <asp:DropDownList ID="EthnicDrop" runat="server" DataSourceID="ethnic" DataTextField="EthnicName" DataValueField="EthnicName" />
    <asp:SqlDataSource ID="ethnic" runat="server" ConnectionString="<%$ ConnectionStrings:mobilestandardsdb %>"
        ProviderName="<%$ ConnectionStrings:mobilestandardsdb.ProviderName %>" SelectCommand="SELECT EthnicName FROM EthnicGroups ORDER BY EthnicName" /></p>
    <p>Date <asp:Label ID="TodayDate" runat="server" /></p>
    <p>Title <asp:TextBox ID="PictTitle" runat="server" /></p>
    <p>Picture <asp:FileUpload ID="ImageUpload" runat="server" /></p>
    <p>Description <asp:TextBox ID="Discription" runat="server" TextMode="MultiLine" /></p>
    <p><asp:Button ID="Submit" runat="server" Text="Upload" />
    <asp:Button ID="Cancil" runat="server" Text="Cancel" PostBackUrl="~/StyleDetails.aspx" /></p>
</asp:Content>
