Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    ' The modify dialog: Form1 hands itself in through Setparentobj, and the row with the given
    ' uid changes through Form1.Exemodify_db.
    Private parentobj As Form1

    Public Sub New()
        MyBase.New()

        '이 호출은 Windows 양식 디자이너에 필요합니다.
        InitializeComponent()

    End Sub

    Sub Setparentobj(ByVal pobj As Form1)
        parentobj = pobj
    End Sub

    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        ' Val reads an empty or non-numeric uid or age as 0.
        parentobj.Exemodify_db(Val(txtuid.Text), txtname.Text, txtjuso.Text, Val(txtage.Text), txtphone.Text)
        Me.Close()
    End Sub
End Class
