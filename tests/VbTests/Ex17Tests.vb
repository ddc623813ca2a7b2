Imports System.Net
Imports System.Text.RegularExpressions
Imports System.Linq

' Drives 003's bulletin board over HTTP on 127.0.0.1:80 (stubs/start.sh: web host and SQL Server stand-in).
Public Class Ex17Tests

    ''' <summary>
    ''' Every page name handed to Send is appended to this base, so all pages are addressed directly
    ''' under ex17/.
    ''' </summary>
    Private Const Site As String = "http://127.0.0.1/ex17/"
    ''' <summary>
    ''' Appended to every subject a test writes, so Row and the list assertions find only this
    ''' instance's posts and not rows left by earlier runs; xUnit builds a new instance for each
    ''' test, so each test gets its own tag.
    ''' </summary>
    Private ReadOnly Tag As String = Now.Ticks.ToString()

    ' GET, or POST of a url-encoded form; a redirect comes back as "-> page".
    Private Shared Function Send(ByVal page As String, Optional ByVal body As String = Nothing) As String
        Dim req = CType(WebRequest.Create(Site & page), HttpWebRequest)
        ' Redirects are not followed, so a 302 comes back as itself and Send can report its target
        ' instead of the next page's HTML.
        req.AllowAutoRedirect = False
        If body IsNot Nothing Then
            req.Method = "POST"
            req.ContentType = "application/x-www-form-urlencoded"
            Dim bytes = Text.Encoding.UTF8.GetBytes(body)
            req.GetRequestStream().Write(bytes, 0, bytes.Length)
        End If
        Using res = CType(req.GetResponse(), HttpWebResponse)
            ' Only the last path segment of Location is kept, query included: a Location ending in
            ' "/ex17/reply.aspx?uid=7" gives "-> reply.aspx?uid=7". Only 302 counts as a redirect
            ' here; any other success status is read as a body.
            If res.StatusCode = HttpStatusCode.Found Then Return "-> " & res.Headers("Location").Substring(res.Headers("Location").LastIndexOf("/"c) + 1)
            Return New IO.StreamReader(res.GetResponseStream()).ReadToEnd()
        End Using
    End Function

    ' Opens the page, fills its form as a user ("name=value") and clicks the image button: the browser
    ' posts every input and textarea of the form (line breaks as CR LF) and button.x/button.y.
    Private Shared Function Click(ByVal page As String, ByVal button As String, ParamArray fields() As String) As String
        ' The form is read from a fresh GET, so hidden fields such as view state belong to the
        ' page render being posted back.
        Dim html = Send(page)
        Dim form As New Dictionary(Of String, String)
        ' This pattern expects name before type and an optional value; an input without a value
        ' attribute gets "". Image inputs are left out because only the pressed button is sent, as
        ' its .x and .y pair.
        For Each m As Match In Regex.Matches(html, "<input name=""(\w+)""[^>]*?type=""(\w+)""(?:[^>]*? value=""([^""]*)"")?")
            If m.Groups(2).Value <> "image" Then form(m.Groups(1).Value) = WebUtility.HtmlDecode(m.Groups(3).Value)
        Next
        ' Hidden fields are written with type first, so they need their own pattern; their values
        ' are posted as found, without HTML decoding.
        For Each m As Match In Regex.Matches(html, "<input type=""hidden"" name=""(\w+)"" id=""\w+"" value=""([^""]*)""")
            form(m.Groups(1).Value) = m.Groups(2).Value
        Next
        ' One newline right after the opening tag is dropped, as a browser drops it, and every
        ' line end becomes CR LF before posting.
        For Each m As Match In Regex.Matches(html, "<textarea name=""(\w+)""[^>]*>\n?([^<]*)</textarea>")
            form(m.Groups(1).Value) = Regex.Replace(WebUtility.HtmlDecode(m.Groups(2).Value), "\r\n|\r|\n", vbCrLf)
        Next
        ' Caller fields override the page's values; only the first "=" splits, so "a=b=c" sets a
        ' to "b=c".
        For Each f In fields
            form(f.Split("="c)(0)) = f.Substring(f.IndexOf("="c) + 1)
        Next
        ' The server learns which image button was pressed from name.x and name.y; the coordinates
        ' themselves are arbitrary.
        Dim body = button & ".x=7&" & button & ".y=5"
        For Each kv In form
            ' Only values are escaped; EscapeDataString writes Korean text as UTF-8 percent
            ' escapes.
            body &= "&" & kv.Key & "=" & Uri.EscapeDataString(kv.Value)
        Next
        Return Send(page, body)
    End Function

    ' The list's rows: uid, depth (indent), subject, name, date, read count.
    Private Shared Function Rows(Optional ByVal page As Integer = 1) As List(Of String())
        Dim list As New List(Of String())
        ' The \1 backreference keeps only rows whose link points at the row's own uid; the read
        ' count may be empty.
        For Each m As Match In Regex.Matches(Send("list.aspx?page=" & page), "<tr><td>(\d+)</td><td>((?:&nbsp;&nbsp;)*)<a href=""webform7.aspx\?uid=\1"">([^<]*)</a></td><td>([^<]*)</td><td>([^<]*)</td><td>(\d*)</td>")
            ' Each "&nbsp;&nbsp;" is 12 characters, so the indent's length \ 12 is the depth: 24
            ' characters give depth 2.
            list.Add({m.Groups(1).Value, CStr(m.Groups(2).Length \ 12), m.Groups(3).Value, m.Groups(4).Value, m.Groups(5).Value, m.Groups(6).Value})
        Next
        Return list
    End Function

    ' A post's password as the database holds it.
    Private Shared Function Stored(ByVal uid As String) As String
        Using con As New Data.SqlClient.SqlConnection("Data Source=localhost;Integrated Security=SSPI;Initial Catalog=netboard")
            con.Open()
            Dim cmd = con.CreateCommand()
            cmd.CommandText = "select password from board where uid = @uid"
            cmd.Parameters.AddWithValue("@uid", CInt(uid))
            ' The password column is compared by the tests as text, so the hash format does not
            ' matter here.
            Return CStr(cmd.ExecuteScalar())
        End Using
    End Function

    Private Function Row(ByVal subject As String) As String()
        ' Only the list's first page is searched; a subject that is not there gives Nothing.
        Return Rows().Find(Function(r) r(2) = subject & Tag)
    End Function

    ' Writes a new thread (or, with uid, a reply to it) and returns the new post's uid.
    Private Function Post(ByVal subject As String, Optional ByVal uid As String = Nothing, Optional ByVal contents As String = "본문") As String
        ' Every post gets the password "pw", which the modify and delete tests then type.
        Dim fields = {"txtName=홍길동", "pswPassword=pw", "txtEmail=a@b.c", "txtHomepage=http://h", "txtSubject=" & subject & Tag, "txtContents=" & contents}
        ' A reply posts only its password; subject and contents stay as the reply form fills them.
        ' Either way the site must redirect to the list.
        Assert.Equal("-> list.aspx", If(uid Is Nothing, Click("write.aspx", "imbWrite", fields), Click("reply.aspx?uid=" & uid, "imbWrite", "pswPassword=pw")))
        ' The new uid is taken as the largest uid on the first page, which holds while the new
        ' post and its thread are shown there.
        Return Rows().Max(Function(r) CInt(r(0))).ToString()
    End Function

    <Fact>
    Public Sub ListShowsThreadsNewestFirstTenToAPage()
        ' Eleven threads: one more than a page shows.
        For i = 1 To 11
            Post("목록" & i)
        Next
        Dim page1 = Send("list.aspx"), page2 = Send("list.aspx?page=2")
        ' Range(2, 10) reversed gives 11 down to 2: the ten newest threads fill page 1 newest
        ' first, and the oldest, number 1, is alone at the top of page 2.
        Assert.Equal(Enumerable.Range(2, 10).Reverse().Select(Function(i) "목록" & i & Tag), Rows(1).Select(Function(r) r(2)))
        Assert.Equal("목록1" & Tag, Rows(2)(0)(2))
        ' Page 1 has no previous link but a next link and a numbered link to page 2; page 2 links
        ' back to page 1.
        Assert.DoesNotContain("[이전]", page1)
        Assert.Contains("<a id=""hrefNext"" href=""list.aspx?page=2"">[다음]</a>", page1)
        Assert.Contains("<a id=""hrefPrev"" href=""list.aspx?page=1"">[이전]</a>", page2)
        Assert.Contains("<a href=""list.aspx?page=2"">[2]</a>", page1)
    End Sub

    <Fact>
    Public Sub ViewShowsThePostCountsTheReadAndItsButtonsLeadOn()
        ' Contents with a line break and angle brackets check how the view page encodes text.
        Dim uid = Post("보기", contents:="첫 줄" & vbCrLf & "<둘째> 줄")
        Dim html = Send("webform7.aspx?uid=" & uid)
        For Each s In {"<span id=""lblName"">홍길동</span>", "<span id=""lblEmail"">a@b.c</span>", "<span id=""lblHomepage"">http://h</span>",
                       "<span id=""lblSubject"">보기" & Tag & "</span>", "<span id=""lblContents"">첫 줄<br>" & vbLf & "&lt;둘째&gt; 줄</span>"}
            Assert.Contains(s, html)
        Next
        Assert.Equal("1", Row("보기")(5))
        Send("webform7.aspx?uid=" & uid)
        Assert.Equal("2", Row("보기")(5))
        ' Each of the five image buttons redirects, the ones for a post keeping its uid.
        Assert.Equal("-> list.aspx", Click("webform7.aspx?uid=" & uid, "ImageButton1"))
        Assert.Equal("-> reply.aspx?uid=" & uid, Click("webform7.aspx?uid=" & uid, "ImageButton2"))
        Assert.Equal("-> write.aspx", Click("webform7.aspx?uid=" & uid, "ImageButton3"))
        Assert.Equal("-> modify.aspx?uid=" & uid, Click("webform7.aspx?uid=" & uid, "ImageButton4"))
        Assert.Equal("-> delete.aspx?uid=" & uid, Click("webform7.aspx?uid=" & uid, "ImageButton5"))
        ' A post that isn't there, or no uid at all, leads back to the list.
        Assert.Equal("-> list.aspx", Send("webform7.aspx?uid=0"))
        Assert.Equal("-> list.aspx", Send("webform7.aspx"))
    End Sub

    <Fact>
    Public Sub WriteAddsANewThreadWithTheNextUidOnTop()
        Dim first = Post("쓰기1"), second = Post("쓰기2")
        Assert.Equal(CInt(first) + 1, CInt(second))
        ' The newest thread is on top at depth 0; Take(4) compares uid, depth, subject and name.
        Assert.Equal({second, "0", "쓰기2" & Tag, "홍길동"}, Rows()(0).Take(4))
        Assert.Equal({first, "0", "쓰기1" & Tag}, Rows()(1).Take(3))
    End Sub

    <Fact>
    Public Sub ReplyIsFilledFromThePostAndTakesTheNextLvlInItsThread()
        Dim thread = Post("답변", contents:="한 줄" & vbCrLf & "두 줄")
        Dim form = Send("reply.aspx?uid=" & thread)
        ' The subject arrives prefilled with "[RE] ".
        Assert.Contains("value=""[RE] 답변" & Tag & """", form)
        ' The textarea holds the writer's line, then each original line prefixed with ":", with LF
        ' CR after the first line and CR LF between quoted lines.
        Assert.Contains("홍길동님의 글입니다." & vbLf & vbCr & ":한 줄" & vbCr & vbLf & ":두 줄</textarea>", form)
        ' The subject argument is ignored for replies; aa and ab answer the thread, aaa answers
        ' aa.
        Dim aa = Post(Nothing, thread), ab = Post(Nothing, thread), aaa = Post(Nothing, aa)
        ' A reply to a reply gets no second prefix: "[RE] [RE] ..." would not contain value="[RE]
        ' followed by the subject.
        Assert.Contains("value=""[RE] 답변" & Tag & """", Send("reply.aspx?uid=" & aa))
        ' A reply's password, like a new post's, is not stored as its text.
        Assert.NotEqual("pw", Stored(aa))
        ' A, AA, AAA, AB: each reply after its parent, indented by its depth
        Assert.Equal({thread & " 0", aa & " 1", aaa & " 2", ab & " 1"}, Rows().Take(4).Select(Function(r) r(0) & " " & r(1)))
        ' Row 3 is ab, whose subject also carries the single prefix.
        Assert.Equal("[RE] 답변" & Tag, Rows()(3)(2))
        ' Write and reply both date a post on a 24-hour clock.
        Dim dated = Function(r As String()) Date.ParseExact(r(4), "yyyyMMdd HH:mm:ss", Nothing)
        ' ParseExact throws unless both dates match the format; if either were written on a
        ' 12-hour clock after noon, the difference would be about 12 hours and fall outside 0 to
        ' 60 seconds.
        Assert.InRange((dated(Rows()(3)) - dated(Rows()(0))).TotalSeconds, 0, 60)
    End Sub

    <Fact>
    Public Sub ModifyChangesThePostOnlyWithItsPassword()
        Dim uid = Post("수정")
        Assert.NotEqual("pw", Stored(uid))
        ' A uid with no post sends modify straight back to the list.
        Assert.Equal("-> list.aspx", Send("modify.aspx?uid=0"))
        Dim form = Send("modify.aspx?uid=" & uid)
        ' The modify form comes filled with the post's current values.
        For Each s In {"value=""홍길동""", "value=""a@b.c""", "value=""http://h""", "value=""수정" & Tag & """", ">본문</textarea>"}
            Assert.Contains(s, form)
        Next
        Assert.Contains("alert('비밀번호가 일치하지 않습니다.')", Click("modify.aspx?uid=" & uid, "imbWrite", "pswPassword=xx", "txtSubject=바뀜"))
        Assert.Contains("<span id=""lblSubject"">수정" & Tag & "</span>", Send("webform7.aspx?uid=" & uid))
        ' With the right password the post's name, subject and contents all change and the page
        ' redirects to the list.
        Assert.Equal("-> list.aspx", Click("modify.aspx?uid=" & uid, "imbWrite", "pswPassword=pw", "txtSubject=바뀜" & Tag, "txtName=임꺽정", "txtContents=새" & vbCrLf & "글"))
        Dim html = Send("webform7.aspx?uid=" & uid)
        For Each s In {"<span id=""lblSubject"">바뀜" & Tag & "</span>", "<span id=""lblName"">임꺽정</span>", "<span id=""lblContents"">새<br>" & vbLf & "글</span>"}
            Assert.Contains(s, html)
        Next
    End Sub

    <Fact>
    Public Sub DeleteTakesOnlyAPostWithoutRepliesAndWithItsPassword()
        ' The reply answers a second thread; since uids follow one another, reply - 1 is that
        ' thread's uid.
        Dim thread = Post("삭제"), reply = Post(Nothing, Post("삭제"))
        ' Reads page 1's uids again on each call, so every check sees the list after the last
        ' action.
        Dim uids = Function() Rows().Select(Function(r) r(0)).ToList()
        Assert.Contains("<span id=""lblSubject"">[RE] 삭제" & Tag & "</span>", Send("delete.aspx?uid=" & reply))
        ' A post that has a reply cannot be deleted, even with the right password.
        Assert.Contains("alert('관련글을 먼저 삭제하셔야 삭제하실 수 있습니다.')", Click("delete.aspx?uid=" & reply - 1, "imbWrite", "pswPassword=pw"))
        Assert.Contains("alert('비밀번호가 일치하지 않습니다.')", Click("delete.aspx?uid=" & reply, "imbWrite", "pswPassword=xx"))
        Assert.Contains(reply, uids())
        Assert.Contains((reply - 1).ToString(), uids())
        ' The reply has no replies of its own, so the right password deletes it; the first thread
        ' is then deleted the same way.
        Assert.Equal("-> list.aspx", Click("delete.aspx?uid=" & reply, "imbWrite", "pswPassword=pw"))
        Assert.DoesNotContain(reply, uids())
        Assert.Equal("-> list.aspx", Click("delete.aspx?uid=" & thread, "imbWrite", "pswPassword=pw"))
        Assert.DoesNotContain(thread, uids())
    End Sub

End Class
