''' <summary>
''' Renders one page of board posts into tblList, ten rows per page, with previous and next links
''' and a numbered link for every page. Page_Load first counts all rows to get the page count. It
''' then reads every post, threads newest first and replies in lvl order, and keeps only the rows
''' whose running index falls inside the requested page. AddCell wraps each prepared HTML string in
''' a cell. The designer-built SqlConnection1 from InitializeComponent is the connection used.
''' </summary>
Public Class WebForm1
    Inherits System.Web.UI.Page

#Region " 웹 폼 디자이너에서 생성한 코드 "

    '이 호출은 ASP.NET 웹 폼 디자이너에 필요합니다.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.SqlConnection1 = New System.Data.SqlClient.SqlConnection()
        '
        'SqlConnection1
        '
        Me.SqlConnection1.ConnectionString = "data source=dbhost.example;initial catalog=netboard;persist security info=False;user" & _
        " id=sa;workstation id=dbhost.example;packet size=4096"

    End Sub
    Protected WithEvents hrefNext As System.Web.UI.WebControls.HyperLink
    Protected WithEvents hrefPrev As System.Web.UI.WebControls.HyperLink
    Protected WithEvents tblList As System.Web.UI.HtmlControls.HtmlTable
    Protected WithEvents SqlConnection1 As System.Data.SqlClient.SqlConnection
    Protected WithEvents pageLink As System.Web.UI.HtmlControls.HtmlGenericControl

    '참고: 다음 프로시저는 ASP.NET 웹 폼 디자이너에 필요합니다.
    '수정하려면 코드 편집기를 사용하십시오.
    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        '디자인된 코드를 이 호출 메소드에 넣으십시오.
        InitializeComponent()
    End Sub

#End Region

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ipage As Integer

        Dim objConn As New SqlClient.SqlConnection()

        ' A missing or non-numeric page falls back to 1. Values such as 0, or values past the last
        ' page, are not clamped, and they leave the table empty.
        If Request("page") = "" Then
            ipage = 1
        Else
            If Not Integer.TryParse(Request("page"), ipage) Then ipage = 1
        End If
        objConn = SqlConnection1
        objConn.Open()

        Dim iPageSize As Integer = 10
        Dim objCmd As SqlClient.SqlCommand = objConn.CreateCommand
        objCmd.CommandText = "select count(*) from board"
        ' This is ceiling division: 25 rows give (25+9)\10 = 3 pages. With 0 rows there are 0
        ' pages, so no numbered links appear.
        Dim iPageCount As Integer = (objCmd.ExecuteScalar() + iPageSize - 1) \ iPageSize

        '글타래는 최신순, 답글은 부모 글 뒤에 lvl 순으로
        objCmd.CommandText = "select uid, lvl, subject, name, signdate, readcount from board order by uid2 desc, lvl"
        Dim manyRecord As SqlClient.SqlDataReader = objCmd.ExecuteReader()
        Dim i As Integer = 0
        While manyRecord.Read()
            i = i + 1
            ' The running index i is 1-based, so page 2 keeps rows 11 through 20.
            If i > (ipage - 1) * iPageSize And i <= ipage * iPageSize Then
                Dim row As New HtmlTableRow
                AddCell(row, manyRecord("uid"))
                ' Replies are indented by two &nbsp; for each lvl character after the first; a lvl
                ' of "ABC" gives four. The subject is HTML-encoded before it is wrapped in the
                ' link.
                AddCell(row, Replace(Space(Len(manyRecord("lvl")) - 1), " ", "&nbsp;&nbsp;") & _
                    "<a href=""webform7.aspx?uid=" & manyRecord("uid") & """>" & Server.HtmlEncode(manyRecord("subject")) & "</a>")
                AddCell(row, Server.HtmlEncode(manyRecord("name")))
                AddCell(row, Server.HtmlEncode(Convert.ToString(manyRecord("signdate"))))
                AddCell(row, Convert.ToString(manyRecord("readcount")))
                tblList.Rows.Add(row)
            End If
        End While
        manyRecord.Close()
        objConn.Close()

        ' Prev is hidden on page 1, and Next is hidden from the last page on.
        If ipage > 1 Then hrefPrev.NavigateUrl = "list.aspx?page=" & (ipage - 1) Else hrefPrev.Visible = False
        If ipage < iPageCount Then hrefNext.NavigateUrl = "list.aspx?page=" & (ipage + 1) Else hrefNext.Visible = False
        For i = 1 To iPageCount
            pageLink.InnerHtml = pageLink.InnerHtml & "<a href=""list.aspx?page=" & i & """>[" & i & "]</a> "
        Next
    End Sub

    ''' <summary>
    ''' The string goes into InnerHtml as it is, so callers must encode plain text first, as
    ''' Page_Load does with Server.HtmlEncode.
    ''' </summary>
    Private Sub AddCell(ByVal row As HtmlTableRow, ByVal html As String)
        Dim cell As New HtmlTableCell
        cell.InnerHtml = html
        row.Cells.Add(cell)
    End Sub

End Class
