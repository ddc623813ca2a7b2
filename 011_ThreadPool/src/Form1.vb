Option Strict Off
Option Explicit On 

Imports System.Threading

Public Class Form1
	Inherits System.Windows.Forms.Form

	Public Sub New()
		InitializeComponent()
	End Sub

	Public Shared Sub Main()
		System.Windows.Forms.Application.Run(New Form1)
	End Sub

	Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
		Dim callback As New WaitCallback(AddressOf msg)

		' Pool threads may run these jobs in any order, so the three boxes can appear in any
		' sequence.
		System.Threading.ThreadPool.QueueUserWorkItem(callback, "첫번째 스레드")
		System.Threading.ThreadPool.QueueUserWorkItem(callback, "두번째 스레드")
		System.Threading.ThreadPool.QueueUserWorkItem(callback, "세번째 스레드")
	End Sub

	Private Sub msg(ByVal state As Object)
		' Runs on a pool thread; the box is shown on the form's thread, as Mono's Windows Forms
		' crash when boxes are drawn on several threads at once.
		Invoke(New ShowMessage(AddressOf MessageBox.Show), New Object() {CStr(state)})
	End Sub

	Private Delegate Function ShowMessage(ByVal text As String) As DialogResult
End Class
