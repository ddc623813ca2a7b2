<%@ Page Language="C#" AutoEventWireup="false" ContentType="text/html; charset=utf-8" Inherits="ex17.WebForm3" %>
<html>
<head><meta charset="utf-8"><title>답변쓰기</title></head>
<body>
<form id="Form1" method="post" runat="server">
<asp:Image id="Image1" runat="server" ImageUrl="images/blank.gif" Width="200" Height="30" AlternateText="답변쓰기" />
<table border="1">
<tr><td>이름</td><td><input id="txtName" type="text" runat="server" /></td></tr>
<tr><td>비밀번호</td><td><input id="pswPassword" type="password" runat="server" /></td></tr>
<tr><td>이메일</td><td><input id="txtEmail" type="text" runat="server" /></td></tr>
<tr><td>홈페이지</td><td><input id="txtHomepage" type="text" runat="server" /></td></tr>
<tr><td>제목</td><td><input id="txtSubject" type="text" size="50" runat="server" /></td></tr>
<tr><td>내용</td><td><textarea id="txtContents" rows="10" cols="60" runat="server"></textarea></td></tr>
</table>
<asp:ImageButton id="imbWrite" runat="server" ImageUrl="images/blank.gif" Width="60" Height="20" AlternateText="저장" ToolTip="저장" />
<asp:Image id="Image2" runat="server" ImageUrl="images/blank.gif" Width="200" Height="10" />
<a href="list.aspx">목록</a>
</form>
</body>
</html>
