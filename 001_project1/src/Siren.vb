''' <summary>
''' Translates siren settings between readable names and one-byte parameter and data codes under a
''' fixed module code of &amp;H73, in both directions. The string overload of ProcessINFO encodes a
''' setting name and value into uiPID and uiDATA, which callers then read through GetMID, GetPID and
''' GetData. The UInt32 overload decodes a packed three-byte value into the sMID, sPID and sDATA
''' strings, which callers read through GetSMID, GetSPID and GetSDATA. The two directions share no
''' state, and each result is only meaningful after the matching ProcessINFO call, since the fields
''' keep their last values between calls.
''' </summary>
Public Class Siren
    Private ID As UInt32
    Private nodeName As String = "Siren: "

    ''' <summary>
    ''' Module code that the decoder requires in bits 16 to 23 of its input, and that GetMID reports
    ''' for encoded values.
    ''' </summary>
    Private Const uiMID As UInt16 = &H73
    ''' <summary>
    ''' Encoder output. It is left unchanged when the setting name or value matches no case, so it
    ''' still holds the previous call's result.
    ''' </summary>
    Dim uiPID As UInt16
    Dim uiDATA As Int16

    ''' <summary>
    ''' Decoder output. Only sDATA is cleared per call, so sMID and sPID can carry over from an
    ''' earlier decode.
    ''' </summary>
    Dim sMID As String
    Dim sPID As String
    Dim sDATA As String

    ''' <summary>
    ''' Encodes a setting name (PID) and value (DATA) into uiPID and uiDATA. For example, "Tones"
    ''' with "Yelp" gives PID &amp;H70 and data &amp;H20. Matching is exact and case-sensitive.
    ''' </summary>
    Public Sub ProcessINFO(ByVal PID As String, ByVal DATA As String)
        Try
            ' Only "Tones" and the five coast-down names are encoded. Any other name leaves both
            ' outputs as they were.
            Select Case PID
                Case "Tones"
                    uiPID = &H70
                    ' Each tone maps to its own code. Most codes are single bits, and the
                    ' "Unitrol" variants sit just above their base tone, as Yelp &H20 and Unitrol
                    ' Yelp &H22 show.
                    Select Case DATA
                        Case "Manual"
                            uiDATA = 2
                        Case "Air Horn"
                            uiDATA = &H4
                        Case "Unitrol Air Horn"
                            uiDATA = &H5
                        Case "Hi/Low"
                            uiDATA = &H10
                        Case "Unitrol Hi/Low"
                            uiDATA = &H11
                        Case "Unitrol Ultra Hi/Low"
                            uiDATA = &H12
                        Case "Yelp"
                            uiDATA = &H20
                        Case "Unitrol Yelp"
                            uiDATA = &H22
                        Case "Wail"
                            uiDATA = &H40
                        Case "Unitrol Wail"
                            uiDATA = &H42
                        Case "Priority"
                            uiDATA = &H80
                        Case "Unitrol Hetro"
                            uiDATA = &H13
                        Case "Futura"
                            uiDATA = &H15
                        Case "Alarm"
                            uiDATA = &H90
                        ' "OFF" is code 1, which the decoder turns back into "OFF" for PID &H70.
                        Case "OFF"
                            uiDATA = 1
                    End Select
                ' All five coast-down settings share PID &H76, so the data byte alone tells them
                ' apart. "ON" sends that tone's bit, and any other value sends an off code.
                Case "Manual Coast Down"
                    uiPID = &H76
                    Select Case DATA
                        Case "ON"
                            uiDATA = 2
                        ' Manual coast down uses &H8 as its off code, while the other four use
                        ' &H1. The decoder treats both as "Coast Down" "OFF".
                        Case Else
                            uiDATA = &H8
                    End Select
                Case "HiLow Coast Down"
                    uiPID = &H76
                    Select Case DATA
                        Case "ON"
                            uiDATA = &H10
                        Case Else
                            uiDATA = &H1
                    End Select
                Case "Yelp Coast Down"
                    uiPID = &H76
                    Select Case DATA
                        Case "ON"
                            uiDATA = &H20
                        Case Else
                            uiDATA = &H1
                    End Select
                Case "Wail Coast Down"
                    uiPID = &H76
                    Select Case DATA
                        Case "ON"
                            uiDATA = &H40
                        Case Else
                            uiDATA = &H1
                    End Select
                Case "Priority Coast Down"
                    uiPID = &H76
                    Select Case DATA
                        Case "ON"
                            uiDATA = &H80
                        Case Else
                            uiDATA = &H1
                    End Select

            End Select
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Decodes a packed value laid out as module code in bits 16 to 23, parameter in bits 8 to 15
    ''' and data in bits 0 to 7. Bits above 23 are ignored. For example, &amp;H737010 splits into
    ''' &amp;H73, &amp;H70 and &amp;H10, giving "Siren", "Tones" and "Hi/Low".
    ''' </summary>
    Public Sub ProcessINFO(ByVal iID As UInt32)
        ' Cleared first so that an unmatched parameter or data byte leaves sDATA empty rather than
        ' stale.
        sDATA = ""
        Dim CTL1_MID, CTL1_PID, CTL1_DATA As Byte
        ' Shifting and masking with 255 keeps each part within 0 to 255, so it always fits in a
        ' Byte.
        CTL1_MID = (iID >> 16) And 255
        CTL1_PID = (iID >> 8) And 255
        CTL1_DATA = (iID >> 0) And 255
        Try
            ' A module code other than &H73 sets nothing, which leaves sMID and sPID from the
            ' previous decode.
            Select Case CTL1_MID
                Case uiMID
                    sMID = "Siren"
                    Select Case CTL1_PID
                        Case &H70
                            sPID = "Tones"

                            Select Case CTL1_DATA
                                Case 1
                                    sDATA = "OFF"
                                Case &H2
                                    sDATA = "Manual"
                                Case &H4
                                    sDATA = "Air Horn"
                                Case &H5
                                    sDATA = "Unitrol Air Horn"
                                Case &H10
                                    sDATA = "Hi/Low"
                                Case &H11
                                    sDATA = "Unitrol Hi/Low"
                                Case &H12
                                    sDATA = "Unitrol Ultra Hi/Low"
                                Case &H13
                                    sDATA = "Unitrol Hetro"
                                Case &H15
                                    sDATA = "Futura"
                                Case &H20
                                    sDATA = "Yelp"
                                Case &H22
                                    sDATA = "Unitrol Yelp"
                                Case &H40
                                    sDATA = "Wail"
                                Case &H42
                                    sDATA = "Unitrol Wail"
                                Case &H80
                                    sDATA = "Priority"
                                Case &H90
                                    sDATA = "Alarm"

                            End Select

                        ' &H72 and &H74 are decode-only, since the encoder never produces them.
                        ' Both report "Features", so the data text is what tells them apart.
                        Case &H72
                            sPID = "Features"

                            Select Case CTL1_DATA
                                Case &H0
                                    sDATA = "OFF"
                                Case &H1
                                    sDATA = "Radio"
                            End Select

                        Case &H74
                            sPID = "Features"

                            Select Case CTL1_DATA
                                Case &H0
                                    sDATA = "OFF"
                                Case &H1
                                    sDATA = "Horn Ring Transfer"

                            End Select

                        ' This decodes what the encoder writes for coast down. An on code keeps
                        ' sPID as "Tones" and puts the coast-down name in sDATA. For example,
                        ' &H737620 gives "Tones" and "Yelp Coast Down".
                        Case &H76
                            sPID = "Tones"

                            Select Case CTL1_DATA
                                ' Both off codes, &H1 and the manual &H8, decode to "Coast Down"
                                ' "OFF", so the decoder cannot tell which tone was switched off.
                                Case &H1
                                    sPID = "Coast Down"
                                    sDATA = "OFF"
                                Case &H8
                                    sPID = "Coast Down"
                                    sDATA = "OFF"

                                Case &H2
                                    sDATA = "Manual Coast Down"
                                Case &H10
                                    sDATA = "HiLow Coast Down"
                                Case &H20
                                    sDATA = "Yelp Coast Down"
                                Case &H40
                                    sDATA = "Wail Coast Down"
                                Case &H80
                                    sDATA = "Priority Coast Down"
                            End Select

                        ' Parameters &H77 through &H7E set only sDATA and leave sPID as the
                        ' previous decode left it. Their data byte is 0 for off and 1 for on.
                        Case &H77
                            Select Case CTL1_DATA
                                Case &H0
                                    sDATA = "SIREN DEPENDENT OFF"
                                Case &H1
                                    sDATA = "SIREN DEPENDENT"
                            End Select

                        Case &H78
                            Select Case CTL1_DATA
                                Case &H0
                                    sDATA = "AUTO SWEEP OFF"
                                Case &H1
                                    sDATA = "AUTO SWEEP"
                            End Select

                        Case &H79
                            Select Case CTL1_DATA
                                Case &H0
                                    sDATA = "MANUAL SWEEP OFF"
                                Case &H1
                                    sDATA = "MANUAL SWEEP "
                            End Select

                        Case &H7A
                            Select Case CTL1_DATA
                                Case &H0
                                    sDATA = "OFF"
                                Case &H1
                                    sDATA = "Siren Mute"
                            End Select

                        Case &H7B
                            Select Case CTL1_DATA
                                Case &H0
                                    sDATA = "HORN RING SWITCH OFF"
                                Case &H1
                                    sDATA = "HORN RING SWITCH"
                            End Select

                        Case &H7C
                            Select Case CTL1_DATA
                                Case &H0
                                    sDATA = "EQ CYCLE OFF"
                                Case &H1
                                    sDATA = "EQ CYCLE"
                            End Select

                        Case &H7D
                            Select Case CTL1_DATA
                                Case &H0
                                    sDATA = "BRAKE OFF"
                                Case &H1
                                    sDATA = "BRAKE"
                            End Select

                        Case &H7E
                            Select Case CTL1_DATA
                                Case &H0
                                    sDATA = "SIREN INPUT OFF"
                                Case &H1
                                    sDATA = "SIREN INPUT"
                            End Select
                    End Select
            End Select
        Catch ex As Exception
            ' Decode errors are logged through Trace, unlike the encoder, which discards any
            ' exception silently.
            Trace.TraceError("Siren Error: {0}", ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Always returns the fixed module code, whatever has been encoded.
    ''' </summary>
    Public Function GetMID() As UInt16
        Return uiMID
    End Function
    Public Function GetPID() As UInt16
        Return uiPID
    End Function
    ''' <summary>
    ''' Returns uiDATA widened to UInt16. Every code the encoder assigns lies between 1 and
    ''' &amp;H90, so the value is never negative.
    ''' </summary>
    Public Function GetData() As UInt16
        Return uiDATA
    End Function
    ''' <summary>
    ''' These three getters return the decoder's last results. They return Nothing before any
    ''' successful decode has set them.
    ''' </summary>
    Public Function GetSMID() As String
        Return sMID
    End Function
    Public Function GetSPID() As String
        Return sPID
    End Function
    Public Function GetSDATA() As String
        Return sDATA
    End Function
End Class
