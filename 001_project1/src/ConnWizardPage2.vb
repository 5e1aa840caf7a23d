' Handles one connection-wizard step: the confirm button pings the configured control head address
' and closes the form on a reply, while the other button only shows instructions.
Imports System.Runtime

Public Class ConnWizardPage2
    Private Sub cbCorrect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCorrect.Click
        Dim ping_got As Boolean = False
        ' Pings only the control head's address, blocking the form until a reply or timeout.
        ping_got = My.Computer.Network.Ping(My.Settings.ControlHeadAddress)


        ' When there is no reply, only a trace line is written and the form stays open, so the
        ' user can press the button again.
        If ping_got = True Then

            Trace.TraceInformation("Connection Wizard Ping result : " + ping_got.ToString)
            MsgBox("Control head is connected")
            Me.Close()
        Else
            Trace.TraceInformation("Attempt to restore connection")

        End If

    End Sub

    Private Sub cbIncorrect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbIncorrect.Click
        MsgBox("Incorrect connection.. See instructions")

    End Sub
End Class
