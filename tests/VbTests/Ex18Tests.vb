Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading
Imports ex18

' Three players over port 9000 on 127.0.0.1: forms for the side under test, bare CMySckClient or
' CMySckServer objects for the other players.
Public Class Ex18Tests
    Implements IDisposable

    ' What a test started; Dispose frees it after every test.
    Private ReadOnly used As New List(Of Object)

    ' Mono's web service client (007's tests) puts a web configuration in place of this process's
    ' config file, where the 클라 button reads ServerIP; it is put back for these tests.
    Private Shared ReadOnly config As FieldInfo = GetType(Configuration.ConfigurationManager).GetField("configSystem", BindingFlags.Static Or BindingFlags.NonPublic)
    Private ReadOnly oldConfig As Object = config.GetValue(Nothing), oldCheck As Boolean = Control.CheckForIllegalCrossThreadCalls

    ' Work on a form from another thread throws, as it crashes Mono's Windows Forms in a real run.
    Public Sub New()
        Control.CheckForIllegalCrossThreadCalls = True
        config.SetValue(Nothing, Activator.CreateInstance(config.DeclaringType.Assembly.GetType("System.Configuration.ClientConfigurationSystem"), True))
    End Sub

    Private Shared Sub WaitFor(ByVal done As Func(Of Boolean))
        Dim deadline As Date = Now.AddSeconds(10)
        Do Until done() OrElse Now > deadline
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    Private Shared Function Find(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    Private Function Started(ByVal button As String) As Form1
        Dim form As New Form1()
        used.Add(form)
        form.Show()
        Find(Of Button)(form, button).PerformClick()
        Return form
    End Function

    ' A player that joins the server; its player number is taken off its queue.
    Private Function Peer() As CMySckClient
        Dim p As New CMySckClient("127.0.0.1", CMySckClient.iServerPort)
        used.Add(p)
        WaitFor(Function() p.qque.Count > 0)
        p.qque.Dequeue()
        Return p
    End Function

    ' Ends the threads, then closes the sockets (those not on port 9000 first) of what the test
    ' started and of the socket objects they hold, so that port 9000 is free for the next test.
    Public Sub Dispose() Implements IDisposable.Dispose
        Dim threads As New List(Of Thread), sockets As New List(Of Socket), todo As New Queue(Of Object)(used)
        Do While todo.Count > 0
            Dim o As Object = todo.Dequeue()
            For Each f As FieldInfo In o.GetType().GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
                Dim v As Object = f.GetValue(o)
                If TypeOf v Is Thread Then threads.Add(v)
                If TypeOf v Is Socket Then sockets.Add(v)
                If TypeOf v Is CMySckClient OrElse TypeOf v Is CMySckServer Then todo.Enqueue(v)
                If f.Name = "cllSocket" Then
                    For Each c As Object In CType(v, Collection)
                        todo.Enqueue(c)
                    Next
                End If
            Next
        Loop
        For Each t As Thread In threads
            t.Abort()
            t.Join(2000)
        Next
        For Each s As Socket In sockets.OrderBy(Function(k) CType(k.LocalEndPoint, Net.IPEndPoint).Port = CMySckServer.iServerPort)
            s.Close()
        Next
        For Each f As Form In used.OfType(Of Form)()
            f.Close()
        Next
        Control.CheckForIllegalCrossThreadCalls = oldCheck
        config.SetValue(Nothing, oldConfig)
    End Sub

    <Fact>
    Public Sub ServerThenTwoClientsShowPlayerNumbersOneAndTwo()
        Form1.sGame = New GAME()
        Dim server As Form1 = Started("btnServerStart")
        Dim client1 As Form1 = Started("btnClientStart")
        WaitFor(Function() client1.txtmsg.Text <> "")
        ' Each copy of the program has its own sGame; in this one process client1's game setup
        ' also set the server's count back, so it is put back as the server left it.
        Form1.sGame.iCurUser = 1
        Dim client2 As Form1 = Started("btnClientStart")
        WaitFor(Function() client2.txtmsg.Text <> "")
        Assert.Equal("1", client1.txtmsg.Text)
        Assert.Equal("2", client2.txtmsg.Text)
    End Sub

    <Fact>
    Public Sub PlayersWhoJoinAfterTheServerStartsTheGameAreNumberedOneAndTwo()
        Form1.sGame = New GAME()
        Dim server As Form1 = Started("btnServerStart")
        Find(Of Button)(server, "btnstart").PerformClick()
        For Each n As String In {"1", "2"}
            Dim p As New CMySckClient("127.0.0.1", CMySckClient.iServerPort)
            used.Add(p)
            WaitFor(Function() p.qque.Count > 0)
            Assert.Equal(n, p.qque.Dequeue())
        Next
    End Sub

    ' A player who leaves closes the connection: the server's thread that received from it ends.
    <Fact>
    Public Sub TheReceivingThreadEndsWhenItsPlayerLeaves()
        Form1.sGame = New GAME()
        Dim server As New CMySckServer()
        used.Add(server)
        Using leaving As New TcpClient("127.0.0.1", CMySckClient.iServerPort)
            leaving.GetStream().Read(New Byte(9) {}, 0, 10)
        End Using
        WaitFor(Function() server.cllSocket.Count > 0)
        Dim recv As Thread = CType(GetType(CMySckClient).GetField("RecvThread", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(server.cllSocket(1)), Thread)
        Assert.True(recv.Join(5000))
    End Sub

    ' The server rolls, then each joined player rolls through the socket; every roll is sent to
    ' all players and the turn goes 0, 1, 2, 0.
    <Fact>
    Public Sub ServerRollsThenEachPlayerInTurnAndEveryRollIsSentToAll()
        Form1.sGame = New GAME()
        Dim server As Form1 = Started("btnServerStart")
        Dim p1 As CMySckClient = Peer(), p2 As CMySckClient = Peer()
        Find(Of Button)(server, "btnstart").PerformClick()
        Dim rundie As Button = Find(Of Button)(server, "btnrundie")
        Dim die As TextBox = Find(Of TextBox)(server, "txtdie")
        Dim top As Integer = server.sMablec(1).objcharacter.Top
        MessageBoxes.Shown(AddressOf rundie.PerformClick)
        WaitFor(Function() p1.qque.Count > 0 AndAlso p2.qque.Count > 0)
        Assert.Equal({die.Text, die.Text}, {p1.qque.Dequeue(), p2.qque.Dequeue()})
        Assert.False(rundie.Enabled)
        For Each p In {p1, p2}
            p.Send(3)
            WaitFor(Function() p1.qque.Count > 0 AndAlso p2.qque.Count > 0)
            Assert.Equal({"3", "3"}, {p1.qque.Dequeue(), p2.qque.Dequeue()})
            Assert.Equal("3", die.Text)
        Next
        Assert.Equal({3, 3}, {server.sMablec(1).iPosition, server.sMablec(2).iPosition})
        Assert.Equal(top - 3 * Form1.MOVEC, server.sMablec(1).objcharacter.Top)
        Assert.Equal("0", server.txtmsg.Text)
        Assert.True(rundie.Enabled)
    End Sub

    ' A client moves player 0 by the server's roll, then rolls itself and sends its roll to the server.
    <Fact>
    Public Sub ClientMovesTheServersRollThenSendsItsOwn()
        Form1.sGame = New GAME()
        Dim server As New CMySckServer()
        used.Add(server)
        Dim client As Form1 = Started("btnClientStart")
        WaitFor(Function() client.txtmsg.Text <> "")
        Dim rundie As Button = Find(Of Button)(client, "btnrundie")
        Dim top As Integer = client.sMablec(0).objcharacter.Top
        server.Send(4)
        WaitFor(Function() rundie.Enabled)
        Assert.Equal("4", Find(Of TextBox)(client, "txtdie").Text)
        Assert.Equal(top - 4 * Form1.MOVEC, client.sMablec(0).objcharacter.Top)
        rundie.PerformClick()
        Dim joined As CMySckClient = server.cllSocket(1)
        WaitFor(Function() joined.qque.Count > 0)
        Assert.InRange(CInt(joined.qque.Dequeue()), 1, 6)
    End Sub

    <Fact>
    Public Sub EnterSendsTheTextAndEmptiesTheBox()
        Form1.sGame = New GAME()
        Dim server As Form1 = Started("btnServerStart")
        Dim p1 As CMySckClient = Peer()
        Dim client As Form1 = Started("btnClientStart")
        WaitFor(Function() client.txtmsg.Text <> "")
        server.txtmsg.Text = "hello"
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(server.txtmsg, {New KeyPressEventArgs(ChrW(13))})
        WaitFor(Function() p1.qque.Count > 0)
        Assert.Equal("hello", p1.qque.Dequeue())
        Assert.Equal("", server.txtmsg.Text)
        ' Text that isn't a roll moves no piece: the server passes it on and the players skip it.
        p1.Send("hi")
        WaitFor(Function() p1.qque.Count > 0)
        Assert.Equal("hi", p1.qque.Dequeue())
        Thread.Sleep(300)
        Assert.Equal({"", ""}, {Find(Of TextBox)(server, "txtdie").Text, Find(Of TextBox)(client, "txtdie").Text})
    End Sub

    ' Player 1 stands on a square and rolls; returns the message boxes and the square it ends on.
    Private Function Move(ByVal server As Form1, ByVal p1 As CMySckClient, ByVal from As Integer, ByVal roll As Integer) As List(Of String)
        server.sMablec(1).iPosition = from
        server.sMablec(1).iWillPosition = from
        Form1.sGame.iOrder = 1
        Dim texts = MessageBoxes.Shown(Sub()
                                           p1.Send(roll)
                                           WaitFor(Function() p1.qque.Count > 0)
                                       End Sub)
        p1.qque.Dequeue()
        texts.Add(server.sMablec(1).iPosition)
        Return texts
    End Function

    <Fact>
    Public Sub SquaresSendPiecesBackForwardOrToTheStartAndSquare24Wins()
        Form1.sGame = New GAME()
        Dim server As Form1 = Started("btnServerStart")
        Dim p1 As CMySckClient = Peer()
        Dim start As Button = Find(Of Button)(server, "btnstart")
        start.PerformClick()
        server.sMablec(0).iPosition = 23
        server.sMablec(0).iWillPosition = 23
        Assert.Equal({"니가 이겼다"}, MessageBoxes.Shown(AddressOf Find(Of Button)(server, "btnrundie").PerformClick))
        WaitFor(Function() p1.qque.Count > 0)
        p1.qque.Dequeue()
        start.PerformClick()
        ' In the new game the server's player rolls again.
        MessageBoxes.Shown(AddressOf Find(Of Button)(server, "btnrundie").PerformClick)
        WaitFor(Function() p1.qque.Count > 0)
        Assert.InRange(CInt(p1.qque.Dequeue()), 1, 6)
        Assert.Equal({"뒤로 간다", "3"}, Move(server, p1, 0, 5))
        Assert.Equal({"앞으로 간다", "16"}, Move(server, p1, 10, 4))
        Assert.Equal({"앞으로 간다", "출발지로 간다", "0"}, Move(server, p1, 3, 6))
        Assert.Equal(New Drawing.Point(Form1.PICCHARACTER1_X + Form1.PICGAPX, Form1.PICCHARACTER1_Y), server.sMablec(1).objcharacter.Location)
        Assert.Equal({"방울이가 이겼다", "0"}, Move(server, p1, 20, 6))
        Assert.True(start.Enabled)
    End Sub

End Class
