Namespace My

    ' The compiler's start for a Windows Forms application opens Main, the default instance that the
    ' modules reach as Main.
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.project1.Main
        End Sub

    End Class

End Namespace
