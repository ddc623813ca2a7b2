Public Class Form1

    Private rRoulette As New Roulette
    Private MyThread As New Threading.Thread(AddressOf rRoulette.Run)

    Public Sub New()
        MyBase.New()

        '이 호출은 Windows Form 디자이너에 필요합니다.
        InitializeComponent()

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        rRoulette.SetLabel(lblRoulette)

    End Sub

    Private Sub btnStartStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartStop.Click

        ' Static keeps the total across clicks for the life of the form; it is never reset.
        Static nTotal As Integer          '현재 상금 금액을 누적한다.

        ' Each click moves one step: unstarted starts, suspended resumes, running stops and pays
        ' out the symbol left showing; other states do nothing. A running roulette waits on the
        ' form's thread while its label changes, so WaitSleepJoin counts as running. Stopping sets
        ' the roulette's flag and keeps showing its symbols until it has suspended its own thread,
        ' between two symbols; a suspend from here could catch it inside a label change.
        Select Case MyThread.ThreadState
            Case Threading.ThreadState.Unstarted
                MyThread.Start()
                sender.text = "정지"
            Case Threading.ThreadState.Suspended
                rRoulette.bStop = False
                MyThread.Resume()
                sender.text = "정지"
            Case Threading.ThreadState.Running, Threading.ThreadState.WaitSleepJoin
                rRoulette.bStop = True
                Do Until MyThread.ThreadState = Threading.ThreadState.Suspended
                    Application.DoEvents()
                Loop
                sender.text = "누르세요"
                ' If the label still shows its startup text, no case matches and the total stays
                ' unchanged.
                Select Case lblRoulette.Text
                    Case "하트"
                        nTotal += 100
                    Case "별"
                        nTotal += 200
                    Case "레몬"
                        nTotal += 300
                    Case "자몽"
                        nTotal += 400
                End Select
                MessageBox.Show("현재의 당첨금액은 " & nTotal & "입니다.")
        End Select

    End Sub

    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        If MyThread.IsAlive Then  '돌고 있거나 일시 정지 상태에서
            MyThread.Abort()                           '스레드를 강제로 종료한다.
        End If

    End Sub

End Class
