Imports System.Web.UI.MobileControls

Public Class ProcessCount
    Inherits System.Web.UI.MobileControls.MobilePage

    Protected WithEvents Form1 As System.Web.UI.MobileControls.Form
    Protected WithEvents cmdResult As System.Web.UI.MobileControls.Command
    Protected WithEvents lblResult As System.Web.UI.MobileControls.Label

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


    ''' <summary>
    ''' A service failure is not caught here and propagates, so the page shows an error instead of a
    ''' count.
    ''' </summary>
    Private Sub cmdResult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResult.Click
        Dim mObj As New localhost.ProcessService
      ' Each click builds a new proxy and makes a blocking call. The Integer is turned into text
      ' by implicit conversion, which compiles only while Option Strict is off.
      lblResult.Text = mObj.ProcessCount
    End Sub
End Class
