<%@ Page Language="C#" AutoEventWireup="false" ContentType="text/html; charset=utf-8" Inherits="ex17.WebForm7" %>
<html>
<head><meta charset="utf-8"><title>글보기</title></head>
<body>
<form id="Form1" method="post" runat="server">
<asp:Image id="Image1" runat="server" ImageUrl="images/blank.gif" Width="200" Height="30" AlternateText="글보기" />
<table border="1">
<tr><td>이름</td><td><span id="lblName" runat="server"></span></td></tr>
<tr><td>이메일</td><td><span id="lblEmail" runat="server"></span></td></tr>
<tr><td>홈페이지</td><td><span id="lblHomepage" runat="server"></span></td></tr>
<tr><td>제목</td><td><span id="lblSubject" runat="server"></span></td></tr>
<tr><td colspan="2"><div id="Div1" runat="server"><span id="lblContents" runat="server"></span></div></td></tr>
</table>
<asp:Image id="Image2" runat="server" ImageUrl="images/blank.gif" Width="200" Height="10" />
<asp:ImageButton id="ImageButton1" runat="server" ImageUrl="images/blank.gif" Width="60" Height="20" AlternateText="목록" ToolTip="목록" />
<asp:ImageButton id="ImageButton3" runat="server" ImageUrl="images/blank.gif" Width="60" Height="20" AlternateText="글쓰기" ToolTip="글쓰기" />
<asp:ImageButton id="ImageButton2" runat="server" ImageUrl="images/blank.gif" Width="60" Height="20" AlternateText="답변" ToolTip="답변" />
<asp:ImageButton id="ImageButton4" runat="server" ImageUrl="images/blank.gif" Width="60" Height="20" AlternateText="수정" ToolTip="수정" />
<asp:ImageButton id="ImageButton5" runat="server" ImageUrl="images/blank.gif" Width="60" Height="20" AlternateText="삭제" ToolTip="삭제" />
<asp:Image id="Image3" runat="server" ImageUrl="images/blank.gif" Width="200" Height="10" />
</form>
</body>
</html>
