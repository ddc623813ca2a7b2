Imports System.Data.SqlClient
Imports System.Web.UI.WebControls

''' <summary>
''' Shows one post, chosen by the uid request value, fills the labels from its row, and raises its
''' read count on the first load. The image buttons forward to the list, write, reply, modify and
''' delete pages, passing the same uid along where a post is needed. Page_Load runs on every
''' request, including postbacks, so the row is re-read each time but the counter rises only on the
''' initial request.
''' </summary>
Public Class WebForm7
    Inherits System.Web.UI.Page

#Region " Web Form 디자이너에서 생성한 코드 "

    '이 호출은 Web Form 디자이너에 필요합니다.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub
    'NOTE: 다음 프로시저는 Web Form 디자이너에 필요합니다.
    '수정하려면 코드 편집기를 사용하십시오.
    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        '이 위치에 사용자 코드를 배치하여 페이지를 초기화합니다.
        InitializeComponent()
    End Sub

#End Region

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim con As SqlConnection = New SqlConnection
        Dim sql As String
        Dim cmd As SqlCommand
        Dim read As SqlDataReader

        con = New SqlConnection("Data Source=localhost;Integrated Security=SSPI;Initial Catalog=netboard")
        con.Open()
        Try
            cmd = con.CreateCommand

            sql = "select * from board where uid = @uid"
            cmd.CommandText = sql
            ' A missing uid is bound as an empty string so the parameter is always supplied; no
            ' row then matches, and the page redirects to the list.
            cmd.Parameters.AddWithValue("@uid", If(Request.Item("uid"), ""))
            read = cmd.ExecuteReader()

            ' When no row matches, the redirect ends the request here, so the label assignments
            ' below are not reached; the Finally block still closes the connection.
            If Not read.Read() Then Response.Redirect("list.aspx")
            ' Columns are read by position from select *, so these indices depend on the board
            ' table's column order: 3 name, 5 email, 6 subject, 7 homepage, 8 contents.
            lblName.InnerText = read.GetValue(3)
            lblEmail.InnerText = read.GetValue(5)
            lblHomepage.InnerText = read.GetValue(7)
            lblSubject.InnerText = read.GetValue(6)
            ' Contents are HTML-encoded first, and then only the encoded br tags are turned back
            ' into line breaks, so any other markup shows as plain text.
            lblContents.InnerHtml = Replace(Server.HtmlEncode(Convert.ToString(read.GetValue(8))), "&lt;br&gt;", "<br>")
            read.Close()

            '조회수(readcount)증가
            sql = "update board set readcount = readcount+1 where uid=@uid"
            cmd.CommandText = sql
            ' The update reuses the command and its @uid parameter from the select; skipping it on
            ' postback keeps button clicks from counting as extra reads.
            If Not IsPostBack Then cmd.ExecuteNonQuery()
        Finally
            con.Close()
        End Try
    End Sub

    Private Sub ImageButton2_Click(ByVal sender As System.Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles ImageButton2.Click
        Response.Redirect("reply.aspx?uid=" & Request.Item("uid"))
    End Sub

    Private Sub ImageButton1_Click(ByVal sender As System.Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles ImageButton1.Click
        Response.Redirect("list.aspx")
    End Sub

    Private Sub ImageButton3_Click(ByVal sender As System.Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles ImageButton3.Click
        Response.Redirect("write.aspx")
    End Sub

    Private Sub ImageButton4_Click(ByVal sender As System.Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles ImageButton4.Click
        Response.Redirect("modify.aspx?uid=" & Request.Item("uid"))
    End Sub

    Private Sub ImageButton5_Click(ByVal sender As System.Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles ImageButton5.Click
        Response.Redirect("delete.aspx?uid=" & Request.Item("uid"))
    End Sub
End Class
