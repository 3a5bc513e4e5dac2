<%@ Page Title="Log in" MasterPageFile="~/naija.Master" AutoEventWireup="false" %>
<asp:Content ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <asp:Login ID="Login1" runat="server" />
</asp:Content>
