<%@ Page AutoEventWireup="false" Inherits="WebApplication11.WebForm3" %>
<!DOCTYPE html>
<html>
<head><title>WebForm3</title></head>
<body><form id="form1" runat="server"></form></body>
</html>
