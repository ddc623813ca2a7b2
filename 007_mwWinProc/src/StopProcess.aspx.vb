Imports System.Web.UI.MobileControls

''' <summary>
''' Mobile page with a text box and a command: the command stops the service at the index typed in
''' the text box and says whether it did.
''' </summary>
Public Class StopProcess
    Inherits System.Web.UI.MobileControls.MobilePage

    Protected WithEvents Form1 As System.Web.UI.MobileControls.Form
    Protected WithEvents TextBox1 As System.Web.UI.MobileControls.TextBox
    Protected WithEvents Command1 As System.Web.UI.MobileControls.Command
    Protected WithEvents Label1 As System.Web.UI.MobileControls.Label

#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub

    'NOTE: The following procedure is required by the Web Form Designer
    'It can be modified using the Web Form Designer.  
    'Do not modify it using the code editor.
    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: This method call is required by the Web Form Designer
        'Do not modify it using the code editor.
        InitializeComponent()
    End Sub

#End Region

  
Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    'Put user code to initialize the page here

End Sub

    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        Dim mObj As New localhost.ProcessService
        Dim index As Integer
        If Integer.TryParse(TextBox1.Text, index) AndAlso mObj.StopProcess(index) Then
            Label1.Text = "Service stopped"
        Else
            Label1.Text = "Service not stopped"
        End If
    End Sub


End Class
