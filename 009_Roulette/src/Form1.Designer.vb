Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.
    '코드 편집기를 사용하여 수정하지 마십시오.
    Friend WithEvents btnStartStop As System.Windows.Forms.Button
    Friend WithEvents lblRoulette As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblRoulette = New System.Windows.Forms.Label()
        Me.btnStartStop = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblRoulette
        '
        Me.lblRoulette.Font = New System.Drawing.Font("굴림", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblRoulette.Location = New System.Drawing.Point(24, 24)
        Me.lblRoulette.Name = "lblRoulette"
        Me.lblRoulette.Size = New System.Drawing.Size(120, 24)
        Me.lblRoulette.TabIndex = 0
        Me.lblRoulette.Text = "룰     렛"
        '
        'btnStartStop
        '
        Me.btnStartStop.Font = New System.Drawing.Font("굴림", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnStartStop.Location = New System.Drawing.Point(168, 24)
        Me.btnStartStop.Name = "btnStartStop"
        Me.btnStartStop.Size = New System.Drawing.Size(96, 32)
        Me.btnStartStop.TabIndex = 1
        Me.btnStartStop.Text = "누르세요"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(292, 78)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnStartStop, Me.lblRoulette})
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.ResumeLayout(False)

    End Sub

End Class
