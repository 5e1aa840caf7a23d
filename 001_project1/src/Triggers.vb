''' <summary>
''' Decodes a two-byte trigger message, made of a function code and a state byte, into a text label
''' and a combined integer index. ProcessPID must run first: it overwrites the shared fields tFID
''' and TriggerData. GetIndex and GetData then read those fields back until the next call, so each
''' instance holds only the most recent message. GetNodeName returns a fixed prefix that no message
''' changes.
''' </summary>
Public Class Triggers
    Private tFID As Integer     ' as PID Index
    Private nodeName As String = "Trigger: "
    Private TriggerData As String = ""
    Private tempPID As String

    ''' <summary>
    ''' Computes the index as FID * 256 + DATA, then picks a label with an outer Select on the code
    ''' and an inner Select on the state. CKS is optional, so callers can pass only the two message
    ''' bytes.
    ''' </summary>
    Sub ProcessPID(ByVal FID As Byte, ByVal DATA As Byte, Optional ByVal CKS As Byte = 0)
        ' Example with FID &HA2 and DATA 1: &HA2 shifted left by 8 gives &HA200 (41472), and
        ' adding 1 gives 41473 (&HA201). The shift runs on the Integer field, so even FID &HFF
        ' with DATA &HFF fits, at 65535.
        tFID = FID
        tFID = tFID << 8
        tFID = tFID + DATA
        ' Clears the previous label so that a message with no matching code or state returns an
        ' empty string from GetData, not stale text.
        TriggerData = ""

        Try
            ' Only function codes &HA0 to &HAF with state 0 or 1 set TriggerData. Any other pair
            ' leaves it empty.
            Select Case FID
                Case &HA0
                    Select Case DATA
                        Case 0 : TriggerData = "PARK DISABLE OFF"
                        Case 1 : TriggerData = "PARK DISABLE"
                    End Select
                Case &HA1
                    Select Case DATA
                        Case 0 : TriggerData = "HORN RING TRANSFER OFF"
                        Case 1 : TriggerData = "HORN RING TRANSFER"
                    End Select
                Case &HA2
                    Select Case DATA
                        Case 0 : TriggerData = "INPUT1, SSP3000 RELAY OFF"
                        Case 1 : TriggerData = "INPUT1, SSP3000 RELAY ON"
                    End Select
                Case &HA3
                    Select Case DATA
                        Case 0 : TriggerData = "INPUT2, SSP3000 RELAY OFF"
                        Case 1 : TriggerData = "INPUT2, SSP3000 RELAY ON"
                    End Select
                Case &HA4
                    Select Case DATA
                        Case 0 : TriggerData = "INPUT3, SSP3000 RELAY OFF"
                        Case 1 : TriggerData = "INPUT3, SSP3000 RELAY ON"
                    End Select
                Case &HA5
                    Select Case DATA
                        Case 0 : TriggerData = "INPUT4, SSP3000 RELAY OFF"
                        Case 1 : TriggerData = "INPUT4, SSP3000 RELAY ON"
                    End Select
                Case &HA6
                    Select Case DATA
                        Case 0 : TriggerData = "EQ CYCLE OFF"
                        Case 1 : TriggerData = "EQ CYCLE"
                    End Select
                Case &HA7
                    Select Case DATA
                        Case 0 : TriggerData = "EQ BRAKE OFF"
                        Case 1 : TriggerData = "EQ BRAKE"
                    End Select
                Case &HA8
                    Select Case DATA
                        Case 0 : TriggerData = "AIR HORN OFF"
                        Case 1 : TriggerData = "AIR HORN"
                    End Select
                Case &HA9
                    Select Case DATA
                        Case 0 : TriggerData = "AMBIENT LIGHT SENSOR OFF"
                        Case 1 : TriggerData = "AMBIENT LIGHT SENSOR ON"
                    End Select
                ' Codes &HAA through &HAF still give a non-empty placeholder that names the code
                ' and state, so a caller testing GetData for emptiness treats them as matched.
                Case &HAA
                    Select Case DATA
                        Case 0 : TriggerData = "&HAA, H00 NOT DEFINED"
                        Case 1 : TriggerData = "&HAA, H01 NOT DEFINED"
                    End Select
                Case &HAB
                    Select Case DATA
                        Case 0 : TriggerData = "&HAB, H00 NOT DEFINED"
                        Case 1 : TriggerData = "&HAB, H01 NOT DEFINED"
                    End Select
                Case &HAC
                    Select Case DATA
                        Case 0 : TriggerData = "&HAC, H00 NOT DEFINED"
                        Case 1 : TriggerData = "&HAC, H01 NOT DEFINED"
                    End Select
                Case &HAD
                    Select Case DATA
                        Case 0 : TriggerData = "&HAD, H00 NOT DEFINED"
                        Case 1 : TriggerData = "&HAD, H01 NOT DEFINED"
                    End Select
                Case &HAE
                    Select Case DATA
                        Case 0 : TriggerData = "&HAE, H00 NOT DEFINED"
                        Case 1 : TriggerData = "&HAE, H01 NOT DEFINED"
                    End Select
                Case &HAF
                    Select Case DATA
                        Case 0 : TriggerData = "&HAF, H00 NOT DEFINED"
                        Case 1 : TriggerData = "&HAF, H01 NOT DEFINED"
                    End Select
            End Select
        Catch ex As Exception
            ' The exception is logged through Trace and swallowed, so the caller is not told. tFID
            ' already holds the new index when this runs.
            Trace.TraceError("Triggers Error: {0}", ex.ToString())
        End Try
    End Sub

    ' this subroutine returns the derived FID from the 
    ' correctly delineated ByteStream
    Function GetIndex() As Integer
        ' Returns 0 if ProcessPID has never been called, since an Integer field starts at zero.
        Return tFID
    End Function

    Function GetNodeName() As String
        ' This value is the same for every message and does not depend on ProcessPID.
        Return nodeName
    End Function

    Function GetData() As String
        ' Empty when the latest message was not matched.
        Return TriggerData
    End Function

End Class
