''' <summary>
''' First wizard page: choosing either radio button enables Next and stores the choice in isPlugged,
''' while Next opens ConnWizardPage2 and closes this form.
''' </summary>
Public Class ConnWizardPage1

    ''' <summary>
    ''' True only after rbCorrect is checked; starts False and returns to False when rbIncorrect is
    ''' checked.
    ''' </summary>
    Dim isPlugged As Boolean = False
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        If isPlugged = False Then
        End If
        ' Page 2 is shown before this form closes.
        ConnWizardPage2.Show()
        Me.Close()
    End Sub

    Private Sub rbIncorrect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbIncorrect.CheckedChanged
        btnNext.Enabled = True
        isPlugged = False
    End Sub

    Private Sub rbCorrect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCorrect.CheckedChanged
        btnNext.Enabled = True
        isPlugged = True
    End Sub
End Class
