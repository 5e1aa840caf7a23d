' Closes the message boxes that the code under test shows, and records their texts; a box with only OK
' is answered OK. A file dialog takes the given file name, or is cancelled. Under Mono each is a form of
' its own, so a timer on the test's thread finds it in Application.OpenForms.
Public Class Dialogs
    Implements IDisposable

    Public ReadOnly Texts As New List(Of String)
    Private ReadOnly _answer As DialogResult
    Private ReadOnly _fileName As String
    Private WithEvents _timer As New Timer With {.Interval = 50}

    Public Sub New(Optional answer As DialogResult = DialogResult.OK, Optional fileName As String = Nothing)
        _answer = answer
        _fileName = fileName
        _timer.Start()
    End Sub

    Private Sub Tick(sender As Object, e As EventArgs) Handles _timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                Texts.Add(CStr(Field(f, "msgbox_text")))
                f.DialogResult = If(CType(Field(f, "msgbox_buttons"), MessageBoxButtons) = MessageBoxButtons.OK, DialogResult.OK, _answer)
                f.Close()
            ElseIf f.GetType().Name = "DialogForm" Then
                If _fileName IsNot Nothing Then CType(Field(f, "owner"), FileDialog).FileName = _fileName
                f.DialogResult = If(_fileName Is Nothing, DialogResult.Cancel, DialogResult.OK)
                f.Close()
            End If
        Next
    End Sub

    Private Shared Function Field(f As Form, name As String) As Object
        Return f.GetType().GetField(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Dispose()
    End Sub
End Class
