''' <summary>
''' Clicks start on the thread-pool form and expects three message boxes; sorting first lets them
''' arrive in any order.
''' </summary>
Public Class ThreadPoolTests

    <Fact>
    Public Sub StartShowsThreeMessageBoxes()
        Dim form As New ThreadPool.Form1()
        form.Show()
        Dim button As Button = CType(form.Controls.Find("btnStart", True)(0), Button)
        Dim texts = MessageBoxes.Shown(AddressOf button.PerformClick, 3)
        texts.Sort()
        Assert.Equal({"두번째 스레드", "세번째 스레드", "첫번째 스레드"}, texts)
        form.Close()
    End Sub

End Class
