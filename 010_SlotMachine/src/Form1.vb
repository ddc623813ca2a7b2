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
        ThreadProcess(MyThread1, sender)
        ThreadProcess(MyThread2, sender)
        ThreadProcess(MyThread3, sender)
    End Sub

    Private Sub ThreadProcess(ByVal tThread As Threading.Thread, ByVal sender As Object)
        Select Case tThread.ThreadState
            Case Threading.ThreadState.Unstarted
                tThread.Start()
                sender.text = "정지"
            ' ThreadState is a flag set, and Select Case matches only these exact values, so any
            ' other combination does nothing on click.
            Case Threading.ThreadState.Suspended, Threading.ThreadState.SuspendRequested, Threading.ThreadState.WaitSleepJoin Or Threading.ThreadState.SuspendRequested
                tThread.[Resume]()
                sender.text = "정지"
            Case Threading.ThreadState.Running, Threading.ThreadState.WaitSleepJoin
                tThread.Suspend()
                sender.text = "누르세요"
        End Select
    End Sub

End Class

Friend Class Slot
    Dim currentControl As New System.Windows.Forms.Control
    Public nSync As Form1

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
            ' is set on the form's thread, where this thread waits (WaitSleepJoin).
            SyncLock nSync
                Dim n As Integer = SetSync()
                currentControl.Invoke(Sub() currentControl.Text = n)
            End SyncLock
        Loop
    End Sub
End Class
