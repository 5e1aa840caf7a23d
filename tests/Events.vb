' Raises a control's protected event methods, as a mouse click on the control does.
Public Module Events

    Public Sub Raise(target As Control, name As String, args As EventArgs)
        GetType(Control).GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(target, New Object() {args})
    End Sub

    ' A click: OnClick, which a check box with AutoCheck False has no PerformClick for.
    Public Sub ClickOn(target As Control)
        Raise(target, "OnClick", EventArgs.Empty)
    End Sub

End Module
