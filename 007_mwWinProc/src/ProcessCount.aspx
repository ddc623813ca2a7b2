<%@ Page Language="C#" Inherits="mwWinProc.ProcessCount" AutoEventWireup="false" %>
<%@ Register TagPrefix="mobile" Namespace="System.Web.UI.MobileControls" Assembly="MobileControls" %>
<html><body>
<mobile:Form id="Form1" runat="server">
  <mobile:Command id="cmdResult" runat="server" Text="ProcessCount" />
  <mobile:Label id="lblResult" runat="server" />
</mobile:Form>
</body></html>
