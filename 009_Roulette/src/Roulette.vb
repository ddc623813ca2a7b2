Class Roulette
    Private lblLabel As Label
    Private i As Integer
    ' 정지 sets this: Run suspends its own thread once the symbol it is setting is shown. Resuming
    ' clears it.
    Public bStop As Boolean

    Public Sub SetLabel(ByVal lblTemp As Label)

        lblLabel = lblTemp

    End Sub

    Public Sub Run()
        ' i runs 1, 2, 3, 4, 0 and repeats, so the first symbol shown is 별; at 4 no case matches
        ' and the previous symbol stays shown.
        Do
            If i < 4 Then
                i += 1
            Else
                i = 0
            End If

            ' The label is set on the form's thread, where this thread waits (WaitSleepJoin).
            lblLabel.Invoke(New MethodInvoker(AddressOf ShowSymbol))
            If bStop Then Threading.Thread.CurrentThread.Suspend()
        Loop

    End Sub

    Private Sub ShowSymbol()

        Select Case i
            Case 0
                lblLabel.Text = "하트"
            Case 1
                lblLabel.Text = "별"
            Case 2
                lblLabel.Text = "레몬"
            Case 3
                lblLabel.Text = "자몽"
        End Select

    End Sub

End Class
