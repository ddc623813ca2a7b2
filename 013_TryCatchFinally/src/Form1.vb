' A form whose button reads a code from the txtErr text box, throws a division-by-zero,
' index-out-of-range or null-reference exception for "0", "1" or "2", shows that exception's
' message from its Catch, and then always shows a summary message from Finally.
Imports System.Data.OleDb

Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        '이 호출은 Windows 폼 디자이너에 필요합니다.
        InitializeComponent()

    End Sub

    <STAThread()> Shared Sub Main()
        Application.Run(New Form1)
    End Sub


    ''' <summary>
    ''' These codes are compared as exact strings with txtErr.Text, so input such as " 0" matches no
    ''' case and throws nothing.
    ''' </summary>
    Public Const DEVIDE_0 As String = "0"
    Public Const INDEX_OUT As String = "1"
    Public Const NULL_REFERENCE As String = "2"

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try          '시도(1)
            Dim resultData As Integer
            Dim divideData As Integer
            Dim arrayData() As Object
            Dim nullObject As Object

            Select Case txtErr.Text
                Case DEVIDE_0
                    divideData = 0
                    ' The integer division operator \ throws here, while / would convert to Double
                    ' and give Infinity without an exception.
                    resultData = 1000 \ divideData  '0으로 나눈 경우 
                Case INDEX_OUT
                    ' Bounds 0 to 10 give eleven elements, so index 13 fails.
                    ReDim arrayData(10)
                    arrayData(13) = "1"   '범위를 벗어난 경우 
                Case NULL_REFERENCE
                    nullObject = Nothing
                    nullObject.ToString() '객체가 존재하지 않는 경우
            End Select


        Catch dve As DivideByZeroException '에러가 발생할 경우 적절한 예외처리기(2)를 찾는다.
            MsgBox("0으로 나누었습니다. DivideByZeroException에러 발생") '예외처리기에서 할 작업(3)선언
        Catch oore As IndexOutOfRangeException
            MsgBox("범위를 벗어났습니다. IndexOutOfRangeException에러 발생") '예외처리기에서 할 작업(3)선언
        Catch nre As NullReferenceException
            MsgBox("객체가 존재하지 않습니다. NullReferenceException에러 발생")
        Finally '반드시 실행해야 할 코드(4)

            ' The summary depends on the input text, not on whether a Catch ran.
            If txtErr.Text = DEVIDE_0 Or txtErr.Text = INDEX_OUT Or txtErr.Text = NULL_REFERENCE Then
                MsgBox("에러가 발생했습니다")
            Else
                MsgBox("에러가 발생하지 않았습니다")
            End If

        End Try
    End Sub
End Class
