' Shows the rows of a person table from a local SQL Server database five at a time in a grid of 25
' text boxes, and inserts or updates rows with parameterized commands on one connection that stays
' open. On load the form opens the connection, fills the box collection, then reads every row into
' nvalues and shows the first five. The form's state is nvalues, iall and icurposition: the
' forward and back buttons move icurposition by one row and redraw the grid. Closing the form
' closes the connection.
Imports System.Data.SqlClient

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the rows of five columns each: uid, name, address, age and phone. Exeread_db sizes it
    ''' to the table before it reads; iall is the number of rows loaded.
    ''' </summary>
    Public nvalues(99, 4) As String, iall As Integer
    ''' <summary>
    ''' Holds the 25 text boxes in display order, five per shown row (uid, name, address, age,
    ''' phone), and Setnvalues reaches them by their 1-based index.
    ''' </summary>
    Private clltxtbox As New Collection
    ''' <summary>
    ''' sqlcon is opened once at load and reused by every command until the form closes, and
    ''' icurposition is the nvalues row shown in the top line of boxes.
    ''' </summary>
    Private sqlcon As SqlConnection, icurposition As Integer

    Public Sub New()
        MyBase.New()

        '이 호출은 Windows 양식 디자이너에 필요합니다.
        InitializeComponent()

        '초기화 코드를 InitializeComponent() 호출 뒤에 추가하십시오.

    End Sub

    ''' <summary>
    ''' Windows Forms needs the single-threaded COM apartment on its UI thread.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(New Form1)
    End Sub

    ''' <summary>
    ''' The order matters because Exeread_db needs the open connection, and its call to Setnvalues
    ''' needs clltxtbox already filled by Init_etc.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Init_db()
        Init_etc()
        Exeread_db()
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        Close_db()
    End Sub

    Private Sub Init_db()
        ' Integrated Security=SSPI logs in as the Windows account running the program, and Open
        ' throws if the server or database cannot be reached.
        sqlcon = New SqlConnection("Data Source=localhost;Integrated Security=SSPI;Initial Catalog=netaddress")
        sqlcon.Open()
    End Sub

    Private Sub Close_db()
        sqlcon.Close()
    End Sub

    Sub Exeread_db()
        Dim sqlcmd As SqlCommand
        Dim sqldata As SqlDataReader
        sqlcmd = sqlcon.CreateCommand()
        sqlcmd.CommandText = "SELECT count(*) FROM person"
        ' The count arrives as Object and is converted to the upper bound, so 12 rows give
        ' nvalues(11, 4). ReDim without Preserve also drops the rows from any earlier read.
        ReDim nvalues(sqlcmd.ExecuteScalar() - 1, 4)
        sqlcmd.CommandText = "SELECT * FROM person"
        sqldata = sqlcmd.ExecuteReader()
        iall = 0
        ' The reader is closed even when a row can't be read, so the shared connection stays usable.
        Try
            Do While sqldata.Read()
                ' Columns are read by position, so SELECT * must return uid, name, address, age
                ' and phone in that order.
                nvalues(iall, 0) = sqldata.GetValue(0)
                nvalues(iall, 1) = Trim(sqldata.GetValue(1))
                nvalues(iall, 2) = Trim(sqldata.GetValue(2))
                nvalues(iall, 3) = sqldata.GetValue(3)
                nvalues(iall, 4) = Trim(sqldata.GetValue(4))
                iall += 1
            Loop
        Finally
            sqldata.Close()
        End Try
        ' Every read, including one from btnRead, moves the view back to the first row.
        icurposition = 0
        Setnvalues(0)
    End Sub

    Sub Exeappend_db(ByVal strname As String, ByVal strjuso As String, ByVal iage As Integer, ByVal strphone As String)
        Dim sqlcmd As SqlCommand
        ' The new uid is one past the rows counted so far, so with 12 rows loaded it is 13.
        ' nvalues is not touched here, so the row shows only after the next Exeread_db.
        iall += 1
        sqlcmd = sqlcon.CreateCommand()
        sqlcmd.CommandText = "INSERT INTO person (uid, name, address, age, phone) VALUES(@uid,@name,@address,@age,@phone)"
        sqlcmd.Parameters.AddWithValue("@uid", iall)
        sqlcmd.Parameters.AddWithValue("@name", Trim(strname))
        sqlcmd.Parameters.AddWithValue("@address", Trim(strjuso))
        sqlcmd.Parameters.AddWithValue("@age", iage)
        sqlcmd.Parameters.AddWithValue("@phone", Trim(strphone))
        sqlcmd.ExecuteNonQuery()
    End Sub


    Sub Exemodify_db(ByVal iuid As Integer, ByVal strname As String, ByVal strjuso As String, ByVal iage As Integer, ByVal strphone As String)
        Dim sqlcmd As SqlCommand
        sqlcmd = sqlcon.CreateCommand()
        ' SqlClient binds parameters by name, so adding @uid last still fills the WHERE clause.
        sqlcmd.CommandText = "UPDATE person SET name = @name, address = @juso, age = @age, phone = @phone WHERE uid = @uid"
        sqlcmd.Parameters.AddWithValue("@name", Trim(strname))
        sqlcmd.Parameters.AddWithValue("@juso", Trim(strjuso))
        sqlcmd.Parameters.AddWithValue("@age", iage)
        sqlcmd.Parameters.AddWithValue("@phone", Trim(strphone))
        sqlcmd.Parameters.AddWithValue("@uid", iuid)
        sqlcmd.ExecuteNonQuery()
    End Sub

    Sub btnAppend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAppend.Click
        ' ShowDialog blocks this form until the dialog closes, and Setparentobj first gives the
        ' dialog this form.
        Dim childdlg As New Form2
        childdlg.Setparentobj(Me)
        childdlg.ShowDialog()
    End Sub

    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        Dim childdlg As New Form3
        childdlg.Setparentobj(Me)
        childdlg.ShowDialog()
    End Sub

    Private Sub Init_etc()
        With clltxtbox
            .Add(txtuid)
            .Add(txtname)
            .Add(txtjuso)
            .Add(txtage)
            .Add(txtphone)
            .Add(TextBox1)
            .Add(TextBox2)
            .Add(TextBox3)
            .Add(TextBox4)
            .Add(TextBox5)
            .Add(TextBox6)
            .Add(TextBox7)
            .Add(TextBox8)
            .Add(TextBox9)
            .Add(TextBox10)
            .Add(TextBox11)
            .Add(TextBox12)
            .Add(TextBox13)
            .Add(TextBox14)
            .Add(TextBox15)
            .Add(TextBox16)
            .Add(TextBox17)
            .Add(TextBox18)
            .Add(TextBox19)
            .Add(TextBox20)
        End With
        icurposition = 0
    End Sub


    Private Sub Init_value()
        Dim ii As Integer, jj As Integer
        For jj = 0 To iall
            For ii = 0 To 4
                nvalues(jj, ii) = ""
            Next
        Next
    End Sub

    ''' <summary>
    ''' Shows rows istart to istart+4. Collection items start at 1, so ip runs from 1 to 25; with
    ''' istart = 3, row 3 column 0 goes to item 1 (txtuid). Rows past the end of nvalues, and
    ''' unfilled ones, clear their box.
    ''' </summary>
    Private Sub Setnvalues(ByVal istart As Integer)
        Dim ip As Integer
        Dim ii As Integer, jj As Integer
        ip = 0
        For ii = istart To istart + 4
            For jj = 0 To 4
                ip += 1
                ' AndAlso stops the test before nvalues(ii, jj) is read past UBound, where the
                ' read would throw.
                If ii <= UBound(nvalues) AndAlso nvalues(ii, jj) <> "" Then
                    clltxtbox.Item(ip).text = nvalues(ii, jj)
                Else
                    clltxtbox.Item(ip).text = ""
                End If
            Next
        Next
    End Sub

    Private Sub Moveforward()
        ' Row 0 is the lowest top row, so a press while at the top does nothing.
        If (icurposition - 1) >= 0 Then
            icurposition = icurposition - 1
            Setnvalues(icurposition)
        End If
    End Sub

    Private Sub Moveback()
        ' The top row stays below iall, so with 12 rows it stops at 11, showing row 11 and four
        ' blank lines.
        If (icurposition + 1) < iall Then
            icurposition = icurposition + 1
            Setnvalues(icurposition)
        End If
    End Sub

    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        ' Re-reads the whole table, picking up rows written since the last read.
        Exeread_db()
    End Sub

    Private Sub btnforward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnforward.Click
        Moveforward()
    End Sub

    Private Sub btnback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnback.Click
        Moveback()
    End Sub
End Class
