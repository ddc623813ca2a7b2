Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ' The append dialog: Form1 hands itself in through Setparentobj, and the new row goes in
    ' through Form1.Exeappend_db.
    Private parentobj As Form1

    Public Sub New()
        MyBase.New()

        '이 호출은 Windows 양식 디자이너에 필요합니다.
        InitializeComponent()

    End Sub

    Sub Setparentobj(ByVal pobj As Form1)
        parentobj = pobj
    End Sub

    Private Sub btnAppend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAppend.Click
        ' Val reads an empty or non-numeric age as 0.
        parentobj.Exeappend_db(txtname.Text, txtjuso.Text, Val(txtage.Text), txtphone.Text)
        Me.Close()
    End Sub
End Class
