''' <summary>
''' Shows a reply form pre-filled from an existing board post and, when it is submitted, stores the
''' reply as a new row in the same thread. Page_Load runs only on the first request. It reads the
''' post named by the uid request value, adds a reply prefix to its subject and quotes its body.
''' imbWrite_Click reads that same uid again, takes the next uid, places the reply in the parent's
''' uid2 thread with a child lvl string, and then redirects to list.aspx. The two handlers share no
''' fields: the posted form controls carry the edited text from one request to the next.
''' </summary>
Public Class WebForm3
    Inherits System.Web.UI.Page

#Region " Web Form 디자이너에서 생성한 코드 "

    '이 호출은 ASP.NET Web Form 디자이너에 필요합니다.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub
    Protected WithEvents Image2 As System.Web.UI.WebControls.Image
    Protected WithEvents Image1 As System.Web.UI.WebControls.Image
    Protected WithEvents txtName As System.Web.UI.HtmlControls.HtmlInputText

    '참고: 다음 프로시저는 ASP.NET Web Form 디자이너에 필요합니다.
    '디자이너를 사용하여 수정할 수 있습니다.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: ASP.NET Web Form 디자이너에 필요합니다.
        '다음 줄을 제거한 다음 디자이너를 사용하여 수정할 수 있습니다.
        InitializeComponent()
    End Sub

#End Region

    Protected WithEvents imbWrite As System.Web.UI.WebControls.ImageButton
    Protected WithEvents txtContents As System.Web.UI.HtmlControls.HtmlTextArea
    Protected WithEvents txtEmail As System.Web.UI.HtmlControls.HtmlInputText

    Protected WithEvents Form1 As System.Web.UI.HtmlControls.HtmlForm

    Protected WithEvents txtHomepage As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents pswPassword As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtSubject As System.Web.UI.HtmlControls.HtmlInputText

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form is filled only on the first request, so on postback the values the user typed
        ' are not overwritten.
        If Not IsPostBack Then
            Dim connection As New System.Data.SqlClient.SqlConnection
            connection = New System.Data.SqlClient.SqlConnection("data source=dbserver.example;initial catalog=netboard;persist security info=False;user id=sa;workstation id=dbserver.example;packet size=4096")

            connection.Open()
            Try
                Dim sqlcmd As System.Data.SqlClient.SqlCommand
                sqlcmd = connection.CreateCommand
                Dim sqlqry As String

                sqlqry = "select * from board where uid=@uid"
                sqlcmd.CommandText = sqlqry
                ' A missing uid becomes an empty parameter, which matches no row and leads to the
                ' redirect below.
                sqlcmd.Parameters.AddWithValue("@uid", If(Request("uid"), ""))
                Dim reader As System.Data.SqlClient.SqlDataReader
                reader = sqlcmd.ExecuteReader

                If Not reader.Read() Then Response.Redirect("list.aspx")

                txtSubject.Value = reader.GetValue(6)

                ' Only the first five characters are compared, so "Hello" becomes "[RE] Hello"
                ' while "[RE] Hello" is left as it is and the prefix is never doubled.
                If Mid(txtSubject.Value, 1, 5) <> "[RE] " Then
                    txtSubject.Value = "[RE] " & txtSubject.Value
                End If

                ' The quoted block starts after blank lines and the name taken from column ordinal
                ' 3.
                txtContents.Value = vbLf & vbCr & vbLf & vbCr & reader.GetValue(3) & "님의 글입니다." & vbLf + vbCr
                txtContents.Value = txtContents.Value & ":" & Replace(Replace(reader.GetValue(8), "<br>", vbCr), vbLf, vbLf & ":")
                '따옴표를 보여주기위해서 ":"을 더했다.

                reader.Close()
            Finally
                connection.Close()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' The reply is saved by first reading the parent's thread id and level and then working out a
    ''' new level from the existing sibling replies.
    ''' </summary>
    Private Sub imbWrite_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles imbWrite.Click
        Dim connection As New System.Data.SqlClient.SqlConnection
        connection = New System.Data.SqlClient.SqlConnection("Data Source=localhost;Integrated Security=SSPI;Initial Catalog=netboard")

        connection.Open()
        Try
            Dim sqlcmd As System.Data.SqlClient.SqlCommand
            sqlcmd = connection.CreateCommand
            Dim sqlqry As String

            sqlqry = "select max(uid) from board "
            sqlcmd.CommandText = sqlqry
            Dim reader As System.Data.SqlClient.SqlDataReader

            reader = sqlcmd.ExecuteReader
            reader.Read()
            Dim uid As Integer = reader.GetValue(0)
            reader.Close()

            Dim uid2 As Integer
            Dim lvl As String
            Dim newlvl As String

            sqlqry = "select uid2, lvl from board where uid = @uid"
            sqlcmd.CommandText = sqlqry
            sqlcmd.Parameters.Clear()
            sqlcmd.Parameters.AddWithValue("@uid", Request("uid"))
            reader = sqlcmd.ExecuteReader
            If Not reader.Read() Then Response.Redirect("list.aspx")
            uid2 = reader.GetValue(0)
            lvl = reader.GetValue(1)
            ' The new uid is one more than the largest uid already in the table.
            uid = uid + 1

            reader.Close()

            ' Direct children of a post have the parent's lvl plus one more character. They are
            ' ordered descending so that the first row read is the last child.
            sqlqry = "select lvl,right(lvl,1) FROM board WHERE uid2 = @uid2 AND len(lvl) = len(@lvl)+1 AND CHARINDEX(@lvl,lvl) = 1 ORDER BY lvl DESC"
            sqlcmd.CommandText = sqlqry
            sqlcmd.Parameters.Clear()
            sqlcmd.Parameters.AddWithValue("@uid2", uid2)
            sqlcmd.Parameters.AddWithValue("@lvl", lvl)

            reader = sqlcmd.ExecuteReader
            Dim f As Boolean
            f = reader.Read

            If f = True Then
                ' The last character of the highest child is incremented. For a parent "A" with
                ' children "AA" and "AB", this gives "AC".
                newlvl = Left(reader.GetValue(0), Len(reader.GetValue(0)) - 1) + Chr(Asc(reader.GetValue(1)) + 1)
            Else
                ' With no existing child, the first reply to "A" gets "AA".
                newlvl = lvl + "A"
            End If

            reader.Close()

            ' Carriage returns are stored as "<br>", and line feeds are kept.
            Me.txtContents.Value = Replace(Me.txtContents.Value, vbCr, "<br>")

            sqlqry = "insert into board        (uid, uid2, lvl, name, password, email, subject, homepage, contents, signdate)       values        (@uid, @uid2, @lvl, @name, @password, @email, @subject, @homepage, @contents, @signdate)"
            sqlcmd.CommandText = sqlqry
            sqlcmd.Parameters.Clear()
            sqlcmd.Parameters.AddWithValue("@uid", uid)
            sqlcmd.Parameters.AddWithValue("@uid2", uid2)
            sqlcmd.Parameters.AddWithValue("@lvl", newlvl)
            sqlcmd.Parameters.AddWithValue("@name", Trim(txtName.Value))
            ' The value of Password.Hash is stored, not the typed password.
            sqlcmd.Parameters.AddWithValue("@password", Password.Hash(pswPassword.Value))
            sqlcmd.Parameters.AddWithValue("@email", txtEmail.Value)
            sqlcmd.Parameters.AddWithValue("@subject", txtSubject.Value)
            sqlcmd.Parameters.AddWithValue("@homepage", txtHomepage.Value)
            sqlcmd.Parameters.AddWithValue("@contents", txtContents.Value)
            ' The date is stored as text: eight date digits, a space, then 24-hour time.
            sqlcmd.Parameters.AddWithValue("@signdate", Format(Now, "yyyyMMdd HH:mm:ss"))
            sqlcmd.ExecuteNonQuery()
        Finally
            ' Response.Redirect ends the request with an exception, and Finally still closes the
            ' connection on that path.
            connection.Close()
        End Try

        Response.Redirect("list.aspx")

    End Sub

End Class
