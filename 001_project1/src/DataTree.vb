' Scans the loaded configuration records in allData and raises a set of mode flags on Main for
' each siren or light function that some output slot is programmed with. LoadSirenState first
' clears those flags and several module-level flags. It then walks each record from index 1 to
' ArraySize and each function slot in it, comparing the slot's three code fields against fixed
' triples. Inside the scan a flag is only ever set to True, so afterwards each flag reports
' whether any slot anywhere holds a matching code, and a flag with no match stays cleared. allData
' must be filled before the call, and calling it again after new data is loaded rebuilds the Main
' flags from scratch.
Partial Module DataTree
    Private lbPointerTree As Integer
    Private count As Integer = 0
    Private relayCount As Integer
    ''' <summary>
    ''' These five flags and blnSMRearLbar are cleared on each load by LoadSirenState; the other
    ''' Boolean fields here are not touched by it.
    ''' </summary>
    Private ILSFrontFlag As Boolean
    Private ILSRearLFlag As Boolean
    Private ILSRearUFlag As Boolean
    Private SpecFrontFlag As Boolean
    Private SpecRearFlag As Boolean
    Private blnSMRearLbar As Boolean
    Private blnSMFrontLbar As Boolean
    Private blnSM8head As Boolean
    Private blnSM6head As Boolean
    Private blnSMFrontCN As Boolean
    Private blnSMRearCN As Boolean
    Private blnSMRUpperILS As Boolean
    Private blnRLowerILS As Boolean

    Public Sub LoadSirenState()

        ' Assigning 0 to a Boolean stores False. Clearing has to come before the scan because the
        ' loop can only set flags, so without it a function removed since the previous load would
        ' still read as in use.
        ILSFrontFlag = 0
        ILSRearLFlag = 0
        ILSRearUFlag = 0
        SpecFrontFlag = 0
        SpecRearFlag = 0
        blnSMRearLbar = 0
        ' Each Main flag is set to 0 here and later only to True, so after the call a flag holds
        ' one of just those two values: absent or present.
        Main.exclusiveWail = 0
        Main.exclusiveYelp = 0
        Main.exclusivePriority = 0
        Main.exclusiveMan = 0
        Main.exclusiveAirHorn = 0
        Main.exclusiveHiLow = 0
        Main.exclusiveUHiLow = 0
        Main.exclusiveUUHiLow = 0
        Main.exclusiveRadio = 0
        Main.exclusivePA = 0
        Main.exclusiveStandBy = 0
        Main.exclusiveCycle = 0
        Main.exclusiveBrake = 0
        Main.exclusiveHetro = 0
        Main.exclusiveFut = 0
        Main.exclusiveAirHorn = 0

        ' Index 0 of allData is never examined, and ArraySize itself is included, so ArraySize
        ' must not exceed the last index of allData. Each scanned record must hold at least ten
        ' funcData slots, and record 3 at least twenty. Otherwise indexing throws.
        For i = 1 To ArraySize
            ' Each output has ten function slots, 0 through 9, slide switch 3 twenty, 0 through 19;
            ' record 27 holds only slide switch 3's off records. A match in any slot marks the
            ' function as used.
            For j = 0 To If(i = 3, 19, If(i = 27, -1, 9))
                ' Every test requires functMID 115. functPID then picks the group: 112 for the
                ' tone codes carried in functData, while 114, 124 and 125 each need data 1.
                ' Different data values can raise the same flag: 64 and 66 both set exclusiveWail,
                ' 32 and 34 set exclusiveYelp, and 4 and 5 set exclusiveAirHorn. For example, a
                ' slot holding 115, 112, 66 fails the first test, passes the second and sets
                ' exclusiveWail, while a slot holding 115, 112, 3 matches no branch and changes
                ' nothing. No two branches test the same triple, so the order of the ElseIf chain
                ' does not change the outcome.
                If (allData(i).funcData(j).functMID = 115 And allData(i).funcData(j).functPID = 112 And allData(i).funcData(j).functData = 64) Then
                    '*****************************
                    'WAIL
                    '*****************************
                    Main.exclusiveWail = True
                ElseIf (allData(i).funcData(j).functMID = 115 And allData(i).funcData(j).functPID = 112 And allData(i).funcData(j).functData = 66) Then
                    '*****************************
                    'WAIL
                    '*****************************
                    Main.exclusiveWail = True
                ElseIf (allData(i).funcData(j).functMID = 115 And allData(i).funcData(j).functPID = 112 And allData(i).funcData(j).functData = 32) Then
                    '*****************************
                    'YELP
                    '*****************************
                    Main.exclusiveYelp = True
                ElseIf (allData(i).funcData(j).functMID = 115 And allData(i).funcData(j).functPID = 112 And allData(i).funcData(j).functData = 34) Then
                    '*****************************
                    'YELP
                    '*****************************
                    Main.exclusiveYelp = True
                ElseIf (allData(i).funcData(j).functMID = 115 And allData(i).funcData(j).functPID = 112 And allData(i).funcData(j).functData = 128) Then
                    '*****************************
                    'PRIORITY'
                    '*****************************
                    Main.exclusivePriority = True
                ElseIf (allData(i).funcData(j).functMID = 115 And allData(i).funcData(j).functPID = 112 And allData(i).funcData(j).functData = 2) Then
                    '*****************************
                    'MAN/KYPS
                    '*****************************
                    Main.exclusiveMan = True
                ElseIf (allData(i).funcData(j).functMID = 115 And allData(i).funcData(j).functPID = 112 And allData(i).funcData(j).functData = 4) Then
                    '*****************************
                    'AIRHORN
                    '*****************************
                    Main.exclusiveAirHorn = True
                ElseIf (allData(i).funcData(j).functMID = 115 And allData(i).funcData(j).functPID = 112 And allData(i).funcData(j).functData = 16) Then
                    '*****************************
                    'HiLow
                    '*****************************
                    Main.exclusiveHiLow = True
                ElseIf (allData(i).funcData(j).functMID = 115 And allData(i).funcData(j).functPID = 112 And allData(i).funcData(j).functData = 17) Then
                    '*****************************
                    'U-HiLow
                    '*****************************
                    Main.exclusiveUHiLow = True
                ElseIf (allData(i).funcData(j).functMID = 115 And allData(i).funcData(j).functPID = 112 And allData(i).funcData(j).functData = 18) Then
                    '*****************************
                    'UU-HiLow
                    '*****************************
                    Main.exclusiveUUHiLow = True
                ElseIf (allData(i).funcData(j).functMID = 115 And allData(i).funcData(j).functPID = 112 And allData(i).funcData(j).functData = 19) Then
                    '*****************************
                    '*Hetro
                    '*****************************
                    Main.exclusiveHetro = True
                ElseIf (allData(i).funcData(j).functMID = 115 And allData(i).funcData(j).functPID = 114 And allData(i).funcData(j).functData = 1) Then
                    '*****************************
                    '*Radio
                    '*****************************
                    Main.exclusiveRadio = True
                ElseIf (allData(i).funcData(j).functMID = 115 And allData(i).funcData(j).functPID = 124 And allData(i).funcData(j).functData = 1) Then
                    '*****************************
                    '*Cycle Lights
                    '*****************************
                    Main.exclusiveCycle = True
                ElseIf (allData(i).funcData(j).functMID = 115 And allData(i).funcData(j).functPID = 112 And allData(i).funcData(j).functData = 1) Then
                    '*****************************
                    '*Stand-By
                    '*****************************
                    Main.exclusiveStandBy = True
                ElseIf (allData(i).funcData(j).functMID = 115 And allData(i).funcData(j).functPID = 125 And allData(i).funcData(j).functData = 1) Then
                    '*****************************
                    '*Brake Lights
                    '*****************************
                    Main.exclusiveBrake = True
                ElseIf (allData(i).funcData(j).functMID = 115 And allData(i).funcData(j).functPID = 112 And allData(i).funcData(j).functData = 21) Then
                    '*****************************
                    '*FUT
                    '*****************************
                    Main.exclusiveFut = True
                ElseIf (allData(i).funcData(j).functMID = 115 And allData(i).funcData(j).functPID = 112 And allData(i).funcData(j).functData = 5) Then
                    '*****************************
                    '*Air-Horn
                    '*****************************
                    Main.exclusiveAirHorn = True
                End If
            Next j
        Next i

    End Sub

End Module
