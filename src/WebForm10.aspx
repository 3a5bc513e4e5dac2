<%@ Page Title="Passwords" MasterPageFile="~/naija.Master" AutoEventWireup="false" Inherits="WebApplication11.WebForm10" %>
<asp:Content ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <asp:PasswordRecovery ID="PasswordRecovery1" runat="server" />
    <asp:ChangePassword ID="ChangePassword1" runat="server" NewPasswordRegularExpression=".{6,}"
        NewPasswordRegularExpressionErrorMessage="The password needs at least 6 characters." />
</asp:Content>
