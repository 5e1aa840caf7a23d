' Translates between light bar commands and display text in both directions. The two-string
' ProcessINFO turns a UI function name and state into a PID code and a data value, which GetuiPID
' and GetuiData read back. The UInt32 ProcessINFO splits a captured ID into node, PID and data
' bytes and turns them into text, which the string properties read back. A field that a call does
' not set keeps its value from the previous call.
Imports System

Public Class LightBar

#Region "Light Bar Class Variables"
    Private uiLBID As UInt32       'Full Header ID
    Private Const nodeName As String = "Lightbar"
    ''' <summary>
    ''' Serves as the node code that GetuiMID returns and as the byte a captured ID must carry to be
    ''' named Lightbar.
    ''' </summary>
    Private Const uiMID As UInt16 = &H72           'The MID of the object
    Private uiPID As UInt16
    Private uiDATA As Int16
    Private sMID As String
    Private sPID As String
    Private sDATA As String
#End Region



#Region "Subroutines used by the Visual Interface to Process Information to be sent to the Light Bar"

    Public Overloads Sub ProcessINFO(ByVal PID As String, ByVal DATA As String)
        ' Reset to -1 so that the ON/OFF fallback below runs only when no case has chosen a value.
        uiDATA = -1

        Try
            If PID.StartsWith("Intersection") Then
                uiPID = &H21
                If DATA.StartsWith("Intersection Pattern") Then
                    ' The combo box index becomes the pattern number. An index of -1, meaning
                    ' nothing is selected, leaves the marker in place so the fallback decides.
                    uiDATA = CType(AdvancedMode.cmbLBInterPattern.SelectedIndex, Int16)
                End If
            Else
                Select Case PID
                    Case "Cruise Lights"
                        uiPID = &H31
                        ' Cruise sets 0, 1 or 2 directly, so the fallback never overrides it.
                        If DATA = "Cruise Light" Then
                            uiDATA = 1
                        ElseIf DATA = "Cruise Light II" Then
                            uiDATA = 2
                        Else
                            uiDATA = 0
                        End If
                    Case "Steady Burn"
                        uiPID = &H30
                    Case "Left Alley"
                        uiPID = &H40
                    Case "Right Alley"
                        uiPID = &H41
                    Case "Takedowns"
                        uiPID = &H42
                    Case "Jog Left"
                        uiPID = &H43
                    Case "Jog Right"
                        uiPID = &H44
                    Case "Work Light"
                        uiPID = &H45
                    Case "Scene Left"
                        uiPID = &H48
                    Case "Scene Right"
                        uiPID = &H47
                    Case "Scene Light"
                        uiPID = &H46
                    Case "Front Light Cutoff"
                        uiPID = &H61
                    Case "Flash Takedown/Alley"
                        uiPID = &H64
                    Case "Dimming"
                        uiPID = &H65
                    Case "Driver Side End Cutoff"
                        uiPID = &H68
                    Case "Passenger Side End Cutoff"
                        uiPID = &H69
                    Case "Rear Scene"
                        uiPID = &H6B
                End Select
            End If
            ' An unmatched PID name leaves uiPID from the previous call. Here "ON" gives 1 and
            ' "OFF" gives 0, while any other text, including empty, keeps -1, which GetuiData
            ' reports as 0.
            If uiDATA = -1 Then
                Select Case DATA
                    Case "ON"
                        uiDATA = 1
                    Case "OFF"
                        uiDATA = 0
                    Case ""
                End Select
            End If

        Catch ex As Exception
            Trace.TraceError("Lightbar Error: {0}", ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Processes the StateItem information for the LightBar to display in the Vehicle Status screen of the GUI.
    ''' </summary>
    ''' <param name="ID">The ID that has been captured.</param>
    Public Overloads Sub ProcessINFO(ByVal ID As UInt32)
        ' sDATA is cleared each call because the fallback below tests it for empty. sMID and sPID
        ' are not cleared, so an unknown node or PID keeps the previous text.
        sDATA = ""
        uiLBID = ID

        ' Unlike the ILS and message board decoders, this reads the node from bits 23-16, the PID
        ' from bits 15-8 and the data from the low byte. For ID = &H723101, MID &H72 names
        ' Lightbar, PID &H31 is Cruise Mode and data 1 gives "Cruise Light".
        Dim MID As Byte = CType(ID >> 16 And 255, Byte)
        Dim PID As Byte = CType(ID >> 8 And 255, Byte)
        Dim DATA As Byte = CType(ID And 255, Byte)

        Try
            Select Case MID
                Case uiMID
                    sMID = nodeName
            End Select

            Select Case PID
                Case &H21
                    sPID = "Intersection Patterns"
                    ' Data 4 gives "Intersection Pattern 4", while data 0 gives "OFF".
                    If DATA > 0 Then
                        sDATA = "Intersection Pattern "
                        sDATA &= DATA.ToString
                    Else
                        sDATA = "OFF"
                    End If
                Case &H30
                    sPID = "Steady Burn"
                Case &H31
                    sPID = "Cruise Mode"
                    If DATA = 1 Then
                        sDATA = "Cruise Light"
                    ElseIf DATA = 2 Then
                        sDATA = "Cruise Light II"
                    End If
                Case &H38
                    sPID = "White Light Cutoff"
                Case &H40
                    sPID = "Left Alley"
                Case &H41
                    sPID = "Right Alley"
                Case &H42
                    sPID = "Take Down"
                Case &H43
                    sPID = "Jog Left"
                Case &H44
                    sPID = "Jog Right"
                Case &H45
                    sPID = "Work Lights"
                Case &H46
                    sPID = "Scene Light"
                Case &H47
                    sPID = "Scene Right"
                Case &H48
                    sPID = "Scene Left"
                Case &H61
                    sPID = "Front Light Cutoff"
                Case &H62
                    sPID = "Rear Light Cutoff"
                Case &H64
                    sPID = "Flash Takedown/Alley"
                Case &H65
                    sPID = "Dimming LB"
                ' PID &H66 matches but sets no name, so sPID keeps its previous text.
                Case &H66
                Case &H68
                    sPID = "Driver Side End Cutoff"
                Case &H69
                    sPID = "Passenger Side End Cutoff"
                Case &H6B
                    sPID = "Rear Scene"
            End Select

            ' Reached whenever no case above set text, such as Cruise Mode with data 0 or any
            ' on/off PID. Data 0 shows "OFF", while 1 and other values leave the text empty. For
            ' ID = &H723000, Steady Burn shows "OFF".
            If sDATA = "" Then
                Select Case DATA
                    Case 0
                        sDATA = "OFF"
                    Case 1
                        sDATA = ""
                End Select
            End If

        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Functions to retrieve information from the LightBar Class"

    Public Function GetuiMID() As UInt16

        Return uiMID

    End Function

    'Gets the unique PID
    Public Function GetuiPID() As UInt16
        Return uiPID
    End Function

    'Gets the unique data value; 0 while ProcessINFO has set none
    Public Function GetuiData() As UInt16
        If uiDATA = -1 Then Return 0
        ' uiDATA is never below -1, so every value that reaches this line is nonnegative and
        ' converts without overflow.
        Return CType(uiDATA, UInt16)
    End Function

    ''' <summary>
    ''' The setters of the three string properties discard the value, so the text changes only
    ''' through the UInt32 ProcessINFO.
    ''' </summary>
    Public Property GetsMID() As String
        Get
            Return Me.sMID
        End Get
        Set(ByVal Value As String)
        End Set
    End Property

    Public Property GetsPID() As String
        Get
            Return Me.sPID
        End Get
        Set(ByVal Value As String)
        End Set
    End Property

    Public Property GetsDATA() As String
        Get
            Return Me.sDATA
        End Get
        Set(ByVal Value As String)

        End Set
    End Property
#End Region

End Class
