<%@ Page Language="C#" Inherits="mwWinProc.MobileWebForm1" AutoEventWireup="false" %>
<%@ Register TagPrefix="mobile" Namespace="System.Web.UI.MobileControls" Assembly="MobileControls" %>
<html><body>
<mobile:Form id="Form1" runat="server">
  <mobile:Link id="Link1" runat="server" NavigateUrl="ProcessCount.aspx">ProcessCount</mobile:Link><br />
  <mobile:Link id="Link2" runat="server" NavigateUrl="ViewProcess.aspx">ViewProcess</mobile:Link><br />
  <mobile:Link id="Link3" runat="server" NavigateUrl="StopProcess.aspx">StopProcess</mobile:Link>
</mobile:Form>
</body></html>
