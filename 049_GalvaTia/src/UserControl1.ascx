<%@ Control Language="C#" AutoEventWireup="false" Inherits="GalvaTia.UserControl1" %>
<asp:Label id="lblMessage" runat="server"></asp:Label>
