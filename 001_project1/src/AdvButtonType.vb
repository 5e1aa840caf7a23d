Public Class AdvButtonType

    ''' <summary>
    ''' rbAdvanced_Click hides Main before it shows this form, so closing it shows Main again.
    ''' </summary>
    Private Sub AdvButtonType_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Main.Show()
    End Sub

End Class
