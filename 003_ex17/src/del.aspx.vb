''' <summary>
''' Shows the subject of one board post, picked by the uid request value, and deletes that post when
''' the typed password is accepted. Page_Load reads the row and fills lblSubject, or redirects to
''' list.aspx when no row is found. imbWrite_Click reads the row's password, uid2 and lvl, checks
''' the same group for direct replies, and deletes only when there are none. Each handler opens its
''' own connection and closes it in Finally, so the connection is released even when Redirect or End
''' cuts the request short.
''' </summary>
Public Class WebForm2
    Inherits System.Web.UI.Page

#Region " 웹 폼 디자이너에서 생성한 코드 "

    '이 호출은 ASP.NET 웹 폼 디자이너에 필요합니다.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub
    Protected WithEvents lblSubject As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents Image4 As System.Web.UI.WebControls.Image
    Protected WithEvents pswPassword As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents Form1 As System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents imbWrite As System.Web.UI.WebControls.ImageButton
    Protected WithEvents Image5 As System.Web.UI.WebControls.Image

    '참고: 다음 프로시저는 ASP.NET 웹 폼 디자이너에 필요합니다.
    '수정하려면 코드 편집기를 사용하십시오.
    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        '디자인된 코드를 이 호출 메소드에 넣으십시오.
        InitializeComponent()
    End Sub

#End Region

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objConn As SqlClient.SqlConnection = New SqlClient.SqlConnection()

        objConn = New SqlClient.SqlConnection("Data Source=localhost;Integrated Security=SSPI;Initial Catalog=netboard")
        objConn.Open()

        Try
            Dim objCmd As SqlClient.SqlCommand

            objCmd = objConn.CreateCommand

            Dim strSQL As String
            strSQL = "select * from board where uid=@uid"

            With objCmd
                .CommandText = strSQL
                ' A missing uid is sent as an empty string, so AddWithValue is never handed
                ' Nothing.
                .Parameters.AddWithValue("@uid", If(Request("uid"), ""))
            End With

            Dim manyRecord As SqlClient.SqlDataReader

            manyRecord = objCmd.ExecuteReader()
            ' Redirect ends the response, so the reads below run only when a row exists. Finally
            ' still closes the connection.
            If Not manyRecord.Read() Then Response.Redirect("list.aspx")

            ' Ordinal 6 of the select * row is the subject column; modify.aspx.vb reads the same
            ' ordinal into txtSubject.
            lblSubject.InnerText = manyRecord.GetValue(6)


            manyRecord.Close()
        Finally
            objConn.Close()
        End Try

    End Sub

    Private Sub imbWrite_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles imbWrite.Click
        Dim objConn As SqlClient.SqlConnection = New SqlClient.SqlConnection()
        Dim objCmd As SqlClient.SqlCommand
        Dim strSQL As String

        objConn = New SqlClient.SqlConnection("Data Source=localhost;Integrated Security=SSPI;Initial Catalog=netboard")
        objConn.Open()

        Try
            objCmd = objConn.CreateCommand


            strSQL = "select password,uid2,lvl from board where uid=@uid"

            With objCmd
                .CommandText = strSQL
                ' This @uid parameter stays on objCmd and is reused by the delete further down.
                .Parameters.AddWithValue("@uid", Request("uid"))
            End With

            Dim manyRecord As SqlClient.SqlDataReader

            manyRecord = objCmd.ExecuteReader()
            manyRecord.Read()

            Dim strPassword As String, iGroup As Integer, strLevel As String

            strPassword = manyRecord.GetValue(0)
            iGroup = manyRecord.GetValue(1)
            strLevel = manyRecord.GetValue(2)
            manyRecord.Close()

            If (Password.Matches(pswPassword.Value, strPassword)) Then
                ' A direct reply shares the thread's uid2, and its lvl is the parent's lvl plus
                ' one character. For a parent lvl of "AB", the value "ABC" counts, while "ABCD"
                ' (one level deeper) and "ACX" (other prefix) do not.
                strSQL = "select lvl FROM board WHERE uid2 = " & iGroup & " AND len(lvl) = len(@lvl)+1 AND CHARINDEX(@lvl,lvl) = 1 ORDER BY lvl DESC"
                objCmd.CommandText = strSQL
                objCmd.Parameters.AddWithValue("@lvl", strLevel)
                manyRecord = objCmd.ExecuteReader


                ' No direct reply was found, so the post can be removed; the command still carries
                ' @uid from the first query.
                If (manyRecord.Read() = False) Then
                    manyRecord.Close()
                    strSQL = "delete from board where uid=@uid"
                    objCmd.CommandText = strSQL
                    objCmd.ExecuteNonQuery()
                    ' The connection is closed before Redirect ends the request. The second Close
                    ' in Finally is harmless.
                    objConn.Close()
                    Response.Redirect("list.aspx")
                Else
                    manyRecord.Close()
                    ' At least one reply exists, so the delete is refused. The script shows an
                    ' alert and steps back one history entry, and End stops the page.
                    Response.Write("<script>alert('관련글을 먼저 삭제하셔야 삭제하실 수 있습니다.');history.go(-1);</script>")
                    Response.End()
                End If

            Else

                ' The password did not match, so nothing is changed and the browser is sent back.
                Response.Write("<script>alert('비밀번호가 일치하지 않습니다.');history.go(-1);</script>")

            End If
        Finally
            objConn.Close()
        End Try

    End Sub
End Class
