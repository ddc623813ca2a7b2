Imports System.Reflection

' Closes the message boxes that a form shows while a test drives it, on any thread, and keeps
' their texts in the order they came.
Module MessageBoxes

    Public Function Shown(ByVal action As Action, Optional ByVal expected As Integer = 0) As List(Of String)
        Dim texts As New List(Of String)
        Dim seen As New List(Of Form)
        Dim timer As New Timer With {.Interval = 20}
        AddHandler timer.Tick, Sub() Collect(texts, seen)
        timer.Start()
        action()
        Dim deadline As Date = Now.AddSeconds(10)
        Do
            Application.DoEvents()
            Collect(texts, seen)
            Threading.Thread.Sleep(20)
        Loop While texts.Count < expected AndAlso Now < deadline
        timer.Stop()
        Return texts
    End Function

    ' Closes only the newest box, on its own thread, as a user closes the box on top first.
    Private Sub Collect(ByVal texts As List(Of String), ByVal seen As List(Of Form))
        Dim field As FieldInfo = GetType(MessageBox).GetNestedType("MessageBoxForm", BindingFlags.NonPublic).GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim top As Form = Nothing
        For Each f As Form In New ArrayList(Application.OpenForms)
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible AndAlso Not f.IsDisposed Then
                If Not seen.Contains(f) Then
                    seen.Add(f)
                    texts.Add(CStr(field.GetValue(f)))
                End If
                top = f
            End If
        Next
        If top IsNot Nothing Then top.BeginInvoke(New MethodInvoker(AddressOf top.Close))
    End Sub

End Module
