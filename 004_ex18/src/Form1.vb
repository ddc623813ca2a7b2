' Runs a three-player board game over TCP, where one window hosts with CMySckServer and the others
' join with CMySckClient, and each die roll travels as plain ASCII digits. A window may roll only
' when the turn counter sGame.iOrder equals its own number sGame.iMe. The host rolls, moves its
' board and broadcasts the roll. A joining window sends its roll to the host, which moves and
' relays it to every client, so each board replays the same move. A move queues each square to
' step through, animates one square per dequeue, then applies that square's effect from iBoard,
' repeating until nothing more is queued.
Imports System.Threading
Imports System.Net.Sockets
Imports System.Text
''' <summary>
''' Match state held in the Shared field sGame: whether a game runs, this window's player number (-1
''' after a game ends), whose turn it is (0 to 2), and how many numbers the host has handed out.
''' </summary>
Public Structure GAME
    Dim bIsGaming As Boolean
    Dim iMe As Integer
    Dim iOrder As Integer
    Dim iCurUser As Integer
End Structure

''' <summary>
''' One piece: its name, the square it stands on (0 to 24), the square its queued steps lead to, its
''' picture, and the direction Calcharacter uses to move that picture.
''' </summary>
Public Structure MABLEC
    Dim strName As String
    Dim iPosition As Integer
    Dim iWillPosition As Integer
    Dim objcharacter As PictureBox
    Dim bIsFront As Boolean
End Structure
Partial Public Class Form1

    Public Const BOARDEND As Integer = 100 ''보드판 끝의 위치
    Public Const BOARDBACK1 As Integer = -1 ''뒤로 다시 돌아간다
    Public Const BOARDBACK2 As Integer = -2
    Public Const BOARDBACK3 As Integer = -3
    Public Const BOARDFRONT1 As Integer = 1 ''앞으로 나간다
    Public Const BOARDFRONT2 As Integer = 2
    Public Const BOARDFRONT3 As Integer = 3
    Public Const BOARDGOTOSTART As Integer = -100 ''처음 위치로 간다

    ''' <summary>
    ''' Pixels a picture moves for one square.
    ''' </summary>
    Public Const MOVEC As Integer = 75 ''움직이는 폭

    Public Const PICCHARACTER1_X As Integer = 627 ''케릭터1의 처음 위치
    Public Const PICCHARACTER1_Y As Integer = 472
    ''' <summary>
    ''' Used both as the pixel gap between the three starting slots (627, 651, 675) and as the last
    ''' square index, 24, at which moves are clamped.
    ''' </summary>
    Public Const PICGAPX As Integer = 24 ''다음 케릭터 위치로 가기위해 필요한 것

    ''' <summary>
    ''' Shared so that CMySckServer.DoListen can read and raise iCurUser through Form1.sGame.
    ''' </summary>
    Public Shared sGame As GAME
    Public sMablec(3) As MABLEC
    ''' <summary>
    ''' Effect of landing on each square 0 to 24: a signed step count, BOARDGOTOSTART on squares 12
    ''' and 21, BOARDEND on square 24, and 0 for no effect.
    ''' </summary>
    Dim iBoard() As Integer = New Integer() {0, 0, BOARDBACK1, 0, 0, BOARDBACK2, 0, 0, 0, BOARDFRONT3, 0, 0, BOARDGOTOSTART, 0, BOARDFRONT2, 0, 0, 0, 0, BOARDFRONT1, 0, BOARDGOTOSTART, 0, BOARDBACK3, BOARDEND}

    Private cllcharacter As New Collection
    ''' <summary>
    ''' Squares still to animate for the piece whose turn it is; the two Move...ActionCharacter
    ''' methods fill it and ActionDie drains it.
    ''' </summary>
    Private qque As New Queue
    Private sckServer As CMySckServer
    Private sckClient As CMySckClient
    Private bIsServer As Boolean
    Private ActionThread As System.Threading.Thread

    <System.Diagnostics.DebuggerStepThrough()> Public Sub New()
        MyBase.New()

        'Windows Form 디자이너에 필요합니다.
        InitializeComponent()

    End Sub

    Private Sub Init_Game()
        ' Static locals keep their values across calls, so the pictures are added to cllcharacter,
        ' and iCurUser is reset, only on the first game.
        Static bIsStart As Boolean = True
        ' End_Game sets iMe to -1: a new game gives this player back the number it had.
        Static iPlayer As Integer
        If sGame.iMe = -1 Then sGame.iMe = iPlayer Else iPlayer = sGame.iMe

        If bIsStart = True Then
            ' 처음에만 가르킨다
            sGame.iCurUser = 0
            With cllcharacter
                .Add(piccharacter1)
                .Add(piccharacter2)
                .Add(piccharacter3)
            End With
            bIsStart = False
        End If


        sGame.bIsGaming = True
        sGame.iOrder = 0

        sMablec(0).strName = "종달이"
        sMablec(0).iPosition = 0
        sMablec(0).iWillPosition = 0
        sMablec(0).objcharacter = piccharacter1
        sMablec(0).objcharacter.Left = PICCHARACTER1_X
        sMablec(0).objcharacter.Top = PICCHARACTER1_Y
        sMablec(0).bIsFront = True


        sMablec(1).strName = "방울이"
        sMablec(1).iPosition = 0
        sMablec(1).iWillPosition = 0
        sMablec(1).objcharacter = piccharacter2
        sMablec(1).objcharacter.Left = 651
        sMablec(1).objcharacter.Top = PICCHARACTER1_Y
        sMablec(1).bIsFront = True

        sMablec(2).strName = "쌍방이"
        sMablec(2).iPosition = 0
        sMablec(2).iWillPosition = 0
        sMablec(2).objcharacter = piccharacter3
        sMablec(2).objcharacter.Left = 675
        sMablec(2).objcharacter.Top = PICCHARACTER1_Y
        sMablec(2).bIsFront = True

        btnstart.Enabled = False
    End Sub

    ''' <summary>
    ''' Clears the match after a win. An iMe of -1 keeps the roll button off and tells the next
    ''' Init_Game to restore the saved number; Init_Game also moves the pictures back.
    ''' </summary>
    Private Sub End_Game()
        sGame.iMe = -1
        sGame.bIsGaming = False
        sGame.iOrder = -1

        sMablec(0).strName = ""
        sMablec(0).iPosition = 0
        sMablec(0).iWillPosition = 0

        sMablec(0).bIsFront = True
        sMablec(1).strName = ""
        sMablec(1).iPosition = 0
        sMablec(1).iWillPosition = 0
        sMablec(1).bIsFront = True
        sMablec(2).strName = ""
        sMablec(2).iPosition = 0
        sMablec(2).iWillPosition = 0
        sMablec(2).bIsFront = True

        ' Dropping leftover squares makes ActionDie's loop stop after the winning move.
        qque.Clear()
        btnstart.Enabled = True
        btnrundie.Enabled = False
    End Sub

    Private Function RunDie() As Integer
        Randomize()
        ' Rnd returns a value in [0, 1), so 6*Rnd()+1 lies in [1, 7) and Int yields 1 to 6.
        Dim iDie As Integer = CInt(Int((6 * Rnd()) + 1))
        Return iDie
    End Function
    ' 이동 키에 대해서
    ' 큐에 로직이 위치 값을 엔큐한다.
    ' 맨처음 로직 움직일 케릭터를 결정한다.

    Private Sub MoveFirstActionCharacter(ByVal iCharacter As Integer, ByVal iMove As Integer)
        ' 이동할 위치 값을 계산한다.
        sMablec(iCharacter).iWillPosition += iMove
        ' An overshoot lands on the final square: at 20 a roll of 6 targets 26, clamped to 24,
        ' which queues 21, 22, 23, 24.
        If sMablec(iCharacter).iWillPosition > PICGAPX Then
            sMablec(iCharacter).iWillPosition = PICGAPX
        End If
        Dim i As Integer
        ' 이동할 위치 값에 따른 로직을 생성하여 큐에 저장한다.
        For i = 1 To sMablec(iCharacter).iWillPosition - sMablec(iCharacter).iPosition
            ' Queues every square from the next one up to the target; at square 3 a roll of 4
            ' queues 4, 5, 6, 7.
            qque.Enqueue(sMablec(iCharacter).iPosition + i)
        Next

    End Sub

    ' 이동 키에 대해서
    ' 큐에 로직이 위치 값을 엔큐한다.
    ' 케릭터가 뒤로, 앞으로, 출발지로, 게임을 종료할 것인지를 결정한다.
    Private Sub MoveSecondActionCharacter(ByVal iCharacter As Integer)
        Dim i As Integer
        ' Reads the effect of the square just reached. After a full walk iWillPosition equals
        ' iPosition, so the lookups below read the same square.
        Select Case iBoard(sMablec(iCharacter).iPosition)
            Case Is = BOARDBACK1, BOARDBACK2, BOARDBACK3
                sMablec(iCharacter).bIsFront = False
                ' 뒤에다 위치한것 + 다시 움직일 것
                sMablec(iCharacter).iWillPosition += iBoard(sMablec(iCharacter).iWillPosition)
                For i = 1 To Math.Abs(sMablec(iCharacter).iWillPosition - sMablec(iCharacter).iPosition)
                    qque.Enqueue(sMablec(iCharacter).iPosition - i)
                Next

                MessageBox.Show("뒤로 간다")

            Case Is = BOARDFRONT1, BOARDFRONT2, BOARDFRONT3
                sMablec(iCharacter).bIsFront = True
                ' On square 9 (BOARDFRONT3) the target becomes 12 and squares 10, 11, 12 are
                ' queued; square 12 then sends the piece to start on the next check.
                sMablec(iCharacter).iWillPosition += iBoard(sMablec(iCharacter).iWillPosition)
                For i = 1 To Math.Abs(sMablec(iCharacter).iWillPosition - sMablec(iCharacter).iPosition)
                    qque.Enqueue(sMablec(iCharacter).iPosition + i)
                Next
                MessageBox.Show("앞으로 간다")

            Case Is = BOARDGOTOSTART
                ' Puts the picture back on its own starting slot (627, 651 or 675 for pieces 0 to
                ' 2) and zeroes both positions without queuing steps, so ActionDie's loop ends.
                sMablec(iCharacter).objcharacter.Left = PICCHARACTER1_X + iCharacter * PICGAPX
                sMablec(iCharacter).objcharacter.Top = PICCHARACTER1_Y
                MessageBox.Show("출발지로 간다")
                sMablec(iCharacter).iPosition = 0
                sMablec(iCharacter).iWillPosition = 0
                Thread.Sleep(1000)


            Case Is = BOARDEND
                ' Only the window whose player number matches the winner shows the personal
                ' message; the others name the winning piece.
                If sGame.iMe = iCharacter Then
                    MessageBox.Show("니가 이겼다")
                Else
                    Dim strend As String = sMablec(iCharacter).strName & "가 이겼다"
                    MessageBox.Show(strend)
                End If
                End_Game()
        End Select
    End Sub
    ''' <summary>
    ''' Moves a picture by one square, choosing the direction from the square being left. Forward,
    ''' squares 0-4 go up, 5-11 left, 12-16 down and 17-23 right, tracing the board's loop.
    ''' Backward, the ranges shift by one (up to 5 down, 6-12 right, 13-17 up, 18-24 left), so each
    ''' backward step undoes the forward step into that square.
    ''' </summary>
    Private Sub Calcharacter(ByVal icharacter As Integer, ByVal imove As Integer)
        If sMablec(icharacter).bIsFront = True Then
            If sMablec(icharacter).iPosition >= 0 And sMablec(icharacter).iPosition < 5 Then
                sMablec(icharacter).objcharacter.Top -= MOVEC
            ElseIf sMablec(icharacter).iPosition >= 5 And sMablec(icharacter).iPosition < 12 Then
                sMablec(icharacter).objcharacter.Left -= MOVEC
            ElseIf sMablec(icharacter).iPosition >= 12 And sMablec(icharacter).iPosition < 17 Then
                sMablec(icharacter).objcharacter.Top += MOVEC
            ElseIf sMablec(icharacter).iPosition >= 17 And sMablec(icharacter).iPosition < 24 Then
                sMablec(icharacter).objcharacter.Left += MOVEC
            End If
        Else '뒤로 갈때
            If sMablec(icharacter).iPosition >= 0 And Not (sMablec(icharacter).iPosition > 5) Then
                sMablec(icharacter).objcharacter.Top += MOVEC
            ElseIf sMablec(icharacter).iPosition > 5 And Not (sMablec(icharacter).iPosition > 12) Then
                sMablec(icharacter).objcharacter.Left += MOVEC
            ElseIf sMablec(icharacter).iPosition > 12 And Not (sMablec(icharacter).iPosition > 17) Then
                sMablec(icharacter).objcharacter.Top -= MOVEC
            ElseIf sMablec(icharacter).iPosition > 17 And Not (sMablec(icharacter).iPosition > PICGAPX) Then
                sMablec(icharacter).objcharacter.Left -= MOVEC
            End If
        End If
    End Sub
    Private Sub btnrundie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrundie.Click
        Dim iDie As Integer

        ' Nothing happens unless it is this window's turn. The host moves at once and broadcasts;
        ' a joining window only sends the roll and moves when the host relays it back to
        ' ActRecvClient.
        If sGame.iOrder = sGame.iMe Then
            If bIsServer = True Then
                iDie = ActionDie()
                sckServer.Send(iDie)
            Else
                iDie = RunDie()
                sckClient.Send(iDie)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Host-side turn: rolls, walks the current player's piece, chains board effects, then passes
    ''' the turn; it returns the roll so the click handler can broadcast it.
    ''' </summary>
    Private Function ActionDie() As Integer
        Dim i As Integer
        Dim j As Integer
        Dim iPosition As Integer
        Dim iQqueCount As Integer

        ' 주사위 가져오기
        Dim iMove As Integer = RunDie()
        txtdie.Text = iMove


        MoveFirstActionCharacter(sGame.iOrder, iMove)
        iQqueCount = qque.Count

        For i = 1 To iQqueCount
            iPosition = qque.Dequeue
            Calcharacter(sGame.iOrder, iPosition)
            ' iPosition is updated only after Calcharacter, which must see the square being left.
            sMablec(sGame.iOrder).iPosition = iPosition
            ' Waits 100 ms between squares on the form's thread.
            Thread.Sleep(100)
        Next


        MoveSecondActionCharacter(sGame.iOrder)

        ' 앞으로 뒤로 가게 됬을때
        Do Until qque.Count = 0
            iQqueCount = qque.Count
            If iQqueCount <> 0 Then
                ' 이동
                For j = 1 To iQqueCount
                    iPosition = qque.Dequeue
                    Calcharacter(sGame.iOrder, iPosition)

                    sMablec(sGame.iOrder).iPosition = iPosition
                    Thread.Sleep(100)
                Next

                ' Direction returns to forward after a backward walk, so the next roll moves
                ' normally.
                sMablec(sGame.iOrder).bIsFront = True
            End If

            MoveSecondActionCharacter(sGame.iOrder)
        Loop

        ' Turns rotate 0, 1, 2. After a win End_Game has set iOrder to -1, so this gives 0, and
        ' with iMe at -1 the roll button ends disabled.
        sGame.iOrder += 1
        If sGame.iOrder > 2 Then
            sGame.iOrder = 0
        End If

        If sGame.iOrder = sGame.iMe Then
            btnrundie.Enabled = True
        Else
            btnrundie.Enabled = False
        End If
        Return iMove
    End Function

    ' Receiving threads move the pieces on the form's thread through this delegate.
    Private Delegate Sub ActionDieHandler(ByVal iMove As Integer)

    ''' <summary>
    ''' Same move as the host's ActionDie but with a roll received over the network, so every board
    ''' applies rolls in the same order.
    ''' </summary>
    Private Sub ActionDie(ByVal iMove As Integer)
        Dim i As Integer
        Dim j As Integer
        Dim iPosition As Integer
        Dim iQqueCount As Integer

        ' 주사위 가져오기
        txtdie.Text = iMove


        MoveFirstActionCharacter(sGame.iOrder, iMove)
        iQqueCount = qque.Count

        For i = 1 To iQqueCount
            iPosition = qque.Dequeue
            Calcharacter(sGame.iOrder, iPosition)
            sMablec(sGame.iOrder).iPosition = iPosition
            Thread.Sleep(100)
        Next


        MoveSecondActionCharacter(sGame.iOrder)

        ' 앞으로 뒤로 가게 됬을때
        Do Until qque.Count = 0
            iQqueCount = qque.Count
            If iQqueCount <> 0 Then
                ' 이동
                For j = 1 To iQqueCount
                    iPosition = qque.Dequeue
                    Calcharacter(sGame.iOrder, iPosition)

                    sMablec(sGame.iOrder).iPosition = iPosition
                    Thread.Sleep(100)
                Next

                sMablec(sGame.iOrder).bIsFront = True
            End If

            MoveSecondActionCharacter(sGame.iOrder)
        Loop

        sGame.iOrder += 1
        If sGame.iOrder > 2 Then
            sGame.iOrder = 0
        End If

        ' Shows whose turn comes next.
        txtmsg.Text = sGame.iOrder
        If sGame.iOrder = sGame.iMe Then
            btnrundie.Enabled = True
        Else
            btnrundie.Enabled = False
        End If
    End Sub
    Private Sub btnstart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnstart.Click
        Init_Game()


        btnrundie.Enabled = True
    End Sub
    ''' <summary>
    ''' Host polling loop: every 100 ms it scans each connected client's queue, plays any text that
    ''' parses as an integer (a typed chat line included), and relays the text to all clients.
    ''' </summary>
    Private Sub ActRecvServer()


        Dim sckRecv As CMySckClient
        Dim strbuff As String


        Do
            For Each sckRecv In sckServer.cllSocket
                If sckRecv.qque.Count <> 0 Then
                    ' 크라이언트 한테서 받은 메세지굴림 주사위로 껀수를 디큐
                    strbuff = sckRecv.qque.Dequeue
                    ' Only a roll (a whole number) moves a piece; other text is passed on as it is.
                    Dim iMove As Integer
                    ' Invoke waits until the move finishes on the form's thread, so the relay
                    ' below goes out after the host's board has moved.
                    If Integer.TryParse(strbuff, iMove) Then Invoke(New ActionDieHandler(AddressOf ActionDie), New Object() {iMove})
                    ' 서버는 받은 주사위로 액션
                    ' 주사위를 다시 자기 자신을 포함한 클라이언트 한테 보냄
                    sckServer.Send(strbuff)
                    strbuff = ""
                End If
            Next

            Thread.Sleep(100)
        Loop

    End Sub

    ''' <summary>
    ''' Client polling loop: the first message from the host becomes this window's player number;
    ''' later messages are played only if they parse as integers, and other text is dropped.
    ''' </summary>
    Private Sub ActRecvClient()
        Static bIsFirst As Boolean = True
        Do
            ' 자신의 번호 받기전 부터 받는케
            If sckClient.qque.Count <> 0 Then
                If bIsFirst = True Then
                    ' The queued text converts implicitly to an Integer player number; ShowMe then
                    ' sets up the board on the form's thread.
                    sGame.iMe = sckClient.qque.Dequeue
                    Invoke(New MethodInvoker(AddressOf ShowMe))
                    bIsFirst = False
                Else
                    Dim strbuff As String = sckClient.qque.Dequeue
                    Dim iMove As Integer
                    If Integer.TryParse(strbuff, iMove) Then
                        Invoke(New ActionDieHandler(AddressOf ActionDie), New Object() {iMove})
                    End If
                    strbuff = ""

                End If
                ' 큐에 저장된 유져번호가  나의 번호가 된다
            End If
            Thread.Sleep(100)
        Loop
    End Sub

    ' Shows the player's number that the server handed out and sets up the board.
    Private Sub ShowMe()
        txtmsg.Text = sGame.iMe
        Init_Game()
    End Sub

    Private Sub btnServerStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnServerStart.Click
        ' Creating CMySckServer binds port 9000 and starts accepting players. This window keeps
        ' the default player number 0, since nothing here assigns sGame.iMe.
        sckServer = New CMySckServer
        sckServer.SetParentForm(Me)
        bIsServer = True
        ActionThread = New Thread(AddressOf ActRecvServer)
        ActionThread.IsBackground = True
        ActionThread.Start()
    End Sub

    Private Sub btnClientStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClientStart.Click
        ' Connects at once to the address in the ServerIP application setting, on port 9000.
        sckClient = New CMySckClient(System.Configuration.ConfigurationManager.AppSettings("ServerIP"), CMySckClient.iServerPort)
        sckClient.SetForm(Me)
        ActionThread = New Thread(AddressOf ActRecvClient)
        ActionThread.IsBackground = True
        ActionThread.Start()
    End Sub

    ''' <summary>
    ''' Enter sends the typed line: the host broadcasts it, and a client sends it to the host, which
    ''' relays it.
    ''' </summary>
    Private Sub txtmsg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmsg.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            If bIsServer = True Then
                sckServer.Send(txtmsg.Text)
            Else
                sckClient.Send(txtmsg.Text)
            End If
            txtmsg.Text = ""
        End If
    End Sub
End Class

''' <summary>
''' Wraps one TCP socket: a background thread receives text into the synchronized qque, and Send
''' writes ASCII text. The host keeps one per accepted player; a joining window keeps one for its
''' link to the host.
''' </summary>
Public Class CMySckClient

    Public Const iServerPort As Integer = 9000

    Private sckClient As Socket
    Private RecvThread As Thread

    Private objParent As CMySckServer
    Private objForm As Form1

    Private bIsConnect As Boolean ' 접속시 메세지 수신한후는 다시 리턴하지말라

    Public qque As Queue            ' Recv로 수신한 것을 반환하는 큐

    Public Sub New(ByVal sckSocket As Socket)
        sckClient = sckSocket
        ' Synchronized because Recv's thread enqueues while the form's polling thread dequeues.
        qque = Queue.Synchronized(New Queue)
        RecvThread = New Thread(AddressOf Recv)
        RecvThread.IsBackground = True
        RecvThread.Start()
    End Sub

    Public Sub New(ByVal strIP As String, ByVal iPort As Integer)
        Me.New(New TcpClient(strIP, iPort).Client)
    End Sub

    Public Sub Recv()
        Dim barrBuff(1024) As Byte
        Dim strBuff As String

        Do
            ' Each Receive result, up to 1024 bytes, is treated as one whole message.
            Dim iLen As Integer = sckClient.Receive(barrBuff, 1024, SocketFlags.None)
            ' 0 bytes: the connection is closed, and nothing more will come.
            If iLen = 0 Then Exit Do

            ' 수신메세지를 스트링 변환
            strBuff = New String(System.Text.Encoding.ASCII.GetChars(barrBuff, 0, iLen))

            ' 바이트 배열을 클리어 한다.
            Array.Clear(barrBuff, 0, 1024)

            ' Both branches enqueue, so any non-empty message is queued whatever bIsConnect holds.
            If bIsConnect = False And strBuff <> "" Then
                ' 클라이언트가 서버에 접속하였을때 수행
                qque.Enqueue(strBuff)
            ElseIf bIsConnect = True And strBuff <> "" Then
                ' 일반적인 경우 쓰레드에서 수행
                qque.Enqueue(strBuff)
            End If
        Loop
    End Sub
    Public Sub Send(ByVal strsend As String)
        Dim barrBuff() As Byte
        '문자열을 바이트배열로 변환
        barrBuff = System.Text.Encoding.ASCII.GetBytes(strsend)
        '소켓을 통해서 메세지 전송
        sckClient.Send(barrBuff, strsend.Length, SocketFlags.None)
    End Sub
    Public Sub Close()
        '소켓종료
        sckClient.Shutdown(SocketShutdown.Both)
        sckClient.Close()
    End Sub
    Public Sub SetParent(ByRef ObjectParent As Object)
        objParent = ObjectParent
    End Sub
    Public Sub SetForm(ByRef ObjectForm As Object)
        objForm = ObjectForm
    End Sub
End Class

''' <summary>
''' Accepts players on port 9000 on a background thread, numbers them, and keeps their CMySckClient
''' wrappers in cllSocket for ActRecvServer to poll and for Send to broadcast to.
''' </summary>
Public Class CMySckServer

    Public Const iServerPort As Integer = 9000
    Public Const strServerIP As String = "192.168.1.30"

    '두개의 소켓클래스가 필요하다.
    Dim sckAccept As New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
    Dim ListenThread As Thread
    Private ParentForm As Form1
    Private bThread As Boolean
    Public cllSocket As New Collection                     'cllSocket 선언

    Public Sub New()
        sckAccept.Bind(New System.Net.IPEndPoint(System.Net.IPAddress.Any, iServerPort))
        sckAccept.Listen(5)
        ListenThread = New Thread(AddressOf DoListen)
        ListenThread.IsBackground = True
        ListenThread.Start()
    End Sub

    Public Sub SetParentForm(ByRef pf As Object)
        ParentForm = pf
    End Sub

    Public Sub SetThreadStop()
        ' DoListen checks this only after Accept returns, so the loop ends once the next
        ' connection arrives.
        bThread = False
    End Sub

    Public Sub DoListen()
        Dim sckServer As Socket
        Dim objClient As CMySckClient

        bThread = True
        Do While bThread = True
            sckServer = sckAccept.Accept
            objClient = New CMySckClient(sckServer)
            objClient.SetForm(ParentForm)

            ' While fewer than 3 numbers have gone out, the player gets the incremented count (1,
            ' 2, then 3), sent as text. Later players get no number but are still added and
            ' receive broadcasts.
            If Form1.sGame.iCurUser < 3 Then
                Form1.sGame.iCurUser += 1
                objClient.Send(Form1.sGame.iCurUser)
            End If

            cllSocket.Add(objClient)

        Loop

    End Sub

    ''' <summary>
    ''' Sends the same text to every accepted player, including the one it came from.
    ''' </summary>
    Public Sub Send(ByVal strSend As String)
        Dim objClient As CMySckClient

        ' 반복자 객체를 반환하는 GetEnumerator 함수 사용을 위해 For Each 문 사용
        For Each objClient In cllSocket
            objClient.Send(strSend)
        Next

    End Sub

    ''' <summary>
    ''' Shared by all instances; Enqueue appends to it.
    ''' </summary>
    Public Shared qque As New Queue
    Public Sub Enqueue(ByVal strBuff)
        qque.Enqueue(strBuff)
    End Sub

End Class
