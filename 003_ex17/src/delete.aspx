<%@ Page Language="C#" AutoEventWireup="false" ContentType="text/html; charset=utf-8" Inherits="ex17.WebForm2" %>
<html>
<head><meta charset="utf-8"><title>글삭제</title></head>
<body>
<form id="Form1" method="post" runat="server">
<asp:Image id="Image4" runat="server" ImageUrl="images/blank.gif" Width="200" Height="30" AlternateText="글삭제" />
<p>제목: <span id="lblSubject" runat="server"></span></p>
<p>비밀번호: <input id="pswPassword" type="password" runat="server" />
<asp:ImageButton id="imbWrite" runat="server" ImageUrl="images/blank.gif" Width="60" Height="20" AlternateText="삭제" ToolTip="삭제" /></p>
<asp:Image id="Image5" runat="server" ImageUrl="images/blank.gif" Width="200" Height="10" />
<a href="list.aspx">목록</a>
</form>
</body>
</html>
