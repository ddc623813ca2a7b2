Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblSlot1 = New System.Windows.Forms.Label
        Me.lblSlot2 = New System.Windows.Forms.Label
        Me.lblSlot3 = New System.Windows.Forms.Label
        Me.btnStartStop = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblSlot1
        '
        Me.lblSlot1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSlot1.Location = New System.Drawing.Point(8, 16)
        Me.lblSlot1.Name = "lblSlot1"
        Me.lblSlot1.TabIndex = 0
        Me.lblSlot1.Text = "슬롯1"
        Me.lblSlot1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSlot2
        '
        Me.lblSlot2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSlot2.Location = New System.Drawing.Point(112, 16)
        Me.lblSlot2.Name = "lblSlot2"
        Me.lblSlot2.TabIndex = 1
        Me.lblSlot2.Text = "슬롯2"
        Me.lblSlot2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSlot3
        '
        Me.lblSlot3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSlot3.Location = New System.Drawing.Point(216, 16)
        Me.lblSlot3.Name = "lblSlot3"
        Me.lblSlot3.TabIndex = 2
        Me.lblSlot3.Text = "슬롯3"
        Me.lblSlot3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnStartStop
        '
        Me.btnStartStop.Location = New System.Drawing.Point(320, 16)
        Me.btnStartStop.Name = "btnStartStop"
        Me.btnStartStop.TabIndex = 3
        Me.btnStartStop.Text = "누르세요"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(408, 54)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnStartStop, Me.lblSlot3, Me.lblSlot2, Me.lblSlot1})
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblSlot3 As System.Windows.Forms.Label
    Friend WithEvents lblSlot2 As System.Windows.Forms.Label
    Friend WithEvents lblSlot1 As System.Windows.Forms.Label
    Friend WithEvents btnStartStop As System.Windows.Forms.Button
End Class
