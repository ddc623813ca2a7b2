Imports System.Data.SqlClient
Imports System.Linq

' 001 netaddress against the SQL Server stand-in (stubs/start.sh, KRB5_CONFIG and KRB5CCNAME set).
' Each test puts back the rows of person as it found them.
Public Class NetaddressTests
    Implements IDisposable

    Private Const Connection As String = "Data Source=localhost;Integrated Security=SSPI;Initial Catalog=netaddress"
    ''' <summary>
    ''' Counted before any test changes the table; Dispose deletes every uid above this count, so
    ''' the table's rows are taken to be numbered 1 to rows.
    ''' </summary>
    Private ReadOnly rows As Integer = CInt(Db("SELECT count(*) FROM person"))
    Private ReadOnly form As New netaddress.Form1()

    Public Sub New()
        ' The form is shown before each test, so it has loaded the first rows that the tests then
        ' read.
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Close()
        ' Removes only the rows a test added; rows a test updated are restored by that test
        ' itself.
        Db("DELETE FROM person WHERE uid > @n", rows)
    End Sub

    Private Shared Function Db(ByVal sql As String, Optional ByVal n As Object = Nothing) As Object
        Using con As New SqlConnection(Connection)
            con.Open()
            Dim cmd As SqlCommand = con.CreateCommand()
            cmd.CommandText = sql
            If n IsNot Nothing Then cmd.Parameters.AddWithValue("@n", n)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Private Sub Click(ByVal name As String)
        ' Controls are searched recursively, and the first match is clicked.
        CType(form.Controls.Find(name, True)(0), Button).PerformClick()
    End Sub

    ' The five boxes of grid row r (0 to 4).
    Private Function Row(ByVal r As Integer) As String()
        ' Row 0 uses the named boxes and each later row five numbered ones: r = 2 gives TextBox6
        ' to TextBox10.
        Dim names As String() = If(r = 0, {"txtuid", "txtname", "txtjuso", "txtage", "txtphone"},
            Enumerable.Range(r * 5 - 4, 5).Select(Function(i) "TextBox" & i).ToArray())
        Return names.Select(Function(n) form.Controls.Find(n, True)(0).Text).ToArray()
    End Function

    ' Clicks a Form1 button that opens a dialog; once it shows, fills its boxes in Form1's column
    ' order (Form2 has no uid) and clicks its button. The dialog must then close itself.
    Private Sub InDialog(ByVal opener As String, ByVal ParamArray values As String())
        Dim dlg As Form = Nothing, clicked As Date, failure As Exception = Nothing
        Dim timer As New Timer With {.Interval = 20}
        ' Tick runs on the UI thread whenever messages are pumped, so the dialog opened by
        ' Click(opener) is found and filled from here.
        AddHandler timer.Tick,
            Sub()
                Dim shown As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso (TypeOf f Is netaddress.Form2 OrElse TypeOf f Is netaddress.Form3))
                If shown Is Nothing Then Return
                If dlg Is Nothing Then
                    dlg = shown
                    clicked = Now
                    Try
                        ' Form2 gets four values, so Skip(1) drops txtuid; Form3 gets all five.
                        Dim names = {"txtuid", "txtname", "txtjuso", "txtage", "txtphone"}.Skip(5 - values.Length).ToArray()
                        For i As Integer = 0 To values.Length - 1
                            dlg.Controls.Find(names(i), True)(0).Text = values(i)
                        Next
                        ' Single throws unless the dialog has exactly one button; the failure is
                        ' kept and the dialog closed so that Click can return.
                        dlg.Controls.OfType(Of Button)().Single().PerformClick()
                    Catch ex As Exception
                        failure = ex
                        dlg.Close()
                    End Try
                ElseIf Now > clicked.AddSeconds(3) Then
                    failure = New Exception("the dialog stayed open")
                    dlg.Close()
                End If
            End Sub
        timer.Start()
        Click(opener)
        timer.Stop()
        ' The failure is rethrown on the test's thread after Click returns.
        If failure IsNot Nothing Then Throw failure
    End Sub

    ' Moves the window down until the last loaded row is on top.
    Private Sub ToEnd()
        ' Count + 2 clicks are more than the window can move, because it stops with the last row
        ' on top.
        For i As Integer = 1 To CInt(Db("SELECT count(*) FROM person")) + 2
            Click("btnback")
        Next
    End Sub

    <Fact>
    Public Sub OpeningShowsTheFirstFiveRows()
        Assert.Equal({"1", "홍길동", "서울시 종로구", "30", "02-123-4567"}, Row(0))
        Assert.Equal({"5", "정약용", "경기도 남양주시", "61", "031-555-6666"}, Row(4))
    End Sub

    <Fact>
    Public Sub BackAndForwardMoveTheWindowByOneRow()
        ' Each back click moves the window one row down: two clicks put uid 3 on top and uid 7 at
        ' the bottom.
        Click("btnback")
        Click("btnback")
        Assert.Equal("3", Row(0)(0))
        Assert.Equal("7", Row(4)(0))
        Click("btnforward")
        Assert.Equal("2", Row(0)(0))
        Assert.Equal("6", Row(4)(0))
    End Sub

    <Fact>
    Public Sub TheWindowStopsAtTheFirstRowAndWithTheLastRowOnTop()
        ' Forward at the first row leaves the window where it is.
        Click("btnforward")
        Assert.Equal("1", Row(0)(0))
        ToEnd()
        Assert.Equal(CStr(rows), Row(0)(0))
        ' With the last row on top, the rows below it are empty.
        Assert.Equal({"", "", "", "", ""}, Row(1))
        Click("btnforward")
        Assert.Equal(CStr(rows - 1), Row(0)(0))
        ' More than a hundred rows load too, and the last one can be brought to the top.
        For uid As Integer = rows + 1 To 105
            Db("INSERT INTO person (uid, name, address, age, phone) VALUES(@n, 'x', 'x', 1, 'x')", uid)
        Next
        Click("btnRead")
        ToEnd()
        Assert.Equal({"105", "x", "x", "1", "x"}, Row(0))
        Assert.Equal({"", "", "", "", ""}, Row(4))
    End Sub

    <Fact>
    Public Sub ReadReloadsAndReturnsToTheFirstRow()
        ' The original name is kept so the Finally block can restore it.
        Dim name As Object = Db("SELECT name FROM person WHERE uid = 1")
        Click("btnback")
        Try
            Db("UPDATE person SET name = @n WHERE uid = 1", "새이름")
            ' Reloading also returns the window to the first row, even though it had been moved
            ' down one.
            Click("btnRead")
            Assert.Equal("1", Row(0)(0))
            Assert.Equal("새이름", Row(0)(1))
            Click("btnback")
            Assert.Equal("2", Row(0)(0))
        Finally
            Db("UPDATE person SET name = @n WHERE uid = 1", name)
        End Try
    End Sub

    <Fact>
    Public Sub AppendAddsARowThatShowsAfterReload()
        ' Form2 has no uid box, so only four values are given.
        InDialog("btnAppend", "이순신", "전라남도 여수시", "53", "061-777-8888")
        Click("btnRead")
        ToEnd()
        Assert.Equal({CStr(rows + 1), "이순신", "전라남도 여수시", "53", "061-777-8888"}, Row(0))
    End Sub

    <Fact>
    Public Sub ANewRowTakesTheUidAfterTheRowsLoadedAndAnEmptyAgeIsZero()
        InDialog("btnAppend", "갑", "", "", "")
        ' Both appends happen without a reload, yet the second gets rows + 2.
        InDialog("btnAppend", "을", "", "2", "")
        Assert.Equal(rows + 1, CInt(Db("SELECT uid FROM person WHERE name = @n", "갑")))
        Assert.Equal(rows + 2, CInt(Db("SELECT uid FROM person WHERE name = @n", "을")))
        Assert.Equal(0, CInt(Db("SELECT age FROM person WHERE name = @n", "갑")))
    End Sub

    <Fact>
    Public Sub ModifyChangesTheRowWithTheGivenUid()
        ' The row is inserted directly, so the dialog modifies a row the form has not loaded.
        Db("INSERT INTO person (uid, name, address, age, phone) VALUES(@n, 'x', 'x', 1, 'x')", rows + 1)
        InDialog("btnModify", CStr(rows + 1), "유관순", "충청남도 천안시", "17", "041-999-0000")
        Click("btnRead")
        ToEnd()
        Assert.Equal({CStr(rows + 1), "유관순", "충청남도 천안시", "17", "041-999-0000"}, Row(0))
    End Sub

    <Fact>
    Public Sub ModifyOfAnUnknownUidChangesNothingAndANonNumericAgeIsZero()
        Db("INSERT INTO person (uid, name, address, age, phone) VALUES(@n, 'x', 'x', 1, 'x')", rows + 1)
        ' uid rows + 9 does not exist, so no row takes the new name.
        InDialog("btnModify", CStr(rows + 9), "없음", "", "", "")
        Assert.Equal(0, CInt(Db("SELECT count(*) FROM person WHERE name = @n", "없음")))
        ' A non-numeric age is stored as 0.
        InDialog("btnModify", CStr(rows + 1), "나이", "", "abc", "")
        Assert.Equal(0, CInt(Db("SELECT age FROM person WHERE uid = @n", rows + 1)))
    End Sub

End Class
