' Turns relay settings chosen as text into function records and keeps their one-byte checksums.
' Each record has a start copy at FunctPosition in allData(ArrayPosition) and an end copy at
' FunctPosition + dataOffPos in allData(endArrayPosition). RelayPid and ExtRelayPid add each
' setting's bit value to the shared total Main.pidData. They then rewrite both copies from that
' total and count the call in Main.relayPIDFunc. A pattern string must come first, because it
' resets that counter and sets the target count in Main.relayPIDFlag. RelayPid moves FunctPosition
' on once the target is reached. ClearFunctData resets the slots and the shared state; PatternPos
' finds a free slot, and TotalCalcCkSum closes the record set.
Partial Module DataControl

    ''' <summary>
    ''' Handles one setting per call. A pattern string chooses how many calls make up the record,
    ''' and each later modifier call adds its bits to the same record. After each call the start
    ''' copy holds the running total plus 1, and the end copy holds the running total.
    ''' </summary>
    Public Sub RelayPid(ByVal relayPIDData As String)
        ' Pattern code for bits 4 to 6: 0 means steady, and 16 to 80 are the five flash rates. It
        ' stays 0 for modifier strings.
        Dim functPIDFlag As Integer
        Dim Data As Integer
        Dim dataOn As Integer
        Dim dataOff As Integer
        Dim dataData As Integer
        ' Each recognised string sets only its own bit field, so the sum at the end acts like a
        ' bitwise OR. This holds as long as each field is given once per record. Any recognised
        ' string sets Main.relayFuncFlag to 1.
        Select Case relayPIDData
            Case "Steady On"
                functPIDFlag = 0
                ' A target of 3 means this call plus two modifier calls complete the record.
                ' Flashing patterns use 4, which means three modifier calls.
                Main.relayPIDFlag = 3
                ' For these MID/PID pairs the record takes no polarity step. The target drops by
                ' two, and the dataOn bit (2) is forced on here instead.
                If allData(ArrayPosition).funcData(Main.FunctPosition).functMID = 124 Then
                    If allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 122 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 123 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 124 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 125 Then
                        Main.relayPIDFlag = 1
                        dataOn = 2
                    End If
                End If
                ' Same shortcut for MID 128, which covers a wider PID set (112 to 117 and 122 to
                ' 125). After it, Steady On needs one call and a flashing pattern needs two.
                If allData(ArrayPosition).funcData(Main.FunctPosition).functMID = 128 Then
                    If allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 112 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 113 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 114 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 115 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 116 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 117 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 122 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 123 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 124 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 125 Then
                        Main.relayPIDFlag = 1
                        dataOn = 2
                    End If
                End If
                ' Zeroing the call counter marks this as the first call of a new record. Only
                ' pattern strings reset it, so modifiers always count on from the last pattern.
                Main.relayPIDFunc = 0
                Main.relayFuncFlag = 1 'This flag indecates if active high or active low is selected
            ' Flashing patterns differ only in the value placed in bits 4 to 6: 16, 32, 48, 64 or
            ' 80 for 75, 90, 120, 200 and 300 FPM.
            Case "Flashing (75 FPM)"
                functPIDFlag = 16
                Main.relayPIDFlag = 4
                If allData(ArrayPosition).funcData(Main.FunctPosition).functMID = 124 Then
                    If allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 122 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 123 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 124 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 125 Then
                        Main.relayPIDFlag = 2
                        dataOn = 2
                    End If
                End If
                If allData(ArrayPosition).funcData(Main.FunctPosition).functMID = 128 Then
                    If allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 112 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 113 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 114 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 115 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 116 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 117 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 122 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 123 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 124 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 125 Then
                        Main.relayPIDFlag = 2
                        dataOn = 2
                    End If
                End If
                Main.relayPIDFunc = 0
                Main.relayFuncFlag = 1 'This flag indecates if active high or active low is selected
            Case "Flashing (90 FPM)"
                functPIDFlag = 32
                Main.relayPIDFlag = 4
                If allData(ArrayPosition).funcData(Main.FunctPosition).functMID = 124 Then
                    If allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 122 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 123 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 124 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 125 Then
                        Main.relayPIDFlag = 2
                        dataOn = 2
                    End If
                End If
                If allData(ArrayPosition).funcData(Main.FunctPosition).functMID = 128 Then
                    If allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 112 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 113 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 114 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 115 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 116 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 117 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 122 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 123 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 124 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 125 Then
                        Main.relayPIDFlag = 2
                        dataOn = 2
                    End If
                End If
                Main.relayPIDFunc = 0
                Main.relayFuncFlag = 1 'This flag indecates if active high or active low is selected
            Case "Flashing (120 FPM)"
                functPIDFlag = 48
                Main.relayPIDFlag = 4
                If allData(ArrayPosition).funcData(Main.FunctPosition).functMID = 124 Then
                    If allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 122 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 123 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 124 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 125 Then
                        Main.relayPIDFlag = 2
                        dataOn = 2
                    End If
                End If
                If allData(ArrayPosition).funcData(Main.FunctPosition).functMID = 128 Then
                    If allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 112 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 113 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 114 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 115 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 116 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 117 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 122 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 123 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 124 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 125 Then
                        Main.relayPIDFlag = 2
                        dataOn = 2
                    End If
                End If
                Main.relayPIDFunc = 0
                Main.relayFuncFlag = 1 'This flag indecates if active high or active low is selected
            Case "Flashing (200 FPM)"
                functPIDFlag = 64
                Main.relayPIDFlag = 4
                If allData(ArrayPosition).funcData(Main.FunctPosition).functMID = 124 Then
                    If allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 122 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 123 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 124 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 125 Then
                        Main.relayPIDFlag = 2
                        dataOn = 2
                    End If
                End If
                If allData(ArrayPosition).funcData(Main.FunctPosition).functMID = 128 Then
                    If allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 112 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 113 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 114 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 115 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 116 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 117 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 122 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 123 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 124 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 125 Then
                        Main.relayPIDFlag = 2
                        dataOn = 2
                    End If
                End If
                Main.relayPIDFunc = 0
                Main.relayFuncFlag = 1 'This flag indecates if active high or active low is selected
            Case "Flashing (300 FPM)"
                functPIDFlag = 80
                Main.relayPIDFlag = 4
                If allData(ArrayPosition).funcData(Main.FunctPosition).functMID = 124 Then
                    If allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 122 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 123 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 124 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 125 Then
                        Main.relayPIDFlag = 2
                        dataOn = 2
                    End If
                End If
                If allData(ArrayPosition).funcData(Main.FunctPosition).functMID = 128 Then
                    If allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 112 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 113 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 114 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 115 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 116 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 117 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 122 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 123 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 124 _
                    Or allData(ArrayPosition).funcData(Main.FunctPosition).functPID = 125 Then
                        Main.relayPIDFlag = 2
                        dataOn = 2
                    End If
                End If
                Main.relayPIDFunc = 0
                Main.relayFuncFlag = 1 'This flag indecates if active high or active low is selected
            ' The polarity, phase and off-state strings each set one bit (2, 4 or 8) or leave it
            ' clear. They keep the target and counter set by the last pattern call.
            Case "Active High"
                dataOn = 2
                Main.relayFuncFlag = 1 'This flag indecates if active high or active low is selected
            Case "Active Low"
                dataOn = 0
                Main.relayFuncFlag = 1 'This flag indecates if active high or active low is selected
            Case "Phase A"
                dataData = 4
                Main.relayFuncFlag = 1 'This flag indecates if active high or active low is selected
            Case "Phase B"
                dataData = 0
                Main.relayFuncFlag = 1 'This flag indecates if active high or active low is selected
            Case "Open Off"
                dataOff = 0
                Main.relayFuncFlag = 1 'This flag indecates if active high or active low is selected
            Case "Inverse Off"
                dataOff = 8
                Main.relayFuncFlag = 1 'This flag indecates if active high or active low is selected
            ' For an unrecognised string the flag is cleared and the method returns at once.
            ' Nothing is added to pidData, no record is written and the counter stays as it was.
            Case Else
                Main.relayFuncFlag = 0 'This flag indecates if active high or active low is selected
                Exit Sub
        End Select

        ' Example, starting from pidData = 0 with a record not in the shortcut lists. Flashing
        ' (120 FPM) gives 48. Active High adds 2 (50), Phase A adds 4 (54) and Inverse Off adds 8
        ' (62). The start copy ends at 63 and the end copy at 62.
        Data = dataOn + dataData + dataOff + functPIDFlag
        ' The total builds up across every call until ClearFunctData zeroes it. It is added to
        ' even on calls that write nothing below.
        Main.pidData += Data
        ' Writes only while the record is still short of its target. A call made after the target
        ' is reached changes pidData but not the stored records.
        If Main.relayPIDFunc <> Main.relayPIDFlag Then
            ' The added 1 sets bit 0 in the start copy only. This is the one bit that tells the
            ' start copy apart from the end copy.
            allData(ArrayPosition).funcData(Main.FunctPosition).functData = Main.pidData + 1
            ' The end copy sits dataOffPos slots further on in the end array. It stores the same
            ' bits with bit 0 clear.
            allData(endArrayPosition).funcData(Main.FunctPosition + dataOffPos).functData = Main.pidData
            ' Both checksums are recomputed each time, because the data byte changes on every
            ' counted call.
            CalcCkSum(Main.FunctPosition)
            Main.relayPIDFunc += 1
        End If

        ' When the count meets the target, the next setting goes to the next slot. The test is not
        ' inside the write block. So a modifier call made once the target is already met still
        ' moves FunctPosition on by one, without writing anything.
        If Main.relayPIDFunc = Main.relayPIDFlag Then
            Main.FunctPosition += 1
        End If
    End Sub

    ''' <summary>
    ''' Encodes an extended relay pattern or the alternate-relay bit into the current record. It
    ''' uses the same total and dual-copy writes as RelayPid, but it never moves FunctPosition on.
    ''' </summary>
    Public Sub ExtRelayPid(ByVal extrelayPIDData As String)
        Dim dataOn As Integer
        Dim totalData As Integer
        Dim currentFlag As Integer
        Dim extfuncFlag As Integer
        ' Pattern strings put a code from 0 to 192, in steps of 16, into bits 4 to 7. Every
        ' pattern string except "Alternate Relay" also zeroes the call counter and so starts a new
        ' count.
        Select Case extrelayPIDData
            Case "Fed Pulse"
                dataOn = 0
                Main.extRelayFuncFlag = 1
                Main.relayPIDFunc = 0
            Case "Quad Flash"
                dataOn = 16
                Main.extRelayFuncFlag = 1
                Main.relayPIDFunc = 0
            Case "Double Flash"
                dataOn = 32
                Main.extRelayFuncFlag = 1
                Main.relayPIDFunc = 0
            Case "Action Flash"
                dataOn = 48
                Main.extRelayFuncFlag = 1
                Main.relayPIDFunc = 0
            Case "Variable Flash"
                dataOn = 64
                Main.extRelayFuncFlag = 1
                Main.relayPIDFunc = 0
            Case "Steady Pulse"
                dataOn = 80
                Main.extRelayFuncFlag = 1
                Main.relayPIDFunc = 0
            Case "Flashing 75 FPM"
                dataOn = 96
                Main.extRelayFuncFlag = 1
                Main.relayPIDFunc = 0
            Case "Flashing 90 FPM"
                dataOn = 112
                Main.extRelayFuncFlag = 1
                Main.relayPIDFunc = 0
            Case "Flashing 120 FPM"
                dataOn = 128
                Main.extRelayFuncFlag = 1
                Main.relayPIDFunc = 0
            Case "Flashing 200 FPM"
                dataOn = 144
                Main.extRelayFuncFlag = 1
                Main.relayPIDFunc = 0
            Case "Flashing 300 FPM"
                dataOn = 160
                Main.extRelayFuncFlag = 1
                Main.relayPIDFunc = 0
            Case "Random Flash"
                dataOn = 176
                Main.extRelayFuncFlag = 1
                Main.relayPIDFunc = 0
            Case "Alternate Random"
                dataOn = 192
                Main.extRelayFuncFlag = 1
                Main.relayPIDFunc = 0
            ' Alternate Relay sets bit 2 (value 4) and keeps the counter. It acts as a modifier on
            ' the pattern already chosen.
            Case "Alternate Relay"
                extfuncFlag = 4
                Main.extRelayFuncFlag = 1
            Case Else
                Main.extRelayFuncFlag = 0 'This flag indecates if active high or active low is selected
                Exit Sub
        End Select

        ' Example: Double Flash (32) followed by Alternate Relay (4) gives a total of 36 from
        ' zero. The start copy then holds 37 and the end copy holds 36.
        totalData = extfuncFlag + dataOn
        Main.pidData += totalData
        currentFlag = Main.relayPIDFunc
        Dim testFlag As Integer = Main.relayPIDFlag
        ' The gate uses the target left in Main.relayPIDFlag by the last RelayPid pattern call. If
        ' the counter already equals that target, nothing is written.
        If Main.relayPIDFunc <> Main.relayPIDFlag Then
            ' As in RelayPid, the start copy gets the total plus 1 and the end copy gets the bare
            ' total.
            allData(ArrayPosition).funcData(Main.FunctPosition).functData = Main.pidData + 1
            allData(endArrayPosition).funcData(Main.FunctPosition + dataOffPos).functData = Main.pidData
            CalcCkSum(Main.FunctPosition)

            Main.relayPIDFunc += 1
        End If

    End Sub

    ''' <summary>
    ''' Gives the start copy at positionCK its checksum, then gives the end copy dataOffPos slots
    ''' later its own. Each checksum is the byte that makes MID + PID + data + checksum equal 0 mod
    ''' 256.
    ''' </summary>
    Public Sub CalcCkSum(ByVal positionCK As Integer)
        Dim Data0 As Integer = allData(ArrayPosition).funcData(positionCK).functMID
        Dim Data1 As Integer = allData(ArrayPosition).funcData(positionCK).functPID
        Dim Data2 As Integer = allData(ArrayPosition).funcData(positionCK).functData
        ' XOR with 255, add 1 and mask gives (256 minus the low byte of the sum) mod 256, even for
        ' sums above 255. For example, MID 128 + PID 112 + data 39 = 279, whose low byte is 23, so
        ' the checksum is 233, and 279 + 233 = 512.
        allData(ArrayPosition).funcData(positionCK).functckSum = (((Data0 + Data1 + Data2) Xor 255) + 1) And 255

        ' The end copy holds different data (no bit 0), so it needs its own checksum.
        Data0 = allData(endArrayPosition).funcData(positionCK + dataOffPos).functMID
        Data1 = allData(endArrayPosition).funcData(positionCK + dataOffPos).functPID
        Data2 = allData(endArrayPosition).funcData(positionCK + dataOffPos).functData
        allData(endArrayPosition).funcData(positionCK + dataOffPos).functckSum = (((Data0 + Data1 + Data2) Xor 255) + 1) And 255
    End Sub
    ''' <summary>
    ''' Uses the same checksum formula for up to three records. One is in the start array, and the
    ''' other two are in the end array at the absolute indices given; dataOffPos is not added here.
    ''' </summary>
    Public Sub StepCalcCkSum(ByVal positionCK As Integer, ByVal positionMomenOffBK As Integer, ByVal positionOffCK As Integer)
        Dim Data0 As Integer = allData(ArrayPosition).funcData(positionCK).functMID
        Dim Data1 As Integer = allData(ArrayPosition).funcData(positionCK).functPID
        Dim Data2 As Integer = allData(ArrayPosition).funcData(positionCK).functData
        Dim test As Integer = Data0 + Data1 + Data2
        allData(ArrayPosition).funcData(positionCK).functckSum = ((test Xor 255) + 1) And 255
        ' 99 is used as a "none" value, and it skips the middle record in the end array.
        If positionMomenOffBK <> 99 Then
            Data0 = allData(endArrayPosition).funcData(positionMomenOffBK).functMID
            Data1 = allData(endArrayPosition).funcData(positionMomenOffBK).functPID
            Data2 = allData(endArrayPosition).funcData(positionMomenOffBK).functData
            test = Data0 + Data1 + Data2
            allData(endArrayPosition).funcData(positionMomenOffBK).functckSum = ((test Xor 255) + 1) And 255
        End If
        ' The positionOffCK record is always recomputed, whatever the middle argument is.
        Data0 = allData(endArrayPosition).funcData(positionOffCK).functMID
        Data1 = allData(endArrayPosition).funcData(positionOffCK).functPID
        Data2 = allData(endArrayPosition).funcData(positionOffCK).functData
        test = Data0 + Data1 + Data2
        allData(endArrayPosition).funcData(positionOffCK).functckSum = ((test Xor 255) + 1) And 255
    End Sub
    ''' <summary>
    ''' Positions 0 to 19, the ones saved and sent, are summed. CHKSum makes those twenty
    ''' checksums plus CHKSum total 0 mod 256, so a sum of 300 gives 212.
    ''' </summary>
    Public Sub TotalCalcCkSum()
        Dim temp As Integer = 0
        Dim pos As Integer
        ' Each checksum is at most 255, so the total is at most 5100. The formula still gives the
        ' right negation mod 256 because only the low byte counts. Position 20 is not included.
        For pos = 0 To 19
            temp += allData(ArrayPosition).funcData(pos).functckSum
        Next
        allData(ArrayPosition).CHKSum = ((temp Xor 255) + 1) And 255
    End Sub

    ''' <summary>
    ''' Searches the slots from the top down for an unused one, marked by MID &amp;HFF. It sets
    ''' dataPosition to the highest-numbered such slot.
    ''' </summary>
    Public Sub PatternPos()
        Dim tempPos As Integer
        Dim tempFunct As Byte = &HFF

        ' ArrayPosition 3 has 20 usable slots, so the search starts at 19. Every other array is
        ' searched from slot 9.
        If ArrayPosition = 3 Then
            tempPos = 19
        Else
            tempPos = 9
        End If

Start:
        ' The first match found is the highest free slot, and the method stops there.
        If tempFunct = allData(ArrayPosition).funcData(tempPos).functMID Then
            dataPosition = tempPos
            Exit Sub
        Else
            tempPos -= 1
        End If
        ' The loop ends when tempPos reaches 0, so slot 0 is never tested. If slots 1 to the start
        ' position are all in use, dataPosition keeps its previous value.
        If tempPos <> 0 Then
            GoTo Start
        End If


    End Sub


    ''' <summary>
    ''' Sets every slot's fields to &amp;HFF, the value PatternPos treats as free, and resets the
    ''' record-building state. The clearing is skipped on the call made while the startup flag is
    ''' set.
    ''' </summary>
    Public Sub ClearFunctData()
        Dim pos As Integer
        If Not Main.startupFlag Then
            ' Slots 0 to 20 are cleared, which is one more slot than TotalCalcCkSum sums.
            For pos = 0 To 20
                allData(ArrayPosition).funcData(pos).functMID = &HFF
                allData(ArrayPosition).funcData(pos).functPID = &HFF
                allData(ArrayPosition).funcData(pos).functData = &HFF
                allData(ArrayPosition).funcData(pos).functckSum = &HFF
                ' When ArrayPosition is 3, the same slots in allData(27) are cleared as well, so
                ' the two arrays stay in step.
                If ArrayPosition = 3 Then
                    allData(27).funcData(pos).functMID = &HFF
                    allData(27).funcData(pos).functPID = &HFF
                    allData(27).funcData(pos).functData = &HFF
                    allData(27).funcData(pos).functckSum = &HFF
                End If
            Next
            ' A zero total and slot 0 mean the next RelayPid pattern call starts a fresh record at
            ' the first slot.
            Main.pidData = 0
            Main.FunctPosition = 0
            Main.sigStepPosition1 = 0
            ' The four step positions start 4 apart, at 0, 4, 8 and 12.
            Main.sigStepPosition2 = &H4
            Main.sigStepPosition3 = &H8
            Main.sigStepPosition4 = &HC
        End If

        ' Both flags are cleared whether or not the data was cleared. This is why only the first
        ' call after startup leaves the slots in place.
        Main.startupFlag = False
        Main.openFlag = False
    End Sub


End Module
