<%@ Page Language="C#" AutoEventWireup="false" Inherits="GalvaTia.Recipe15_4" %>
<html>
<body>
<form id="Form1" method="post" runat="server">
<asp:TextBox id="TextBox1" runat="server"></asp:TextBox>
</form>
</body>
</html>
