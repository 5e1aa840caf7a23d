Imports project1

' The decoders of received state items: each call reports the message it was given.
Public Class StatusTests

    ' A zero data byte is a steady relay that is off, not the text of the message before it.
    <Fact>
    Public Sub ARelayWithDataZeroIsSteadyAndOff()
        Dim r As New Relay()
        r.ProcessINFO(&H7C7233UI)
        r.ProcessINFO(&H7C7300UI)
        Assert.Equal("Relay 4 Active H/L", r.GetSPID())
        Assert.Equal("Steady On, OFF", r.GetSDATA())
    End Sub

    <Fact>
    Public Sub AMessageBoardAckIsItsStatus()
        Dim mb As New MessageBoard()
        mb.ProcessPID(&H12210500UI, 1)
        Assert.Equal(1, mb.GetStatus())
    End Sub

End Class
