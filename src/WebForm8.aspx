<%@ Page Title="Create an account" MasterPageFile="~/naija.Master" AutoEventWireup="false" Inherits="WebApplication11.WebForm8" %>
<asp:Content ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <asp:CreateUserWizard ID="CreateUserWizard1" runat="server" ContinueDestinationPageUrl="~/StyleDetails.aspx"
        PasswordRegularExpression=".{6,}" PasswordRegularExpressionErrorMessage="The password needs at least 6 characters." />
</asp:Content>
