<%@ Page Title="Insert a product" MasterPageFile="~/naija.Master" AutoEventWireup="false" Inherits="WebApplication11.WebForm2" %>
<asp:Content ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <asp:SqlDataSource ID="InsertProduct" runat="server" ConnectionString="<%$ ConnectionStrings:mobilestandardsdb %>"
        ProviderName="<%$ ConnectionStrings:mobilestandardsdb.ProviderName %>"
        InsertCommand="INSERT INTO Products (ProductName, Description, Price) VALUES (@ProductName, @Description, @Price)">
        <InsertParameters>
            <asp:Parameter Name="ProductName" />
            <asp:Parameter Name="Description" />
            <asp:Parameter Name="Price" />
        </InsertParameters>
    </asp:SqlDataSource>
    <asp:FormView ID="FormView1" runat="server" DataSourceID="InsertProduct" DefaultMode="Insert">
        <InsertItemTemplate>
            <p>Name <asp:TextBox ID="ProductName" runat="server" Text='<%# Bind("ProductName") %>' /></p>
            <p>Description <asp:TextBox ID="Description" runat="server" Text='<%# Bind("Description") %>' /></p>
            <p>Price <asp:TextBox ID="Price" runat="server" Text='<%# Bind("Price") %>' /></p>
            <asp:Button ID="InsertButton" runat="server" CommandName="Insert" Text="Insert" />
        </InsertItemTemplate>
    </asp:FormView>
</asp:Content>
