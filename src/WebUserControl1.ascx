<%@ Control AutoEventWireup="false" Inherits="WebApplication11.WebUserControl1" %>
<asp:MultiView ID="MultiView1" runat="server" />
