<%@ Page Title="Profile" MasterPageFile="~/naija.Master" AutoEventWireup="false" Inherits="WebApplication11.WebForm4" %>
<asp:Content ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <p>Signed in as <asp:LoginName ID="LoginName1" runat="server" /></p>
    <p>First name <asp:TextBox ID="FirstN" runat="server" /> Last name <asp:TextBox ID="LastN" runat="server" /></p>
    <asp:RadioButtonList ID="Gender" runat="server" DataSourceID="AccessDataSource1" DataTextField="GenderName" DataValueField="GenderName" />
    <asp:AccessDataSource ID="AccessDataSource1" runat="server" DataFile="~/App_Data/naija.db" SelectCommand="SELECT GenderName FROM Genders ORDER BY GenderName" />
    <p>Company <asp:TextBox ID="CompName" runat="server" /> Location <asp:TextBox ID="Location" runat="server" /></p>
    <p>Picture <asp:FileUpload ID="PictureUpload" runat="server" /> <asp:Button ID="Button1" runat="server" Text="Save profile" /></p>
    <asp:PlaceHolder ID="PlaceHolder1" runat="server" Visible="false"><asp:Image ID="Image1" runat="server" /></asp:PlaceHolder>
</asp:Content>
