' Closes the message boxes that the code under test shows, and records their texts; a file dialog is
' cancelled. Under Mono each is a form of its own, so a timer on the test's thread finds it in
' Application.OpenForms.
Public Class Dialogs
    Implements IDisposable

    Public ReadOnly Texts As New List(Of String)
    Private ReadOnly _answer As DialogResult
    Private WithEvents _timer As New Timer With {.Interval = 50}

    Public Sub New(Optional answer As DialogResult = DialogResult.OK)
        _answer = answer
        _timer.Start()
    End Sub

    Private Sub Tick(sender As Object, e As EventArgs) Handles _timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                Texts.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f)))
                f.DialogResult = _answer
                f.Close()
            ElseIf f.GetType().Name = "DialogForm" Then
                f.DialogResult = DialogResult.Cancel
                f.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Dispose()
    End Sub
End Class
