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

        If Request("page") = "" Then
            ipage = 1
        Else
            ipage = Request("page")
        End If
        objConn = SqlConnection1
        objConn.Open()
    End Sub

End Class
