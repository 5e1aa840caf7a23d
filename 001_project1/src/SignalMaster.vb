' Converts lightbar settings in both directions between display strings and a numeric module ID,
' parameter ID and data value. The string overload of ProcessINFO encodes into uiMID, uiPID and
' uiDATA, reading the warning-step choice from combo boxes on AdvancedMode. The UInt32 overload
' decodes a packed ID into sMID, sPID and sDATA. Because the overloads write separate fields,
' GetMID, GetPID and GetData reflect only encoding, and the three string properties reflect only
' decoding. Inputs that match no case leave the previous values in place.
Option Strict On
Option Explicit On

''' <summary>
''' Used to process SignalMaster data.
''' </summary>
Public Class SignalMaster
    ''' <summary>
    ''' This is the last packed ID passed to the decoding overload.
    ''' </summary>
    Private uiSMID As UInt32
    Const nodeName As String = "Signal Master"
    ''' <summary>
    ''' Module IDs for the front and rear lightbars and parameter IDs for the 8-head and 6-head
    ''' bars. Encoding and decoding share these values.
    ''' </summary>
    Const LightbarFrontMID As UInt16 = 117
    Const LightbarRearMID As UInt16 = 116
    Const SM8HD As UInt16 = 80
    Const SM6HD As UInt16 = 81

    Private uiMID As UInt16
    Private uiPID As UInt16
    Private uiDATA As UInt16
    Private sMID As String
    Private sPID As String
    Private sDATA As String

    ''' <summary>
    ''' The PID string is matched only on its first character, so any text starting with 8 or 6
    ''' selects the 8-head or 6-head parameter. A MID other than the two lightbar names changes
    ''' nothing, and exceptions go to trace output rather than to the caller.
    ''' </summary>
    Public Sub ProcessINFO(ByVal MID As String, ByVal PID As String, ByVal DATA As String)
        Try
            If MID = "Lightbar Front" Then
                uiMID = LightbarFrontMID
                If PID.StartsWith("8") Then
                    uiPID = SM8HD
                    ' A warning pattern takes its value from the combo box's selected index plus
                    ' 3, so index 1 gives data 4, which the decoder reads back as "Warn Step 1".
                    ' The other four strings have fixed values 0 to 3.
                    If DATA.StartsWith("Warn") Then
                        uiDATA = CUShort(AdvancedMode.cmbSM8LBFront.SelectedIndex + &H3)
                    ElseIf DATA = "OFF" Then
                        uiDATA = &H0US
                    ElseIf DATA = "Left Arrow" Then
                        uiDATA = &H1US
                    ElseIf DATA = "Center Arrow" Then
                        uiDATA = &H2US
                    ElseIf DATA = "Right Arrow" Then
                        uiDATA = &H3US
                    End If
                ElseIf PID.StartsWith("6") Then
                    uiPID = SM6HD
                    If DATA.StartsWith("Warn") Then
                        uiDATA = CUShort(AdvancedMode.cmbSM6LBFront.SelectedIndex + &H3)
                    ElseIf DATA = "OFF" Then
                        uiDATA = &H0US
                    ElseIf DATA = "Left Arrow" Then
                        uiDATA = &H1US
                    ElseIf DATA = "Center Arrow" Then
                        uiDATA = &H2US
                    ElseIf DATA = "Right Arrow" Then
                        uiDATA = &H3US
                    End If
                End If
            ElseIf MID = "Lightbar Rear" Then
                ' This uses the same mapping as the front lightbar but reads the rear combo boxes.
                uiMID = LightbarRearMID
                If PID.StartsWith("8") Then
                    uiPID = SM8HD
                    If DATA.StartsWith("Warn") Then
                        uiDATA = CUShort(AdvancedMode.cmbSM8LBRear.SelectedIndex + &H3)
                    ElseIf DATA = "OFF" Then
                        uiDATA = &H0US
                    ElseIf DATA = "Left Arrow" Then
                        uiDATA = &H1US
                    ElseIf DATA = "Center Arrow" Then
                        uiDATA = &H2US
                    ElseIf DATA = "Right Arrow" Then
                        uiDATA = &H3US
                    End If
                ElseIf PID.StartsWith("6") Then
                    uiPID = SM6HD
                    If DATA.StartsWith("Warn") Then
                        uiDATA = CUShort(AdvancedMode.cmbSM6LBRear.SelectedIndex + &H3)
                    ElseIf DATA = "OFF" Then
                        uiDATA = &H0US
                    ElseIf DATA = "Left Arrow" Then
                        uiDATA = &H1US
                    ElseIf DATA = "Center Arrow" Then
                        uiDATA = &H2US
                    ElseIf DATA = "Right Arrow" Then
                        uiDATA = &H3US
                    End If

                End If
            End If
        Catch ex As Exception
            Trace.TraceError("Signal Master Error: {0}", ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Decodes a packed ID: bits 16 to 23 give the module, bits 8 to 15 the parameter and bits 0 to
    ''' 7 the data. Masking keeps each within Byte range. For hex 745007 the module is 116, the
    ''' parameter 80 and the data 7, which gives the node name, "8-Head LB Rear" and "Warn Step 4".
    ''' </summary>
    Public Sub ProcessINFO(ByVal ID As UInt32)
        uiSMID = ID
        ' These locals shadow the fields of the same names, so decoding leaves GetMID, GetPID and
        ' GetData unchanged.
        Dim uiMID, uiPID, uiDATA As Byte
        uiMID = CByte((ID >> 16) And 255UL)
        uiPID = CByte((ID >> 8) And 255UL)
        uiDATA = CByte(ID And 255UL)
        Try
            ' Both lightbar modules share one display name and three other module bytes have their
            ' own names. Every remaining value falls to a generic name, so sMID is always
            ' assigned.
            Select Case uiMID
                Case LightbarRearMID
                    sMID = nodeName

                Case LightbarFrontMID
                    sMID = nodeName

                Case &H78US
                    sMID = "SSP3000"

                Case &H7DUS
                    sMID = "Rear Lower ILS"

                Case &H7EUS
                    sMID = "Rear Upper ILS"

                Case &H86US
                    sMID = "Rear CN SignalMaster"

                Case Else
                    sMID = "SignalMaster"
            End Select

            ' A parameter with no case here leaves sPID and sDATA as they were.
            Select Case uiPID
                Case SM8HD
                    ' sPID is set only for the two lightbar modules; any other module sending this
                    ' parameter keeps the previous sPID.
                    If uiMID = LightbarRearMID Then
                        sPID = "8-Head LB Rear"
                    ElseIf uiMID = LightbarFrontMID Then
                        sPID = "8-Head LB Front"
                    End If
                    ' Data 0 to 3 are the off and arrow states, 4 to 17 are warning steps numbered
                    ' data minus 3, and 18 and 19 are the split patterns. Larger values leave
                    ' sDATA unchanged.
                    Select Case uiDATA
                        Case &H0US
                            sDATA = "OFF"
                        Case &H1US
                            sDATA = "Left Arrow"
                        Case &H2US
                            sDATA = "Center Arrow"
                        Case &H3US
                            sDATA = "Right Arrow"
                        Case &H4US
                            sDATA = "Warn Step 1"
                        Case &H5US
                            sDATA = "Warn Step 2"
                        Case &H6US
                            sDATA = "Warn Step 3"
                        Case &H7US
                            sDATA = "Warn Step 4"
                        Case &H8US
                            sDATA = "Warn Step 5"
                        Case &H9US
                            sDATA = "Warn Step 6"
                        Case &HAUS
                            sDATA = "Warn Step 7"
                        Case &HBUS
                            sDATA = "Warn Step 8"
                        Case &HCUS
                            sDATA = "Warn Step 9"
                        Case &HDUS
                            sDATA = "Warn Step 10"
                        Case &HEUS
                            sDATA = "Warn Step 11"
                        Case &HFUS
                            sDATA = "Warn Step 12"
                        Case &H10US
                            sDATA = "Warn Step 13"
                        Case &H11US
                            sDATA = "Warn Step 14"
                        Case &H12US
                            sDATA = "SPLIT LEFT"
                        Case &H13US
                            sDATA = "SPLIT RIGHT"
                    End Select
                Case SM6HD
                    If uiMID = LightbarRearMID Then
                        sPID = "6-Head LB Rear"
                    ElseIf uiMID = LightbarFrontMID Then
                        sPID = "6-Head LB Front"
                    End If
                    ' The 6-head bar uses the same data table as the 8-head bar.
                    Select Case uiDATA
                        Case &H0US
                            sDATA = "OFF"
                        Case &H1US
                            sDATA = "Left Arrow"
                        Case &H2US
                            sDATA = "Center Arrow"
                        Case &H3US
                            sDATA = "Right Arrow"
                        Case &H4US
                            sDATA = "Warn Step 1"
                        Case &H5US
                            sDATA = "Warn Step 2"
                        Case &H6US
                            sDATA = "Warn Step 3"
                        Case &H7US
                            sDATA = "Warn Step 4"
                        Case &H8US
                            sDATA = "Warn Step 5"
                        Case &H9US
                            sDATA = "Warn Step 6"
                        Case &HAUS
                            sDATA = "Warn Step 7"
                        Case &HBUS
                            sDATA = "Warn Step 8"
                        Case &HCUS
                            sDATA = "Warn Step 9"
                        Case &HDUS
                            sDATA = "Warn Step 10"
                        Case &HEUS
                            sDATA = "Warn Step 11"
                        Case &HFUS
                            sDATA = "Warn Step 12"
                        Case &H10US
                            sDATA = "Warn Step 13"
                        Case &H11US
                            sDATA = "Warn Step 14"
                        Case &H12US
                            sDATA = "SPLIT LEFT"
                        Case &H13US
                            sDATA = "SPLIT RIGHT"
                    End Select
                ' Parameters 86 to 89 are on/off flags. Data 0 and 1 select their two texts and
                ' any other value leaves sDATA alone. sPID is not assigned for these parameters,
                ' so it keeps its earlier value.
                Case &H56US
                    Select Case uiDATA
                        Case &H0US
                            sDATA = " DIMMING OFF"
                        Case &H1US
                            sDATA = " DIMMING"
                    End Select
                Case &H57US
                    Select Case uiDATA
                        Case &H0US
                            sDATA = " LOW POWER OFF"
                        Case &H1US
                            sDATA = " LOW POWER"
                    End Select
                Case &H58US
                    Select Case uiDATA
                        Case &H0US
                            sDATA = " FAST OFF"
                        Case &H1US
                            sDATA = " FAST "
                    End Select

                Case &H59US
                    Select Case uiDATA
                        Case &H0US
                            sDATA = " EXTERNAL DATA OFF"
                        Case &H1US
                            sDATA = " EXTERNAL DATA"
                    End Select

            End Select
        Catch ex As Exception
            ' Failures are logged, not raised, and fields assigned before the exception keep their
            ' new values.
            Trace.TraceError("Signal Master Error: {0}", ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the value set by the string overload, which is zero until that overload matches a
    ''' lightbar name.
    ''' </summary>
    Public Function GetMID() As UInt16
        Return uiMID
    End Function

    Public Function GetPID() As UInt16
        Return uiPID
    End Function

    ''' <summary>
    ''' Returns the encoded data, which is not affected by the decoding overload.
    ''' </summary>
    Public Function GetData() As UInt16
        Return uiDATA
    End Function

    ''' <summary>
    ''' The setter discards its value, so this property changes only through the decoding overload.
    ''' </summary>
    Public Property GetSMID() As String
        Get
            Return sMID
        End Get
        Set(ByVal value As String)

        End Set
    End Property

    ''' <summary>
    ''' Like GetSMID, assignment has no effect, and decoding skips sPID for unmatched parameters and
    ''' the flag parameters.
    ''' </summary>
    Public Property GetSPID() As String
        Get
            Return sPID
        End Get
        Set(ByVal value As String)

        End Set
    End Property

    ''' <summary>
    ''' Returns the last decoded data text; the flag texts keep their leading space for display.
    ''' </summary>
    Public Property GetSDATA() As String
        Get
            Return sDATA
        End Get
        Set(ByVal value As String)

        End Set
    End Property
End Class
