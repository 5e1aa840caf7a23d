' Decodes a message board header into text in the same way as the ILS decoder, but with a fixed
' node name and with PIDs that extend the pattern number past one byte. ProcessPID stores the raw
' ID and the ACK unchanged, then fills MBData, which GetData returns. The Get functions only read
' what the last call stored.
Imports System

Public Class MessageBoard

#Region "Class Variables"
    Private mbMID As UInt32                     'The full HeaderID
    Private nodeName As String = "Message Board "  'Name of the Message Board
    Private MBData As String = String.Empty     'The processed PID information
    Private intStatus As Byte = 0               'The ACK status of the message
#End Region

#Region "Subroutines"

    ''' <summary>
    ''' Processes the PID information for this class
    ''' </summary>
    ''' <param name="ID">The full Header ID</param>
    ''' <param name="ACK">The status parameter 0 = Failure,1 = Success, 2 = In Progress</param>
    Public Sub ProcessPID(ByVal ID As System.UInt32, Optional ByVal ACK As Byte = Nothing)

        mbMID = ID
        ' Unlike the ILS decoder, this stores any ACK value as given, and an omitted ACK stores 0.
        intStatus = ACK
        Dim mid As Byte = CType(ID >> 24 And 255, Byte)
        Dim pid As Byte = CType(ID >> 16 And 255, Byte)
        ' Held as UInt16 so that the offsets below can pass 255 without overflow.
        Dim data As UInt16 = CType(ID >> 8 And 255, UInt16)

        Try
            ' A PID not listed here keeps MBData from the previous call.
            Select Case pid
                Case &H21
                    MBData = "PATTERN: "
                    If data >= 1 Then
                        MBData &= data.ToString
                    Else
                        MBData &= "OFF"
                    End If
                Case &H22
                    MBData = "PATTERN: "
                    If data >= 0 Then
                        ' &H22 and &H23 address higher pattern ranges. Data 5 gives pattern 261
                        ' under &H22 and pattern 517 under &H23.
                        data = CType(data + 256, UInt16)
                        MBData &= data.ToString
                    End If
                Case &H23
                    MBData = "PATTERN: "
                    If data >= 0 Then
                        data = CType(data + 512, UInt16)
                        MBData &= data.ToString
                    End If
                Case &H25
                    MBData = "DIMMING LEVEL: "
                    ' Dimming accepts 1 to 100 and side lights accept 1 to 8. A value outside the
                    ' range still replaces MBData, with "Range Error" after the label.
                    If data >= 1 And data <= 100 Then
                        MBData &= data.ToString
                    Else
                        MBData &= "Range Error"
                    End If

                Case &H79
                    MBData = "SIDE LIGHTS PATTERN: "
                    If data >= 1 And data <= 8 Then
                        MBData &= data.ToString
                    Else
                        MBData &= "Range Error"
                    End If

            End Select

        Catch ex As Exception
            Trace.TraceError("MessageBoard Error: {0}", ex.ToString)
        End Try
    End Sub

    Public Function GetIndex() As UInt32
        Return mbMID
    End Function

    Public Function GetNodeName() As String
        Return nodeName
    End Function

    Public Function GetData() As String
        Return MBData
    End Function

    Public Function GetStatus() As Byte
        Return intStatus
    End Function

#End Region

End Class
