<%@ Page Language="C#" AutoEventWireup="false" Inherits="GalvaTia.Recipe15_13" %>
<html>
<body>
<form id="Form1" method="post" runat="server">
<asp:Panel id="pnl" runat="server"></asp:Panel>
</form>
</body>
</html>
