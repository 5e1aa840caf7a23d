' Decodes one ILS message header into display text and keeps the last decoded values in fields
' that the Get functions return. ProcessPID must run first. It stores the raw ID and splits bits
' 31-24 into the node byte, bits 23-16 into the PID and bits 15-8 into the data byte, then maps
' them to fixed strings. The low byte is not read. Fields that a call leaves unmatched keep their
' values from the previous call, so an instance reflects the latest messages taken together.
Imports System

Public Class ILSSystem

#Region "Class Variables"
    Private ILSMID As UInt32                    'The full HeaderID
    Private nodeName As String
    Private ILSData As String                   'The processed PID information
    Private intStatus As Byte                   'The ACK status of the message
#End Region

#Region "Subroutines"

    ''' <summary>
    ''' Starts with empty text and status 0, so the Get functions return these until ProcessPID
    ''' runs.
    ''' </summary>
    Sub New()
        nodeName = ""
        ILSData = ""
        intStatus = 0
    End Sub

    ''' <summary>
    ''' Processes the PID information for this class
    ''' </summary>
    ''' <param name="ID">The full Header ID</param>
    ''' <param name="ACK">The status parameter 0 = Failure,1 = Success, 2 = In Progress</param>
    Public Sub ProcessPID(ByVal ID As System.UInt32, Optional ByVal ACK As Byte = Nothing)

        ILSMID = ID
        ' Shift binds tighter than And, so each line is (ID >> n) And 255. For ID = &H79210300
        ' this gives mid = &H79, pid = &H21 and data = 3.
        Dim mid As Byte = CType(ID >> 24 And 255, Byte)
        Dim pid As Byte = CType(ID >> 16 And 255, Byte)
        Dim data As Byte = CType(ID >> 8 And 255, Byte)

        Try
            Select Case mid
                Case &H79
                    nodeName = "FRONT ILS"
                Case &H7A
                    nodeName = "REAR LOWER ILS"
                Case &H7B
                    nodeName = "REAR UPPER ILS"
                ' Any other node byte still gets a generic name, so every call sets nodeName.
                Case Else
                    nodeName = "ILS"
            End Select

            Select Case pid
                Case &H21
                    ILSData = "ILS PATTERN: "
                    ' Data 3 gives "ILS PATTERN: 3", while data 0 replaces the prefix entirely.
                    If data >= 1 Then
                        ILSData &= data.ToString
                    Else
                        ILSData = "ILS PATTERN OFF"
                    End If
                Case &H30
                    ' A data value other than 0 or 1 matches no case, so ILSData keeps the text
                    ' from the previous call; a PID that is not listed does the same.
                    Select Case data
                        Case 0
                            ILSData = "STEADY RED OFF"
                        Case 1
                            ILSData = "STEADY BURN RED"
                    End Select
                Case &H31
                    Select Case data
                        Case 0
                            ILSData = "CRUISE LIGHTS OFF"
                        Case 1
                            ILSData = "CRUISE LIGHTS"
                    End Select
                Case &H42
                    Select Case data
                        Case 0
                            ILSData = "TAKE DOWN OFF"
                        Case 1
                            ILSData = "TAKE DOWN"
                    End Select
                Case &H61
                    Select Case data
                        Case 0
                            ILSData = "FRONTS ENABLED"
                        Case 1
                            ILSData = "FRONT CUT OFF"
                    End Select
                Case &H62
                    Select Case data
                        Case 0
                            ILSData = "REAR ENABLED"
                        Case 1
                            ILSData = "REAR CUT OFF"
                    End Select
                Case &H63
                    Select Case data
                        Case 0
                            ILSData = "INTERSECTION PATTERN OFF"
                        Case 1
                            ILSData = "ACTIVE INTERSECTION PATTERN"
                    End Select
                Case &H65
                    Select Case data
                        Case 0
                            ILSData = "DIMMING OFF"
                        Case 1
                            ILSData = "DIMMING"
                    End Select
            End Select

            ' Only 0 and 1 change intStatus, and an ACK of 2 or more leaves the previous status.
            ' An omitted ACK is Nothing, which is 0 for Byte, so it records failure.
            Select Case ACK
                Case 0     'Failure
                    intStatus = 0
                Case 1     'Success
                    intStatus = 1
            End Select

        Catch ex As Exception
            Trace.TraceError("ILS System Error: {0}", ex.ToString)
        End Try
    End Sub

    Public Function GetIndex() As UInt32
        Return ILSMID
    End Function

    Public Function GetNodeName() As String
        Return nodeName
    End Function

    Public Function GetData() As String
        Return ILSData
    End Function

    Public Function GetStatus() As Byte
        Return intStatus
    End Function

#End Region

End Class
