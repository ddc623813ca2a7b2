<%@ Page Language="C#" Inherits="mwWinProc.StopProcess" AutoEventWireup="false" %>
<%@ Register TagPrefix="mobile" Namespace="System.Web.UI.MobileControls" Assembly="MobileControls" %>
<html><body>
<mobile:Form id="Form1" runat="server">
  Index: <mobile:TextBox id="TextBox1" runat="server" />
  <mobile:Command id="Command1" runat="server" Text="StopProcess" /><br />
  <mobile:Label id="Label1" runat="server" />
</mobile:Form>
</body></html>
