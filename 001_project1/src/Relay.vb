' Translates relay settings in both directions between the display strings used elsewhere in the
' program and a numeric module ID, parameter ID and data word. The string overload of ProcessINFO
' encodes a selection into uiMID, uiPID and the two data bytes, and GetData joins those bytes. The
' UInt32 overload decodes a packed ID into sMID, sPID and the dataHigh/dataLow texts, and GetSDATA
' joins those texts. The two directions write separate fields, so each getter shows only the last
' call of its own overload. A string or code that matches no case leaves the earlier value in
' place.
Option Strict On
Option Explicit On

Public Class Relay

    ''' <summary>
    ''' These are the decoded flash-rate and output-state texts, set only by the UInt32 overload and
    ''' FormatString.
    ''' </summary>
    Private dataHigh As String = ""
    Private dataLow As String = ""

    ''' <summary>
    ''' This is the last packed ID decoded; FormatString reads the parameter byte back from it.
    ''' </summary>
    Private ID As UInt32
    Private uiMID As UInt16
    Private uiPID As UInt16
    Private uiDATA As UInt16
    ''' <summary>
    ''' uiHiByte holds the flash rate in the upper nibble (16 to 80 in steps of 16) and uiLowByte
    ''' holds option flags in bits 0 to 3, so GetData can OR them without overlap.
    ''' </summary>
    Private uiHiByte As UInt16
    Private uiLowByte As UInt16
    Private sMID As String
    Private sPID As String
    Private sDATA As String

    ''' <summary>
    ''' Encodes display strings into the numeric fields. Only uiLowByte is reset here, so an
    ''' unmatched MID, PID or DataHi keeps the value from the previous call.
    ''' </summary>
    Public Sub ProcessINFO(ByVal MID As String, ByVal PID As String, ByVal DataHi As String, Optional ByVal DataLow As String = "")
        uiLowByte = 0

        If MID = "SSP3000 Relay" Then
            uiMID = 124US
        ElseIf MID = "SSP2000 Relay" Then
            uiMID = 128US
        End If

        Try
            ' Each relay number maps to one PID whether its string ends in H/L or Hi. Relays 1 to
            ' 6 accept both spellings; the others accept only the spelling listed.
            Select Case PID
                Case "Relay 1 Active H/L"
                    uiPID = 112US
                Case "Relay 1 Active Hi"
                    uiPID = 112US
                Case "Relay 2 Active H/L"
                    uiPID = 113US
                Case "Relay 2 Active Hi"
                    uiPID = 113US
                Case "Relay 3 Active H/L"
                    uiPID = 114US
                Case "Relay 3 Active Hi"
                    uiPID = 114US
                Case "Relay 4 Active H/L"
                    uiPID = 115US
                Case "Relay 4 Active Hi"
                    uiPID = 115US
                Case "Relay 5 Active H/L"
                    uiPID = 116US
                Case "Relay 5 Active Hi"
                    uiPID = 116US
                Case "Relay 6 Active H/L"
                    uiPID = 117US
                Case "Relay 6 Active Hi"
                    uiPID = 117US
                Case "Relay 7 Active H/L"
                    uiPID = 118US
                Case "Relay 8 Active H/L"
                    uiPID = 119US
                Case "Relay 9 Active H/L"
                    uiPID = 120US
                Case "Relay 10 Active H/L"
                    uiPID = 121US
                Case "Relay 11 Active Hi"
                    uiPID = 122US
                Case "Relay 12 Active Hi"
                    uiPID = 123US
                Case "Relay 13 Active Hi"
                    uiPID = 124US
                Case "Relay 14 Active Hi"
                    uiPID = 125US
            End Select

            ' DataHi must equal one of these strings exactly, with no prefix.
            Select Case DataHi
                Case "Steady On"
                    uiHiByte = 0
                Case "75 FPM"
                    uiHiByte = 16US
                Case "90 FPM"
                    uiHiByte = 32US
                Case "120 FPM"
                    uiHiByte = 48US
                Case "200 FPM"
                    uiHiByte = 64US
                Case "300 FPM"
                    uiHiByte = 80US
            End Select

            ' A non-empty DataLow always sets bit 0, then each option pair sets or clears one bit
            ' (masks 7, 11 and 13 clear bits 3, 2 and 1). For "Inverse Off, Phase A, Active Hi"
            ' the result is 1 Or 8 Or 4 Or 2 = 15.
            If DataLow <> "" Then
                uiLowByte = CUShort(uiLowByte Or 1)
                If DataLow.Contains("Inverse Off") Then
                    uiLowByte = CUShort(uiLowByte Or 8)
                ElseIf DataLow.Contains("Open Off") Then
                    uiLowByte = CUShort(uiLowByte And 7)
                End If

                If DataLow.Contains("Phase A") Then
                    uiLowByte = CUShort(uiLowByte Or 4)
                ElseIf DataLow.Contains("Phase B") Then
                    uiLowByte = CUShort(uiLowByte And 11)
                End If

                If DataLow.Contains("Active Hi") Then
                    uiLowByte = CUShort(uiLowByte Or 2)
                ElseIf DataLow.Contains("Active Low") Then
                    uiLowByte = CUShort(uiLowByte And 13)
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Tests one bit counted from the least significant end: for b = 13 (binary 1101), position 2
    ''' is set and position 1 is not.
    ''' </summary>
    Private Function IsBitSet(ByVal b As Byte, ByVal pos As Integer) As Boolean
        Return (b And (1 << pos)) <> 0
    End Function

    ''' <summary>
    ''' Decodes a packed ID. Bits 16 to 23 hold the module, bits 8 to 15 the parameter and bits 0 to
    ''' 7 the data, and bits 24 to 31 are ignored. The masks keep each value within 0 to 255 for
    ''' CByte.
    ''' </summary>
    Public Sub ProcessINFO(ByVal iID As UInt32)
        ID = iID
        ' These locals shadow the fields of the same names, so decoding never changes what GetMID
        ' and GetPID return.
        Dim uiMID, uiPID As Byte
        uiMID = CByte((iID >> 16) And 255UL)
        uiPID = CByte((iID >> 8) And 255UL)

        Dim dataByte As Byte = CByte(iID And 255UL)

        Try
            ' An unrecognised module or parameter byte leaves sMID or sPID as an earlier call set
            ' it. Module 128 has no names for parameters 118 to 120.
            Select Case uiMID
                Case 124
                    sMID = "SSP3000 Relay"
                    Select Case uiPID
                        Case 112 : sPID = "Relay 1 Active H/L"

                        Case 113 : sPID = "Relay 2 Active H/L"

                        Case 114 : sPID = "Relay 3 Active H/L"

                        Case 115 : sPID = "Relay 4 Active H/L"

                        Case 116 : sPID = "Relay 5 Active H/L"

                        Case 117 : sPID = "Relay 6 Active H/L"

                        Case 118 : sPID = "Relay 7 Active H/L"

                        Case 119 : sPID = "Relay 8 Active H/L"

                        Case 120 : sPID = "Relay 9 Active H/L"

                        Case 121 : sPID = "Relay 10 Active H/L"

                        Case 122 : sPID = "Relay 11 Active Hi"

                        Case 123 : sPID = "Relay 12 Active Hi"

                        Case 124 : sPID = "Relay 13 Active Hi"

                        Case 125 : sPID = "Relay 14 Active Hi"

                    End Select
                Case 128
                    sMID = "SSP2000 Relay"
                    Select Case uiPID
                        Case 112 : sPID = "Relay 1 Active Hi"

                        Case 113 : sPID = "Relay 2 Active Hi"

                        Case 114 : sPID = "Relay 3 Active Hi"

                        Case 115 : sPID = "Relay 4 Active Hi"

                        Case 116 : sPID = "Relay 5 Active Hi"

                        Case 117 : sPID = "Relay 6 Active Hi"

                        Case 121 : sPID = "Relay 10 Active H/L"

                        Case 122 : sPID = "Relay 11 Active Hi"

                        Case 123 : sPID = "Relay 12 Active Hi"

                        Case 124 : sPID = "Relay 13 Active Hi"

                        Case 125 : sPID = "Relay 14 Active Hi"

                    End Select

            End Select

            ' A zero data byte is a steady output that is off.
            If dataByte = 0 Then
                ' Exiting here skips FormatString, so a zero byte does not depend on sMID.
                dataHigh = "Steady On"
                dataLow = "OFF"
                Exit Sub
            End If

            ' The upper nibble selects the flash rate: data 21 (hex 15) masks to 16, giving
            ' "Flashing 75 FPM". Nibbles above 80 match no branch and keep the previous dataHigh.
            If (dataByte And 240) = 0 Then
                dataHigh = "Steady On"
            ElseIf (dataByte And 240) = 16 Then
                dataHigh = "Flashing 75 FPM"
            ElseIf (dataByte And 240) = 32 Then
                dataHigh = "Flashing 90 FPM"
            ElseIf (dataByte And 240) = 48 Then
                dataHigh = "Flashing 120 FPM"
            ElseIf (dataByte And 240) = 64 Then
                dataHigh = "Flashing 200 FPM"
            ElseIf (dataByte And 240) = 80 Then
                dataHigh = "Flashing 300 FPM"
            End If

            ' Each low bit picks one of two texts. Data 21 (binary 0001 0101) gives Open Off,
            ' Phase A, Active Low and ON.
            Dim bit3, bit2, bit1, bit0 As Boolean

            bit3 = IsBitSet(dataByte, 3)
            bit2 = IsBitSet(dataByte, 2)
            bit1 = IsBitSet(dataByte, 1)
            bit0 = IsBitSet(dataByte, 0)

            Dim offText, phaseText, activeText, onOffText As String
            offText = ""
            phaseText = ""
            activeText = ""
            onOffText = ""
            If bit3 = True Then
                offText = "Inverse Off"
            ElseIf bit3 = False Then
                offText = "Open Off"
            End If
            If bit2 = True Then
                phaseText = "Phase A"
            ElseIf bit2 = False Then
                phaseText = "Phase B"
            End If
            If bit1 = True Then
                activeText = "Active Hi"
            ElseIf bit1 = False Then
                activeText = "Active Low"
            End If
            If bit0 = True Then
                onOffText = "ON"
            ElseIf bit0 = False Then
                onOffText = "OFF"
            End If

            ' Arguments go in bit order, so the FormatString parameter named bitN receives the
            ' text for bit N.
            FormatString(onOffText, activeText, phaseText, offText)
        Catch ex As Exception
            Trace.TraceError("Relay Error: {0}", ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Builds dataLow from the bit texts, which must already be set along with dataHigh and sMID.
    ''' Continuing the data-21 example on module 124, parameter 112, the value is flashing and below
    ''' 122, so dataLow becomes "Active Low, Phase A, Open Off". An unknown sMID leaves dataLow
    ''' unchanged.
    ''' </summary>
    Private Sub FormatString(ByVal bit0 As String, ByVal bit1 As String, ByVal bit2 As String, ByVal bit3 As String)
        If bit0 = "OFF" Then
            dataLow = "OFF"
        Else
            Dim uiMID As Byte = CByte((ID >> 16) And 255UL)
            Dim uiPID As Byte = CByte((ID >> 8) And 255UL)
            Select Case sMID
                Case "SSP3000 Relay"
                    ' Below 122 the text shows the active level and off mode, plus the phase when
                    ' flashing. From 122 up it shows only the phase, and only when flashing.
                    If uiPID < 122 Then
                        If dataHigh = "Steady On" Then
                            dataLow = String.Format("{0}, {1}", bit1, bit3)
                        ElseIf dataHigh.Contains("FPM") Then
                            dataLow = String.Format("{0}, {1}, {2}", bit1, bit2, bit3)
                        End If
                    ElseIf uiPID >= 122 Then
                        If dataHigh = "Steady On" Then
                            dataLow = ""
                        ElseIf dataHigh.Contains("FPM") Then
                            dataLow = bit2
                        End If
                    End If
                Case "SSP2000 Relay"
                    ' Parameters 118 to 121 on this module reach the empty Else and keep the
                    ' previous dataLow.
                    If (uiPID < 118) Or (uiPID > 121) Then
                        If dataHigh = "Steady On" Then
                            dataLow = ""
                        ElseIf dataHigh.Contains("FPM") Then
                            dataLow = bit2
                        End If
                    Else
                    End If
            End Select
        End If
    End Sub

    Public Function GetMID() As UInt16
        Return uiMID
    End Function

    Public Function GetPID() As UInt16
        Return uiPID
    End Function

    ''' <summary>
    ''' Joins the two encoded bytes: "120 FPM" (48) with DataLow flags 15 gives 63.
    ''' </summary>
    Public Function GetData() As UInt16
        uiDATA = CUShort(uiHiByte Or uiLowByte)
        Return Me.uiDATA
    End Function

    Public Function GetSMID() As String
        Return sMID
    End Function

    Public Function GetSPID() As String
        Return sPID
    End Function

    ''' <summary>
    ''' The separator is always included, even when FormatString left dataLow empty.
    ''' </summary>
    Public Function GetSDATA() As String
        sDATA = String.Format("{0}, {1}", dataHigh, dataLow)
        Return sDATA
    End Function
End Class
