<%@ Page Language="C#" AutoEventWireup="false" ContentType="text/html; charset=utf-8" Inherits="ex17.WebForm1" %>
<html>
<head><meta charset="utf-8"><title>게시판</title></head>
<body>
<table id="tblList" runat="server" border="1">
<tr><th>번호</th><th>제목</th><th>이름</th><th>날짜</th><th>조회</th></tr>
</table>
<asp:HyperLink id="hrefPrev" runat="server">[이전]</asp:HyperLink>
<span id="pageLink" runat="server"></span>
<asp:HyperLink id="hrefNext" runat="server">[다음]</asp:HyperLink>
<a href="write.aspx">글쓰기</a>
</body>
</html>
