Imports System.Collections.Specialized
Imports System.Net
Imports System.Text.RegularExpressions

' Drives 007's mobile site and the service stand-in over HTTP on 127.0.0.1:80 (stubs/start.sh).
Public Class MwWinProcTests

    ''' <summary>
    ''' Every page name given to Get or Post is appended to this base.
    ''' </summary>
    Private Const Site As String = "http://127.0.0.1/mwWinProc/"

    Private Shared Function [Get](ByVal page As String) As String
        ' A new WebClient for each call shares no cookies or state between requests.
        Return New WebClient().DownloadString(Site & page)
    End Function

    ' Posts the page's form as a browser does: its hidden fields, the text box and the pressed command.
    Private Shared Function Post(ByVal page As String, ByVal command As String, Optional ByVal index As String = Nothing) As String
        Dim form As New NameValueCollection
        ' Hidden fields such as view state come from a fresh GET of the same page.
        For Each m As Match In Regex.Matches([Get](page), "type=""hidden"" name=""(\w+)"" id=""\w+"" value=""([^""]*)""")
            form.Add(m.Groups(1).Value, m.Groups(2).Value)
        Next
        ' Only the pages that take an index get TextBox1.
        If index IsNot Nothing Then form.Add("TextBox1", index)
        ' Posting the command's name tells the page which command was pressed.
        form.Add(command, command)
        Return Text.Encoding.UTF8.GetString(New WebClient().UploadValues(Site & page, form))
    End Function

    Private Shared Function Span(ByVal html As String, ByVal id As String) As String
        ' A missing span gives "", because a failed match's group value is empty.
        Return Regex.Match(html, "<span id=""" & id & """>([^<]*)</span>").Groups(1).Value
    End Function

    <Fact>
    Public Sub StartPageLinksToTheThreePages()
        Dim html = [Get]("MobileWebForm1.aspx")
        For Each page In {"ProcessCount.aspx", "ViewProcess.aspx", "StopProcess.aspx"}
            Assert.Contains("href=""" & page & """", html)
        Next
    End Sub

    <Fact>
    Public Sub ProcessCountShowsTheNumberOfServices()
        ' The page's count must equal the count the proxy returns directly.
        Assert.Equal(CStr(New mwWinProc.localhost.ProcessService().ProcessCount()), Span(Post("ProcessCount.aspx", "cmdResult"), "lblResult"))
    End Sub

    <Fact>
    Public Sub ViewProcessShowsNameAndStatusAndNoCrashOutsideTheTable()
        Dim proxy As New mwWinProc.localhost.ProcessService
        Dim service = proxy.ViewProcess(0)
        Dim html = Post("ViewProcess.aspx", "Command1", "0")
        Assert.Equal(service.ServiceName, Span(html, "Label1"))
        Assert.Equal(service.ServiceStatus, Span(html, "Label2"))
        ' ProcessCount is one past the last index, "1.5" is not whole and 2147483648 exceeds
        ' Integer.MaxValue; each must show "No such service" and an empty status.
        For Each index In {CStr(proxy.ProcessCount()), "1.5", "2147483648"}
            html = Post("ViewProcess.aspx", "Command1", index)
            Assert.Equal("No such service", Span(html, "Label1"))
            Assert.Equal("", Span(html, "Label2"))
        Next
    End Sub

    <Fact>
    Public Sub StopProcessStopsTheServiceOnceThenViewShowsItStopped()
        Dim proxy As New mwWinProc.localhost.ProcessService
        ' Starting service 2 first makes the test independent of its earlier state.
        proxy.StartProcess(2)
        ' Only a whole Integer is an index: 1.5 stops nothing, so service 2 is still running below.
        For Each index In {"1.5", "2147483648"}
            Assert.Equal("Service not stopped", Span(Post("StopProcess.aspx", "Command1", index), "Label1"))
        Next
        Assert.Equal("Service stopped", Span(Post("StopProcess.aspx", "Command1", "2"), "Label1"))
        Assert.Equal("Stopped", Span(Post("ViewProcess.aspx", "Command1", "2"), "Label2"))
        ' Stopping a service that is already stopped reports failure.
        Assert.Equal("Service not stopped", Span(Post("StopProcess.aspx", "Command1", "2"), "Label1"))
        ' Service 2 is started again for later tests.
        proxy.StartProcess(2)
    End Sub

    <Fact>
    Public Sub ProxyStartsAStoppedServiceOnly()
        Dim proxy As New mwWinProc.localhost.ProcessService
        ' Stopping service 3 first lets the following start succeed exactly once.
        proxy.StopProcess(3)
        Assert.True(proxy.StartProcess(3))
        Assert.Equal("Running", proxy.ViewProcess(3).ServiceStatus)
        Assert.False(proxy.StartProcess(3))
        ' An index equal to the count is out of range, so nothing starts; a negative index gives
        ' no service at all.
        Assert.False(proxy.StartProcess(proxy.ProcessCount()))
        Assert.Null(proxy.ViewProcess(-1))
    End Sub

End Class
