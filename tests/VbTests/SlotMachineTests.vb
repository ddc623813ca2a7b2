Public Class SlotMachineTests

    ' Pumps the form's messages for a while and returns the three labels' texts.
    Private Shared Function Counters(ByVal form As Form) As String()
        Dim deadline As Date = Now.AddMilliseconds(500)
        Do While Now < deadline
            Application.DoEvents()
        Loop
        Return {form.Controls.Find("lblSlot1", True)(0).Text, form.Controls.Find("lblSlot2", True)(0).Text, form.Controls.Find("lblSlot3", True)(0).Text}
    End Function

    <Fact>
    Public Sub TheButtonStartsStopsAndResumesTheThreeCounters()
        Dim form As New SlotMachine.Form1()
        form.Show()
        Dim button As Button = CType(form.Controls.Find("btnStartStop", True)(0), Button)
        Dim before = Counters(form)
        button.PerformClick()
        Assert.Equal("정지", button.Text)
        Dim running = Counters(form)
        Assert.All(running, Sub(t) Assert.True(IsNumeric(t)))
        Assert.NotEqual(running, Counters(form))
        button.PerformClick()
        Assert.Equal("누르세요", button.Text)
        Dim stopped = Counters(form)
        Assert.Equal(stopped, Counters(form))
        button.PerformClick()
        Assert.Equal("정지", button.Text)
        Assert.NotEqual(stopped, Counters(form))
        ' The threads run forever and a stopped one may hold the form's lock, which Close takes.
        For Each name As String In {"MyThread1", "MyThread2", "MyThread3"}
            CType(GetType(SlotMachine.Form1).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form), Threading.Thread).Abort()
        Next
        form.Close()
    End Sub

End Class
