Public Class SlotMachineTests

    ' The form runs its own message loop, as in the program: Mono hands the slots' label changes
    ' to the form's thread through a socket that only that loop reads. The test drives it from
    ' another thread.

    ' Lets the form run for a while and returns the three labels' texts, read on its thread.
    Private Shared Function Counters(ByVal form As Form) As String()
        Threading.Thread.Sleep(500)
        Return CType(form.Invoke(New Func(Of String())(Function() {form.Controls.Find("lblSlot1", True)(0).Text, form.Controls.Find("lblSlot2", True)(0).Text, form.Controls.Find("lblSlot3", True)(0).Text})), String())
    End Function

    ' Clicks the button on the form's thread and returns its text.
    Private Shared Function Click(ByVal form As Form) As String
        Dim button As Button = CType(form.Controls.Find("btnStartStop", True)(0), Button)
        Return CStr(form.Invoke(New Func(Of String)(Function()
                                                        button.PerformClick()
                                                        Return button.Text
                                                    End Function)))
    End Function

    <Fact>
    Public Sub TheButtonStartsStopsAndResumesTheThreeCountersAndClosingEndsThem()
        Dim form As New SlotMachine.Form1()
        Dim failure As Exception = Nothing
        Dim driver As New Threading.Thread(Sub()
                                               Try
                                                   Assert.Equal("정지", Click(form))
                                                   Dim running = Counters(form)
                                                   Assert.All(running, Sub(t) Assert.True(IsNumeric(t)))
                                                   Assert.NotEqual(running, Counters(form))
                                                   Assert.Equal("누르세요", Click(form))
                                                   Dim stopped = Counters(form)
                                                   Assert.Equal(stopped, Counters(form))
                                                   Assert.Equal("정지", Click(form))
                                                   Assert.NotEqual(stopped, Counters(form))
                                               Catch ex As Exception
                                                   failure = ex
                                               End Try
                                               form.BeginInvoke(New MethodInvoker(AddressOf form.Close))
                                           End Sub)
        AddHandler form.Shown, Sub() driver.Start()
        Application.Run(form)
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
        ' Closing ends the three threads, which would otherwise run forever and keep the program alive.
        For Each name As String In {"MyThread1", "MyThread2", "MyThread3"}
            Assert.True(CType(GetType(SlotMachine.Form1).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form), Threading.Thread).Join(5000))
        Next
    End Sub

End Class
