Imports System.Reflection

Public Class TryCatchFinallyTests

    ''' <summary>
    ''' Uses a fresh form for each call: enters the code, clicks the button and returns the message
    ''' texts gathered during the click.
    ''' </summary>
    Private Shared Function Run(ByVal text As String) As List(Of String)
        Dim form As New TryCatchFinally.Form1()
        form.Show()
        Dim box As TextBox = CType(form.Controls.Find("txtErr", True)(0), TextBox)
        Dim button As Button = CType(form.Controls.Find("Button1", True)(0), Button)
        box.Text = text
        Dim texts = MessageBoxes.Shown(AddressOf button.PerformClick)
        form.Close()
        Return texts
    End Function

    <Fact>
    Public Sub EachErrorCodeShowsItsExceptionThenTheErrorMessage()
        ' Codes 0, 1 and 2 each show their own exception's message, then the shared error message.
        Assert.Equal({"0으로 나누었습니다. DivideByZeroException에러 발생", "에러가 발생했습니다"}, Run("0"))
        Assert.Equal({"범위를 벗어났습니다. IndexOutOfRangeException에러 발생", "에러가 발생했습니다"}, Run("1"))
        Assert.Equal({"객체가 존재하지 않습니다. NullReferenceException에러 발생", "에러가 발생했습니다"}, Run("2"))
    End Sub

    <Fact>
    Public Sub OtherTextOrNoneShowsNoError()
        Assert.Equal({"에러가 발생하지 않았습니다"}, Run("3"))
        ' Empty text shows the same no-error message as 3.
        Assert.Equal({"에러가 발생하지 않았습니다"}, Run(""))
    End Sub

End Class
