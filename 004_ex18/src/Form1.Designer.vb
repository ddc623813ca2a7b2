Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Form이 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    'Windows Form 디자이너를 사용하여 수정하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    Friend WithEvents btnrundie As System.Windows.Forms.Button
    Friend WithEvents piccharacter3 As System.Windows.Forms.PictureBox
    Friend WithEvents piccharacter1 As System.Windows.Forms.PictureBox
    Friend WithEvents piccharacter2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnstart As System.Windows.Forms.Button
    Public WithEvents txtmsg As System.Windows.Forms.TextBox
    Friend WithEvents btnServerStart As System.Windows.Forms.Button
    Friend WithEvents btnClientStart As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtdie As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.btnrundie = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.txtdie = New System.Windows.Forms.TextBox
        Me.piccharacter3 = New System.Windows.Forms.PictureBox
        Me.piccharacter1 = New System.Windows.Forms.PictureBox
        Me.piccharacter2 = New System.Windows.Forms.PictureBox
        Me.btnstart = New System.Windows.Forms.Button
        Me.txtmsg = New System.Windows.Forms.TextBox
        Me.btnServerStart = New System.Windows.Forms.Button
        Me.btnClientStart = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnrundie
        '
        Me.btnrundie.Enabled = False
        Me.btnrundie.Location = New System.Drawing.Point(192, 16)
        Me.btnrundie.Name = "btnrundie"
        Me.btnrundie.Size = New System.Drawing.Size(240, 23)
        Me.btnrundie.TabIndex = 1
        Me.btnrundie.Text = "주사위를 굴림"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(88, 72)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(559, 400)
        Me.PictureBox1.Visible = False
        '
        'txtdie
        '
        Me.txtdie.Enabled = False
        Me.txtdie.Location = New System.Drawing.Point(504, 16)
        Me.txtdie.Name = "txtdie"
        Me.txtdie.Size = New System.Drawing.Size(104, 21)
        Me.txtdie.TabIndex = 7
        Me.txtdie.Text = ""
        '
        'piccharacter3
        '
        Me.piccharacter3.Image = CType(resources.GetObject("piccharacter3.Image"), System.Drawing.Bitmap)
        Me.piccharacter3.Location = New System.Drawing.Point(675, 472)
        Me.piccharacter3.Name = "piccharacter3"
        Me.piccharacter3.Size = New System.Drawing.Size(24, 56)
        '
        'piccharacter1
        '
        Me.piccharacter1.Image = CType(resources.GetObject("piccharacter1.Image"), System.Drawing.Bitmap)
        Me.piccharacter1.Location = New System.Drawing.Point(627, 472)
        Me.piccharacter1.Name = "piccharacter1"
        Me.piccharacter1.Size = New System.Drawing.Size(24, 56)
        '
        'piccharacter2
        '
        Me.piccharacter2.Image = CType(resources.GetObject("piccharacter2.Image"), System.Drawing.Bitmap)
        Me.piccharacter2.Location = New System.Drawing.Point(651, 472)
        Me.piccharacter2.Name = "piccharacter2"
        Me.piccharacter2.Size = New System.Drawing.Size(24, 56)
        '
        'btnstart
        '
        Me.btnstart.Location = New System.Drawing.Point(8, 16)
        Me.btnstart.Name = "btnstart"
        Me.btnstart.Size = New System.Drawing.Size(80, 23)
        Me.btnstart.TabIndex = 10
        Me.btnstart.Text = "게임시작"
        '
        'txtmsg
        '
        Me.txtmsg.Location = New System.Drawing.Point(8, 48)
        Me.txtmsg.Name = "txtmsg"
        Me.txtmsg.TabIndex = 11
        Me.txtmsg.Text = ""
        '
        'btnServerStart
        '
        Me.btnServerStart.Location = New System.Drawing.Point(104, 16)
        Me.btnServerStart.Name = "btnServerStart"
        Me.btnServerStart.TabIndex = 12
        Me.btnServerStart.Text = "서버"
        '
        'btnClientStart
        '
        Me.btnClientStart.Location = New System.Drawing.Point(104, 48)
        Me.btnClientStart.Name = "btnClientStart"
        Me.btnClientStart.Size = New System.Drawing.Size(56, 23)
        Me.btnClientStart.TabIndex = 13
        Me.btnClientStart.Text = "클라"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(752, 553)
        Me.Controls.Add(Me.btnClientStart)
        Me.Controls.Add(Me.btnServerStart)
        Me.Controls.Add(Me.txtmsg)
        Me.Controls.Add(Me.btnstart)
        Me.Controls.Add(Me.piccharacter3)
        Me.Controls.Add(Me.piccharacter1)
        Me.Controls.Add(Me.piccharacter2)
        Me.Controls.Add(Me.txtdie)
        Me.Controls.Add(Me.btnrundie)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.ResumeLayout(False)

    End Sub

End Class
