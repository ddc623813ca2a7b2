Imports System.Web.UI.MobileControls

''' <summary>
''' Holds a text box, a command and two labels. The command looks up the service at the index typed
''' in the text box and shows its name and status in the labels.
''' </summary>
Public Class ViewProcess
    Inherits System.Web.UI.MobileControls.MobilePage

    Protected WithEvents Label1 As System.Web.UI.MobileControls.Label
    Protected WithEvents TextBox1 As System.Web.UI.MobileControls.TextBox
    Protected WithEvents Command1 As System.Web.UI.MobileControls.Command
    Protected WithEvents Form1 As System.Web.UI.MobileControls.Form

    Protected WithEvents Label2 As System.Web.UI.MobileControls.Label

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
        Dim mService As localhost.ServiceClass = Nothing
        Dim index As Integer
        If Integer.TryParse(TextBox1.Text, index) Then mService = mObj.ViewProcess(index)
        If mService Is Nothing Then
            Label1.Text = "No such service"
            Label2.Text = ""
        Else
            Label1.Text = mService.ServiceName
            Label2.Text = mService.ServiceStatus
        End If
    End Sub

End Class
