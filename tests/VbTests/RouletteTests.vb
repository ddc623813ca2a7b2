''' <summary>
''' Runs the roulette form through two spin-and-stop rounds, checking that the label cycles all four
''' symbols, that each stop reports a running total of prizes, and that closing mid-spin ends its
''' thread.
''' </summary>
Public Class RouletteTests

    <Fact>
    Public Sub StartCyclesStopPaysTheRunningTotalAndStartResumes()
        Dim form As New Roulette.Form1()
        form.Show()
        Dim button As Button = CType(form.Controls.Find("btnStartStop", True)(0), Button)
        Dim label As Label = CType(form.Controls.Find("lblRoulette", True)(0), Label)
        Dim prizes As New Dictionary(Of String, Integer) From {{"하트", 100}, {"별", 200}, {"레몬", 300}, {"자몽", 400}}
        Dim total As Integer
        Dim shown As New HashSet(Of String)
        ' The set keeps each symbol once, however often the label repeats it.
        AddHandler label.TextChanged, Sub() shown.Add(label.Text)
        For round As Integer = 1 To 2
            button.PerformClick()
            Assert.Equal("정지", button.Text)
            shown.Clear()
            Dim deadline As Date = Now.AddSeconds(5)
            ' Pumps messages so the label changes arrive; after five seconds the loop gives up and
            ' the next assertion fails.
            Do While shown.Count < 4 AndAlso Now < deadline
                Application.DoEvents()
            Loop
            Assert.True(shown.SetEquals(prizes.Keys))
            Dim texts = MessageBoxes.Shown(AddressOf button.PerformClick, 1)
            ' The prize paid is the symbol left showing once the box has gone.
            total += prizes(label.Text)
            ' Stopping on 별 and then 하트 reports 200, then 300.
            Assert.Equal({"현재의 당첨금액은 " & total & "입니다."}, texts)
            Assert.Equal("누르세요", button.Text)
        Next
        ' Closing while the roulette turns ends its thread.
        button.PerformClick()
        form.Close()
        ' Reads the private thread field by reflection.
        Assert.True(CType(GetType(Roulette.Form1).GetField("MyThread", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form), Threading.Thread).Join(5000))
    End Sub

End Class
