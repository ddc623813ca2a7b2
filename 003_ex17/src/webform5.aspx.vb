Imports System.Data.SqlClient
''' <summary>
''' Handles the write button of a board post form by opening a SQL Server connection, working out
''' the next post number and group number, and inserting the form's fields as a new top-level row.
''' Both numbers are one more than the current maximums of uid and uid2, or 1 when the board table
''' is empty. The connection is closed in the Finally block whether the insert succeeds or throws.
''' The redirect to list.aspx runs only after that.
''' </summary>
Public Class WebForm5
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

    Private Sub imbWrite_Click(ByVal sender As System.Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles imbWrite.Click
        '게시물의 글번호와 그룹을 결정하는 부분-시작
        Dim new_uid As Integer
        Dim new_uid2 As Integer
        Dim con As SqlConnection
        Dim sql As String
        Dim cmd As SqlCommand
        Dim read As SqlDataReader
        con = New SqlConnection
        con = New SqlConnection("data source=board-db.example;initial catalog=netboard;persist security info=False;user id=sa;workstation id=board-db.example;packet size=4096")
        con.Open()
        Try
            cmd = con.CreateCommand

            sql = "select count(*) as count from board"
            cmd.CommandText = sql
            read = cmd.ExecuteReader()

            If read.Read = True Then
                ' The maximum queries run only when the count is non-zero. With no rows, both
                ' numbers stay 0 and the increments below turn them into 1 and 1. For example,
                ' existing maximums of 41 and 17 give uid 42 and uid2 18.
                If read.GetValue(0) <> 0 Then
                    read.Close()
                    sql = "select max(uid) from board "
                    cmd.CommandText = sql
                    read = cmd.ExecuteReader()
                    read.Read()
                    new_uid = read.GetValue(0)
                    read.Close()

                    sql = "select max(uid2) from board  "
                    cmd.CommandText = sql
                    read = cmd.ExecuteReader()
                    read.Read()
                    new_uid2 = read.GetValue(0)
                End If
            End If
            new_uid = new_uid + 1
            new_uid2 = new_uid2 + 1
            ' Closes whichever reader is still open: the count reader when the table was empty,
            ' otherwise the uid2 reader.
            read.Close()

            '게시물의 내용에서 "\r" -> "<br> no need to use "\n
            txtContents.Value = Replace(txtContents.Value, Chr(13), "<br>")

            '게시물의 글번호와 그룹번호를 결정하여 insert시키는 부분
            sql = "insert into board        (uid, uid2, lvl, name, password, email, subject, homepage, contents, signdate)       values        (@uid, @uid2, 'A', @name, @password, @email, @subject, @homepage, @contents, @signdate)"

            cmd.CommandText = sql
            cmd.Parameters.AddWithValue("@uid", new_uid.ToString)
            cmd.Parameters.AddWithValue("@uid2", new_uid2.ToString)
            cmd.Parameters.AddWithValue("@name", Trim(txtName.Value))
            ' The value stored is whatever Password.Hash returns for the typed password, not the
            ' typed text itself.
            cmd.Parameters.AddWithValue("@password", Password.Hash(pswPassword.Value))
            cmd.Parameters.AddWithValue("@email", txtEmail.Value)
            cmd.Parameters.AddWithValue("@subject", txtSubject.Value)
            cmd.Parameters.AddWithValue("@homepage", txtHomepage.Value)
            ' A Nothing value is replaced with an empty string so the @contents parameter always
            ' carries a value.
            cmd.Parameters.AddWithValue("@contents", If(txtContents.Value, String.Empty))
            ' The sign date is stored as text in year-month-day, hour:minute:second form, not as a
            ' date value.
            cmd.Parameters.AddWithValue("@signdate", Format(Now, "yyyyMMdd HH:mm:ss"))
            cmd.ExecuteNonQuery()
            '게시물의 글번호와 그룹을 결정하는 부분-끝
        Finally
            '게시물을 닫아준다.
            con.Close()
        End Try
        ' This is reached only when the insert completed; if an exception is thrown, the Finally
        ' block closes the connection and the redirect is skipped.
        Response.Redirect("list.aspx")

    End Sub

End Class
