''' <summary>
''' Edits one board post. Page_Load loads the row chosen by uid into the form fields, and
''' imbWrite_Click writes back name, email, subject, homepage and contents when the typed password
''' is accepted. Contents are stored with "&lt;br&gt;" for line breaks: loading turns "&lt;br&gt;"
''' into carriage returns, and saving turns carriage returns back into "&lt;br&gt;". Each handler
''' opens its own connection and closes it in Finally.
''' </summary>
Public Class WebForm4
    Inherits System.Web.UI.Page

#Region " 웹 폼 디자이너에서 생성한 코드 "

    '이 호출은 ASP.NET 웹 폼 디자이너에 필요합니다.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub
    Protected WithEvents txtName As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtHomepage As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents Image1 As System.Web.UI.WebControls.Image
    Protected WithEvents Image2 As System.Web.UI.WebControls.Image
    Protected WithEvents txtSubject As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents imbWrite As System.Web.UI.WebControls.ImageButton
    Protected WithEvents txtContents As System.Web.UI.HtmlControls.HtmlTextArea
    Protected WithEvents Form1 As System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents pswPassword As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtEmail As System.Web.UI.HtmlControls.HtmlInputText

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
            ' Redirect ends the response, so the fields are filled only when a row exists.
            If Not manyRecord.Read() Then Response.Redirect("list.aspx")

            ' Ordinals follow the select * column order: 3 name, 5 email, 7 homepage, 6 subject, 8
            ' contents.
            txtName.Value = manyRecord.GetValue(3)
            txtEmail.Value = manyRecord.GetValue(5)
            txtHomepage.Value = manyRecord.GetValue(7)
            txtSubject.Value = manyRecord.GetValue(6)
            ' This reverses the save step. Stored "a<br>\nb" becomes "a\r\nb" again in the text
            ' area.
            txtContents.Value = Replace(manyRecord.GetValue(8), "<br>", ControlChars.Cr)


            ' Page_Load runs on postbacks too, before imbWrite_Click, so these controls are
            ' refilled from the database at that point. The update therefore takes its values from
            ' Request, which still holds the posted text.
            manyRecord.Close()
        Finally
            objConn.Close()
        End Try

    End Sub

    Private Sub imbWrite_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles imbWrite.Click
        Dim objConn As SqlClient.SqlConnection = New SqlClient.SqlConnection()

        objConn = New SqlClient.SqlConnection("Data Source=localhost;Integrated Security=SSPI;Initial Catalog=netboard")
        objConn.Open()

        Try
            Dim objCmd As SqlClient.SqlCommand
            objCmd = objConn.CreateCommand


            Dim strSQL As String
            strSQL = "select password from board where uid=@uid"

            With objCmd
                .CommandText = strSQL
                ' The @uid parameter remains on objCmd and also fills the where clause of the
                ' later update.
                .Parameters.AddWithValue("@uid", Request("uid"))
            End With

            Dim manyRecord As SqlClient.SqlDataReader

            manyRecord = objCmd.ExecuteReader()
            manyRecord.Read()

            Dim strPassword As String

            strPassword = manyRecord.GetValue(0)
            manyRecord.Close()
            ' The update runs only when Password.Matches accepts the typed value against the
            ' stored one.
            If (Password.Matches(pswPassword.Value, strPassword)) Then
                strSQL = "update board set name = @name, email = @email, subject = @subject, homepage = @homepage, contents = @contents where uid=@uid"
                objCmd.CommandText = strSQL
                ' Each missing form value is sent as an empty string rather than Nothing.
                objCmd.Parameters.AddWithValue("@name", If(Request("txtName"), ""))
                objCmd.Parameters.AddWithValue("@email", If(Request("txtEmail"), ""))
                objCmd.Parameters.AddWithValue("@subject", If(Request("txtSubject"), ""))
                objCmd.Parameters.AddWithValue("@homepage", If(Request("txtHomepage"), ""))
                ' Only Cr is replaced, so a posted "a\r\nb" is stored as "a<br>\nb". Page_Load
                ' turns that back into "a\r\nb".
                objCmd.Parameters.AddWithValue("@contents", If(Replace(Request("txtContents"), ControlChars.Cr, "<br>"), ""))
                objCmd.ExecuteNonQuery()

                ' The connection is closed before Redirect ends the request. The Close in Finally
                ' then does no harm.
                objConn.Close()
                Response.Redirect("list.aspx")
            Else
                ' The password did not match, so the row is left unchanged and the browser is sent
                ' back one page.
                Response.Write("<script>alert('비밀번호가 일치하지 않습니다.');history.go(-1);</script>")
            End If
        Finally
            objConn.Close()
        End Try
    End Sub

End Class
