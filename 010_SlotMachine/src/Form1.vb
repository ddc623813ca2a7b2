Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Dim sSlot1 As New Slot, sSlot2 As New Slot, sSlot3 As New Slot
    Dim MyThread1 As New Threading.Thread(AddressOf sSlot1.Run), MyThread2 As New Threading.Thread(AddressOf sSlot2.Run), MyThread3 As New Threading.Thread(AddressOf sSlot3.Run)
    Public i As Integer

    <STAThread()> Public Shared Sub Main()
        Application.Run(New Form1)
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sSlot1.SetControl(Me.lblSlot1)
        sSlot2.SetControl(Me.lblSlot2)
        sSlot3.SetControl(Me.lblSlot3)
        sSlot1.nSync = Me
        sSlot2.nSync = Me
        sSlot3.nSync = Me
    End Sub

    Private Sub btnStartStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartStop.Click
        ThreadProcess(MyThread1, sSlot1, sender)
        ThreadProcess(MyThread2, sSlot2, sender)
        ThreadProcess(MyThread3, sSlot3, sender)
    End Sub

    Private Sub ThreadProcess(ByVal tThread As Threading.Thread, ByVal sSlot As Slot, ByVal sender As Object)
        Select Case tThread.ThreadState
            Case Threading.ThreadState.Unstarted
                tThread.Start()
                sender.text = "정지"
            ' ThreadState is a flag set, and Select Case matches only these exact values, so any
            ' other combination does nothing on click.
            Case Threading.ThreadState.Suspended, Threading.ThreadState.SuspendRequested, Threading.ThreadState.WaitSleepJoin Or Threading.ThreadState.SuspendRequested
                sSlot.bStop = False
                tThread.Resume()
                sender.text = "정지"
            ' A running slot waits (WaitSleepJoin) while this thread sets its label. Stopping sets the
            ' slot's flag, and the slot suspends itself once its label is set: a suspend from here
            ' could catch it inside a label change and freeze the form.
            Case Threading.ThreadState.Running, Threading.ThreadState.WaitSleepJoin
                sSlot.bStop = True
                sender.text = "누르세요"
        End Select
    End Sub

    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' The slot threads run forever: end them, running, stopped or never started.
        MyThread1.Abort()
        MyThread2.Abort()
        MyThread3.Abort()
    End Sub

End Class

Friend Class Slot
    Dim currentControl As New System.Windows.Forms.Control
    Public nSync As Form1
    Dim nCount As Integer
    ' 정지 sets this: Run suspends its own thread once the label shows its count. Resuming clears it.
    Public bStop As Boolean

    Public Sub SetControl(ByVal tempControl As System.Windows.Forms.Control)
        currentControl = tempControl
    End Sub

    Function SetSync() As Integer
        SyncLock nSync
            ' Once the counter passes 10000 this call resets it to 0 instead of stepping, so the
            ' largest value shown is 10010 (10000 plus 10), and 10005 becomes 0.
            If nSync.i > 10000 Then
                nSync.i = 0
            Else
                ' The step depends on the label's Name, so a control with any other name leaves
                ' the counter unchanged.
                Select Case currentControl.Name
                    Case "lblSlot1"
                        nSync.i += 1
                    Case "lblSlot2"
                        nSync.i += 5
                    Case "lblSlot3"
                        nSync.i += 10
                End Select
            End If
            Return nSync.i
        End SyncLock

    End Function

    Sub Run()
        Do
            ' SetSync takes this same lock again, which Monitor allows on the same thread. The label
            ' is set outside the lock, on the form's thread, where this thread waits (WaitSleepJoin):
            ' the form's Dispose takes the same lock.
            SyncLock nSync
                nCount = SetSync()
            End SyncLock
            currentControl.Invoke(New MethodInvoker(AddressOf ShowCount))
            If bStop Then Threading.Thread.CurrentThread.Suspend()
        Loop
    End Sub

    Sub ShowCount()
        currentControl.Text = nCount
    End Sub
End Class
