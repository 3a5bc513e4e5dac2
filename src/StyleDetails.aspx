<%@ Page Title="Styles" MasterPageFile="~/naija.Master" AutoEventWireup="false" %>
<asp:Content ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <asp:Repeater ID="Styles" runat="server" DataSourceID="Uploads">
        <ItemTemplate>
            <p><a href='ViewSingleUserPic.aspx?ID=<%# Eval("ID") %>'><img src='<%# Eval("ProfileImage") %>' alt="" height="120" />
                <%# Eval("PicTitle") %></a> (<%# Eval("Category") %>) <%# Eval("Description") %></p>
        </ItemTemplate>
    </asp:Repeater>
    <asp:SqlDataSource ID="Uploads" runat="server" ConnectionString="<%$ ConnectionStrings:mobilestandardsdb %>"
        ProviderName="<%$ ConnectionStrings:mobilestandardsdb.ProviderName %>" CancelSelectOnNullParameter="false"
        SelectCommand="SELECT * FROM UsersUpload WHERE @Chosen IS NULL OR Category = @Category ORDER BY ID DESC">
        <SelectParameters>
            <asp:FormParameter Name="Chosen" FormField="ctl00$Button1" />
            <asp:FormParameter Name="Category" FormField="ctl00$DropDownList1" />
        </SelectParameters>
    </asp:SqlDataSource>
</asp:Content>
