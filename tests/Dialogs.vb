Imports System.Reflection

''' <summary>
''' Runs a step of a program on the test's thread and answers, as a user would, each modal window
''' it opens: a message box with the next reply (a DialogResult, OK by default), an InputBox by
''' typing the next reply (a String) and pressing OK, any other dialog with the next reply (an
''' Action(Of Form)). Each message box is recorded as "its icon's alert type: text".
''' </summary>
Public Class Dialogs
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly replies As Queue(Of Object)
    Private ReadOnly answered As New HashSet(Of Form)
    Private WithEvents timer As New Timer With {.Interval = 50}

    Public Sub New(ByVal ParamArray replies() As Object)
        Me.replies = New Queue(Of Object)(replies)
    End Sub

    Public Function Run(ByVal stepOfProgram As Action) As List(Of String)
        timer.Start()
        Try
            stepOfProgram()
        Finally
            timer.Stop()
        End Try
        Return Messages
    End Function

    Private Sub timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal OrElse Not f.Visible OrElse Not answered.Add(f) Then Continue For
            Dim reply As Object = If(replies.Count > 0, replies.Dequeue(), DialogResult.OK)
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(Field(f, "alert_type").ToString() & ": " & Field(f, "msgbox_text").ToString())
                f.DialogResult = CType(reply, DialogResult)
            ElseIf TypeOf reply Is String Then
                f.Controls.OfType(Of TextBox).Single().Text = reply
                f.DialogResult = DialogResult.OK
            Else
                f.BeginInvoke(reply, f)
            End If
        Next
    End Sub

    Private Shared Function Field(ByVal f As Form, ByVal name As String) As Object
        Return f.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
    End Function
End Class
