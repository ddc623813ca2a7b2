Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtname As System.Windows.Forms.TextBox
    Friend WithEvents txtjuso As System.Windows.Forms.TextBox
    Friend WithEvents txtage As System.Windows.Forms.TextBox
    Friend WithEvents txtphone As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnAppend As System.Windows.Forms.Button
    'Windows Form 디자이너에서 필요합니다.
    Private components As System.ComponentModel.IContainer

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    '참고: 다음 프로시저는 Windows 양식 디자이너에 필요합니다.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtname = New System.Windows.Forms.TextBox
        Me.txtjuso = New System.Windows.Forms.TextBox
        Me.txtage = New System.Windows.Forms.TextBox
        Me.txtphone = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnAppend = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'txtname
        '
        Me.txtname.Location = New System.Drawing.Point(16, 32)
        Me.txtname.Name = "txtname"
        Me.txtname.Size = New System.Drawing.Size(64, 21)
        Me.txtname.TabIndex = 0
        Me.txtname.Text = ""
        '
        'txtjuso
        '
        Me.txtjuso.Location = New System.Drawing.Point(80, 32)
        Me.txtjuso.Name = "txtjuso"
        Me.txtjuso.Size = New System.Drawing.Size(104, 21)
        Me.txtjuso.TabIndex = 1
        Me.txtjuso.Text = ""
        '
        'txtage
        '
        Me.txtage.Location = New System.Drawing.Point(184, 32)
        Me.txtage.Name = "txtage"
        Me.txtage.Size = New System.Drawing.Size(48, 21)
        Me.txtage.TabIndex = 2
        Me.txtage.Text = ""
        '
        'txtphone
        '
        Me.txtphone.Location = New System.Drawing.Point(232, 32)
        Me.txtphone.Name = "txtphone"
        Me.txtphone.Size = New System.Drawing.Size(80, 21)
        Me.txtphone.TabIndex = 3
        Me.txtphone.Text = ""
        '
        'btnAppend
        '
        Me.btnAppend.Location = New System.Drawing.Point(240, 64)
        Me.btnAppend.Name = "btnAppend"
        Me.btnAppend.Size = New System.Drawing.Size(72, 23)
        Me.btnAppend.TabIndex = 4
        Me.btnAppend.Text = "추가"
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(16, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 21)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "NAME"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(80, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 21)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "JUSO"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Location = New System.Drawing.Point(184, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 21)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "AGE"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Location = New System.Drawing.Point(232, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 21)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "PHONE"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Form2
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(328, 96)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtname, Me.txtjuso, Me.txtage, Me.txtphone, Me.Label1, Me.Label2, Me.Label3, Me.Label4, Me.btnAppend})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DB 추가"
        Me.ResumeLayout(False)

    End Sub
End Class
