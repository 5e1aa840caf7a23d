Public Class NetworkScan
    ''' <summary>
    ''' Pings the control head at its set address and shows whether it answered. errorFlag is cleared
    ''' so that the next Timer3 poll asks the head for its revision again.
    ''' </summary>
    Private Sub NetworkScan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ping_got As Boolean = My.Computer.Network.Ping(My.Settings.ControlHeadAddress)
        Trace.TraceInformation("Network Scan ping result : " + ping_got.ToString)
        If ping_got = True Then
            lblResult.Text = "Control head found at " + My.Settings.ControlHeadAddress
        Else
            lblResult.Text = "Control head not found at " + My.Settings.ControlHeadAddress
        End If
        Main.errorFlag = False
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
