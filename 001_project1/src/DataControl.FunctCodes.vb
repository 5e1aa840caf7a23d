''' <summary>
''' The one table of function codes, shared by FunctionLookUp (tree text to allData records) and
''' DataTree.LoadTree (records back to the tree). Each node text has exactly one row.
''' </summary>
Partial Module DataControl

    ''' <summary>
    ''' Record: one on/off record. Numbered and Pattern: the text ends in a number that is added to
    ''' DataOn (a Pattern record takes the highest free slot, see PatternPos). Parent: a node that
    ''' holds the MID (and PID) of its children and has no record of its own. Mode: the CTRLBtn
    ''' value. Relay and Ext: a record that RelayPid or ExtRelayPid fills from the node's children,
    ''' whose bits the RelayRate, RelayBit and ExtBit rows give.
    ''' </summary>
    Friend Enum FunctKind
        Record
        Numbered
        Pattern
        Parent
        Mode
        Relay
        RelayRate
        RelayBit
        Ext
        ExtBit
    End Enum

    ''' <summary>
    ''' Root is the category in the SSP3000 order (0 Button Control, 1 Control Head, 2 Lightbar,
    ''' 3 Signal Master, 4 Siren, 5 Relay, 6 External Relay, 7 ILS, 8 SpectraLux). A row with a
    ''' Group sits under a Parent row of the same Group; MID or PID 0 then means the parent's.
    ''' Ctl is the control whose handler adds the node, Ctl2 the SSP2000 radio or the level combo.
    ''' </summary>
    Friend Structure FunctCode
        Dim Text As String
        Dim Root As Integer
        Dim Group As Integer
        Dim Kind As FunctKind
        Dim MID As Integer
        Dim PID As Integer
        Dim DataOn As Integer
        Dim DataOff As Integer
        Dim Ctl As Control
        Dim Ctl2 As Control
    End Structure

    Private codes As List(Of FunctCode)
    Private codesForm As Main
    ''' <summary>
    ''' The parent row of the texts that follow it in the tree.
    ''' </summary>
    Private parentCode As FunctCode

    Private Sub AddCode(ByVal text As String, ByVal root As Integer, ByVal mid As Integer, ByVal pid As Integer, ByVal dataOn As Integer, ByVal ctl As Control, _
                        Optional ByVal kind As FunctKind = FunctKind.Record, Optional ByVal group As Integer = 0, Optional ByVal dataOff As Integer = 0, Optional ByVal ctl2 As Control = Nothing)
        Dim code As FunctCode
        code.Text = text
        code.Root = root
        code.Group = group
        code.Kind = kind
        code.MID = mid
        code.PID = pid
        code.DataOn = dataOn
        code.DataOff = dataOff
        code.Ctl = ctl
        code.Ctl2 = ctl2
        codes.Add(code)
    End Sub

    ''' <summary>
    ''' Built once per Main form, since the rows hold its controls. Codes: MID 113 control head,
    ''' 114 lightbar (PIDs of LightBar.vb), 115 siren (LoadSirenState and Siren.vb), 116/117 rear and
    ''' front signal master, &amp;H78 discrete, &amp;H7D/&amp;H7E rear lower/upper ILS, &amp;H86 rear CN
    ''' SignalMaster (SignalMaster.vb), &amp;H79-&amp;H7B ILS (ILSSystem.vb), 124/128 relays (RelayPid).
    ''' Chosen where no file gives one: 113 PIDs &amp;H10-&amp;H14, siren PIDs 113, 115, 117 and the
    ''' horn ring switch (123) values, lightbar PID &amp;H20, ILS PID &amp;H22, &amp;H7F Front SIFZ,
    ''' &amp;H85 front CN SignalMaster, &amp;H59 with the source's MID for the button 17 sources, &amp;H81
    ''' external relay and the CTRLBtn modes.
    ''' </summary>
    Friend Function FunctCodes() As List(Of FunctCode)
        If codesForm Is Main Then Return codes
        codes = New List(Of FunctCode)
        codesForm = Main
        With Main
            AddCode("Momentary", 0, 0, 0, 2, .rbMomentary, FunctKind.Mode)
            AddCode("Push On/Off", 0, 0, 0, 4, .rbPushOffOn, FunctKind.Mode)
            AddCode("Exclusive", 0, 0, 0, 8, .rbExclusive, FunctKind.Mode)
            AddCode("Timer", 0, 0, 0, 16, .rbTimer, FunctKind.Mode)
            AddCode("Security Timer", 0, 0, 0, 64, .rbSecurityTimer, FunctKind.Mode)
            AddCode("Ignition Timer", 0, 0, 0, 128, .rbIgnTimer, FunctKind.Mode)

            Dim sw() As Control = {.btnSW1, .btnSW2, .btnSW3}
            For n As Integer = 1 To 3
                AddCode("Active Slide Switch " & n, 1, 113, &H10, n, sw(n - 1))
            Next
            Dim btn() As Control = {.btn1, .btn2, .btn3, .btn4, .btn5, .btn14, .btn15}
            Dim btnNum() As Integer = {1, 2, 3, 4, 5, 14, 15}
            For n As Integer = 0 To 6
                AddCode("Active Button " & btnNum(n), 1, 113, &H11, btnNum(n), btn(n))
            Next
            AddCode("Auto Dim Enable", 1, 113, &H12, 1, .cbAutoDim)

            AddCode("Steady Burn", 2, 114, &H30, 1, .cbSteadyBurn)
            AddCode("Cruise Light LB", 2, 114, &H31, 1, .cbCruiseLight)
            AddCode("Cruise Light II LB", 2, 114, &H31, 2, .cbCruiseLightII)
            AddCode("White Light Cutoff", 2, 114, &H38, 1, .cbWhiteCutOff)
            AddCode("Left Alley", 2, 114, &H40, 1, .cbLeftAlley)
            AddCode("Right Alley", 2, 114, &H41, 1, .cbRightAlley)
            AddCode("Takedowns", 2, 114, &H42, 1, .cbTD)
            AddCode("Jog Left", 2, 114, &H43, 1, .cbJogLeft)
            AddCode("Jog Right", 2, 114, &H44, 1, .cbJogRight)
            AddCode("Work Light", 2, 114, &H45, 1, .cbWorkLight)
            AddCode("Scene Light", 2, 114, &H46, 1, .cbSceneLight)
            AddCode("Scene Right", 2, 114, &H47, 1, .cbSceneR)
            AddCode("Scene Left", 2, 114, &H48, 1, .cbSceneL)
            AddCode("Front Light Cutoff", 2, 114, &H61, 1, .cbFrontCutOff)
            AddCode("Rear Light Cutoff", 2, 114, &H62, 1, .cbRearCutOff)
            AddCode("Flash Takedown/Alley", 2, 114, &H64, 1, .cbFlashingHalogen)
            AddCode("Dimming LB", 2, 114, &H65, 1, .cbDimmingLB)
            AddCode("Driver Side End Cutoff", 2, 114, &H68, 1, .cbDSCutoff)
            AddCode("Passenger Side End Cutoff", 2, 114, &H69, 1, .cbPSCutoff)
            AddCode("Rear Scene", 2, 114, &H6B, 1, .cbRearScene)
            AddCode("Lightbar Pattern ", 2, 114, &H20, 0, .cmbPatternLB, FunctKind.Pattern)
            AddCode("Intersection Pattern ", 2, 114, &H21, 0, .cmbPatternIN, FunctKind.Pattern)

            ' Signal master sources: parents of the warn steps on every button but 17 and 18,
            ' plain functions on button 17.
            Dim smText() As String = {"Rear Lightbar", "Front Lightbar", "Front CN SignalMaster", "Rear CN SignalMaster", "Rear Upper ILS", "Rear Lower ILS", "8-Head Discrete", "6-Head Discrete"}
            Dim smMID() As Integer = {116, 117, &H85, &H86, &H7E, &H7D, &H78, &H78}
            Dim smBox() As Control = {.cbRSMLightbar, .cbFSMLightbar, .cbSpectraLUXSMF, .cbSpectraLUXSMR, .cbRSMILSUpper, .cbRSMILSLower, .cbRSMDiscret8HD, .cbRSMDiscret6HD}
            For n As Integer = 0 To 7
                AddCode("SM " & smText(n), 3, smMID(n), If(n = 7, 81, 80), 0, smBox(n), FunctKind.Parent, 1)
                AddCode(If(n = 4 Or n = 5, smText(n) & " SM", smText(n)), 3, smMID(n), &H59, If(n = 6, 8, If(n = 7, 6, 1)), smBox(n))
            Next
            Dim warnBox() As Control = {.cbRWarn1, .cbRWarn2, .cbRWarn3, .cbRWarn4, .cbRWarn5, .cbRWarn6, .cbRWarn7, .cbRWarn8, .cbRWarn9, .cbRWarn10, .cbRWarn11, .cbRWarn12, .cbRWarn13, .cbRWarn14}
            For n As Integer = 1 To 14
                AddCode("Warn Step " & n, 3, 0, 0, n + 3, warnBox(n - 1), , 1)
            Next
            AddCode("Split Left", 3, 0, 0, &H12, .cbSplitLeft, , 1)
            AddCode("Split Right", 3, 0, 0, &H13, .cbSplitRight, , 1)
            AddCode("Low Power", 3, 0, &H57, 1, .cbRLowPower, , 1)
            AddCode("Fast", 3, 0, &H58, 1, .cbRFast, , 1)
            AddCode("Latitude", 3, 113, &H13, 1, .cbLatitude)
            AddCode("Latitude W/Flashing ends", 3, 113, &H13, 2, .cbLatitudeII)
            AddCode("SM Left Arrow", 3, 113, &H14, 1, .cbSSWLeft)
            AddCode("SM Center Out", 3, 113, &H14, 2, .cbSSWCenter)
            AddCode("SM Right Arrow", 3, 113, &H14, 3, .cbSSWRight)
            Dim sswBox() As Control = {.cbSSWWarn1, .cbSSWWarn2, .cbSSWWarn3, .cbSSWWarn4}
            For n As Integer = 1 To 4
                AddCode("SM Warn " & n, 3, 113, &H14, n + 3, sswBox(n - 1))
            Next

            ' Siren tones (PID 112) are switched off with 1.
            AddCode("Standby", 4, 115, 112, 1, .cbStandBy, , , 1)
            AddCode("Manual", 4, 115, 112, 2, .cbManual, , , 1)
            AddCode("Air Horn", 4, 115, 112, 4, .cbAirHorn, , , 1)
            AddCode("Unitrol Air Horn", 4, 115, 112, 5, .cbUnitrolAirHorn, , , 1)
            AddCode("Hi/Low", 4, 115, 112, &H10, .cbHiLow, , , 1)
            AddCode("Unitrol Hi/Low", 4, 115, 112, &H11, .cbUnitrolHiLo, , , 1)
            AddCode("Unitrol Ultra Hi/Low", 4, 115, 112, &H12, .cbUnitrolUltraHiLo, , , 1)
            AddCode("Unitrol Hetro", 4, 115, 112, &H13, .cbUnitrolHetro, , , 1)
            AddCode("Futura", 4, 115, 112, &H15, .cbFutura, , , 1)
            AddCode("Yelp", 4, 115, 112, &H20, .cbYelp, , , 1)
            AddCode("Unitrol Yelp", 4, 115, 112, &H22, .cbUnitrolYelp, , , 1)
            AddCode("Wail", 4, 115, 112, &H40, .cbWail, , , 1)
            AddCode("Unitrol Wail", 4, 115, 112, &H42, .cbUnitrolWail, , , 1)
            AddCode("Priority", 4, 115, 112, &H80, .cbPriority, , , 1)
            AddCode("Alarm", 4, 115, 112, &H90, .cbAlarm, , , 1)
            AddCode("On Power Up", 4, 115, 113, 1, .cbPowerUp)
            AddCode("Radio", 4, 115, 114, 1, .cbRadio)
            AddCode("HornRing On Power Up", 4, 115, 115, 1, .cbHRpowerup)
            AddCode("Horn Ring Transfer", 4, 115, 116, 1, .cbHornRingTransfer)
            AddCode("Siren Dependent Disable", 4, 115, 117, 1, .cbSDependentDisable)
            AddCode("Manual Coast Down", 4, 115, 118, 2, .cbManualCoastDown, , , 8)
            AddCode("HiLow Coast Down", 4, 115, 118, &H10, .cbHiLowCoastDown, , , 1)
            AddCode("Yelp Coast Down", 4, 115, 118, &H20, .cbYelpCoastDown, , , 1)
            AddCode("Wail Coast Down", 4, 115, 118, &H40, .cbWailCoastDown, , , 1)
            AddCode("Priority Coast Down", 4, 115, 118, &H80, .cbPriorityCoastDown, , , 1)
            AddCode("Siren Dependent", 4, 115, 119, 1, .cbSirenDependent)
            AddCode("Auto Sweep", 4, 115, 120, 1, .cbAutoSweep)
            AddCode("Manual Sweep", 4, 115, 121, 1, .cbManualSweep)
            AddCode("Siren Mute", 4, 115, 122, 1, .cbSirenMute)
            ' Horn ring switch; the Unitrol values are also the high nibble of allData(25).Reserve1.
            AddCode("HR Manual", 4, 115, 123, 1, .cb_Manual)
            AddCode("HR AirHorn", 4, 115, 123, 2, .cb_AirHorn)
            AddCode("Unitrol Intersection", 4, 115, 123, &H10, .cbUnitrolIntersection)
            AddCode("Unitrol Sweep", 4, 115, 123, &H20, .cbUnitrolSweep)
            AddCode("Hands Free", 4, 115, 123, &H30, .cbHandsFree)
            AddCode("TAP II Horn Ring", 4, 115, 123, &H40, .cbTapII)

            ' Relays: PID 111 + relay number, MID 124 on SSP3000 and 128 on SSP2000.
            For n As Integer = 1 To 14
                If n <= 10 Then AddCode("Relay " & n & " Active H/L", 5, 124, 111 + n, 0, .cbLBHLRelay, FunctKind.Relay)
                If n > 10 Then AddCode("Relay " & n & " Active Hi", 5, 124, 111 + n, 0, .cbLBHRelay, FunctKind.Relay)
                If n <= 6 Then AddCode("Relay " & n & " Active High", 5, 128, 111 + n, 0, .cbSSP2000LBHRelay, FunctKind.Relay)
                If n > 10 Then AddCode("Relay " & n & " Active HI", 5, 128, 111 + n, 0, .cbSSP2000LBH2Relay, FunctKind.Relay)
            Next
            AddCode("Relay 10 Active Hi/Lo", 5, 128, 121, 0, .cbSSP2000LBHLRelay, FunctKind.Relay)
            ' The bits RelayPid gives each relay option; each set bit is followed by its clear one.
            AddCode("Steady On", 5, 0, 0, 0, .rbSteadyOn, FunctKind.RelayRate, , , .rbSSP2000SteadyOn)
            AddCode("Flashing (75 FPM)", 5, 0, 0, 16, .rb75FPM, FunctKind.RelayRate, , , .rbSSP2000_75FPM)
            AddCode("Flashing (90 FPM)", 5, 0, 0, 32, .rb90FPM, FunctKind.RelayRate, , , .rbSSP2000_90FPM)
            AddCode("Flashing (120 FPM)", 5, 0, 0, 48, .rb120FPM, FunctKind.RelayRate, , , .rbSSP2000_120FPM)
            AddCode("Flashing (200 FPM)", 5, 0, 0, 64, .rb200FPM, FunctKind.RelayRate, , , .rbSSP2000_200FPM)
            AddCode("Flashing (300 FPM)", 5, 0, 0, 80, .rb300FPM, FunctKind.RelayRate, , , .rbSSP2000_300FPM)
            AddCode("Phase A", 5, 0, 0, 4, .rbPhaseA, FunctKind.RelayBit, , , .rbSSP2000PhaseA)
            AddCode("Phase B", 5, 0, 0, 0, .rbPhaseB, FunctKind.RelayBit, , , .rbSSP2000PhaseB)
            AddCode("Active High", 5, 0, 0, 2, .rbActiveHi, FunctKind.RelayBit, , , .rbSSP2000ActiveHi)
            AddCode("Active Low", 5, 0, 0, 0, .rbActiveLow, FunctKind.RelayBit, , , .rbSSP2000ActiveLo)
            AddCode("Inverse Off", 5, 0, 0, 8, .rbInverse, FunctKind.RelayBit, , , .rbSSP2000Inverse)
            AddCode("Open Off", 5, 0, 0, 0, .rbOpenOff, FunctKind.RelayBit, , , .rbSSP2KOpenOff)

            ' External relay: the two-channel record takes ExtRelayPid's pattern and alternate bits.
            AddCode("Activate 2_Channel", 6, &H81, &H70, 0, .cbExtActivateFlash, FunctKind.Ext)
            Dim extText() As String = {"Fed Pulse", "Quad Flash", "Double Flash", "Action Flash", "Variable Flash", "Steady Pulse", "Flashing 75 FPM", _
                                       "Flashing 90 FPM", "Flashing 120 FPM", "Flashing 200 FPM", "Flashing 300 FPM", "Random Flash", "Alternate Random"}
            Dim extRb() As Control = {.rbExtFedPulse, .rbExtQuadFlash, .rbExtDblFlash, .rbExtActionFlash, .rbExtVariFlash, .rbExtSteadyPulse, .rbExt75fpm, _
                                      .rbExt90fpm, .rbExt120fpm, .rbExt200fpm, .rbExt300fpm, .rbExtRandomFlash, .rbExtASRFlash}
            For n As Integer = 0 To 12
                AddCode(extText(n), 6, 0, 0, n * 16, extRb(n), FunctKind.ExtBit)
            Next
            AddCode("Alternate Relay", 6, 0, 0, 4, .cbExtAltFlashing, FunctKind.ExtBit)
            Dim extBox() As Control = {.cbExtRelay1, .cbExtRelay2, .cbExtRelay3, .cbExtRelay4}
            For n As Integer = 1 To 4
                AddCode("Relay " & n, 6, &H81, &H70 + n, 1, extBox(n - 1))
            Next

            ' ILS sections (groups 2 front, 3 rear lower, 4 rear upper); the front options that both
            ' Front ILS and Front SIFZ offer take the section's MID.
            AddCode("Front ILS", 7, &H79, 0, 0, .cbFILS, FunctKind.Parent, 2)
            AddCode("Front SIFZ", 7, &H7F, 0, 0, .cbSIFZ, FunctKind.Parent, 2)
            AddCode("Rear Lower ILS", 7, &H7A, 0, 0, .cbRLowerILS, FunctKind.Parent, 3)
            AddCode("Rear Upper ILS", 7, &H7B, 0, 0, .cbRUpperILS, FunctKind.Parent, 4)
            AddCode("ILS Front Dimming", 7, 0, &H65, 1, .cbILSFDimming, , 2)
            AddCode("ILS Front Light Cutoff", 7, 0, &H61, 1, .cbILSFLCutOff, , 2)
            AddCode("ILS Flashing Takedown", 7, 0, &H64, 1, .cbILSFlashingTD, , 2)
            AddCode("ILS White Light Cutoff", 7, 0, &H38, 1, .cbILSFWhiteCutOff, , 2)
            AddCode("ILS Front Pattern ", 7, 0, &H21, 0, .cmbILSFPattern, FunctKind.Pattern, 2)
            AddCode("ILS Front Intersection ", 7, 0, &H22, 0, .cmbILSFIntersection, FunctKind.Pattern, 2)
            AddCode("ILS Scene Light", 7, &H79, &H46, 1, .cbScene, , 2)
            AddCode("ILS Scene Left", 7, &H79, &H48, 1, .cbILSSceneLeft, , 2)
            AddCode("ILS Scene Right", 7, &H79, &H47, 1, .cbILSSceneRight, , 2)
            AddCode("ILS Takedown", 7, &H79, &H42, 1, .cbILSTakeDown, , 2)
            AddCode("ILS SteadyBurn", 7, &H79, &H30, 1, .cbILSSteadyBurn, , 2)
            AddCode("ILS Cruise Light", 7, &H79, &H31, 1, .cbILSFCruise, , 2)
            AddCode("Scene Light ", 7, &H7F, &H46, 0, .cbScene, FunctKind.Numbered, 2, , .cmbSIFZScene)
            AddCode("Scene Left ", 7, &H7F, &H48, 0, .cbILSSceneLeft, FunctKind.Numbered, 2, , .cmbSIFZSceneL)
            AddCode("Scene Right ", 7, &H7F, &H47, 0, .cbILSSceneRight, FunctKind.Numbered, 2, , .cmbSIFZSceneRight)
            AddCode("Takedown ", 7, &H7F, &H42, 0, .cbILSTakeDown, FunctKind.Numbered, 2, , .cmbSIFZTD)
            AddCode("SteadyBurn ", 7, &H7F, &H30, 0, .cbILSSteadyBurn, FunctKind.Numbered, 2, , .cmbSIFZSteadyBurn)
            AddCode("Cruise Light ", 7, &H7F, &H31, 0, .cbILSFCruise, FunctKind.Numbered, 2, , .cmbSIFZCruiseLight)
            AddCode("ILS RearL Dimming", 7, &H7A, &H65, 1, .cbILSRLDimming, , 3)
            AddCode("ILS RearL Light Cutoff", 7, &H7A, &H62, 1, .cbILSRLCutOff, , 3)
            AddCode("ILS RearL Work Light", 7, &H7A, &H45, 1, .cbILSRLWorkLight, , 3)
            AddCode("ILS RearL Cruise Light", 7, &H7A, &H31, 1, .cbILSRLCruiseLight, , 3)
            AddCode("ILS Rear Lower Pattern ", 7, &H7A, &H21, 0, .cmbILSRLPattern, FunctKind.Pattern, 3)
            AddCode("ILS Rear Lower Intersection ", 7, &H7A, &H22, 0, .cmbILSRLIntersection, FunctKind.Pattern, 3)
            AddCode("ILS RearU Dimming", 7, &H7B, &H65, 1, .cbILSRUDimming, , 4)
            AddCode("ILS URear Light Cutoff", 7, &H7B, &H62, 1, .cbILSRUCutOff, , 4)
            AddCode("ILS RearU Work Light", 7, &H7B, &H45, 1, .cbILSRUWorkLight, , 4)
            AddCode("ILS RearU Cruise Light", 7, &H7B, &H31, 1, .cbILSRUCruiseLight, , 4)
            AddCode("ILS Rear Upper Pattern ", 7, &H7B, &H21, 0, .cmbILSRUPattern, FunctKind.Pattern, 4)
            AddCode("ILS Rear Upper Intersection ", 7, &H7B, &H22, 0, .cmbILSRUIntersection, FunctKind.Pattern, 4)

            ' CN SignalMaster sections (groups 5 front, 6 rear).
            AddCode("CN SignalMaster Front", 8, &H85, 0, 0, .cbspecFSM, FunctKind.Parent, 5)
            AddCode("CN SignalMaster Rear", 8, &H86, 0, 0, .cbspecRSM, FunctKind.Parent, 6)
            AddCode("CN SignalMaster White Cutoff", 8, &H85, &H38, 1, .cbSpecFSMWLCutoff, , 5)
            AddCode("CN SignalMaster Scene Light", 8, &H85, &H46, 1, .cbSpecFSMSceneLight, , 5)
            AddCode("CN SignalMaster Front Dimming", 8, &H85, &H65, 1, .cbSpecFSMDimming, , 5)
            AddCode("CN SignalMaster Takedown", 8, &H85, &H42, 1, .cbSpecFSMTakedown, , 5)
            AddCode("CN SignalMaster Flashing Takedown", 8, &H85, &H64, 1, .cbSpecFSMFlashTD, , 5)
            AddCode("CN SignalMaster Front Cutoff", 8, &H85, &H61, 1, .cbSpecFSMFLCutoff, , 5)
            AddCode("CN SignalMaster Scene Left", 8, &H85, &H48, 1, .cbSpecFSMSceneLeft, , 5)
            AddCode("CN SignalMaster Scene Right", 8, &H85, &H47, 1, .cbSpecFSMSceneRight, , 5)
            AddCode("CN SignalMaster Steady Burn", 8, &H85, &H30, 1, .cbSpecFSMSteadyBurn, , 5)
            AddCode("CN SignalMaster Front Cruise", 8, &H85, &H31, 1, .cbSpecFSMCruiseLight, , 5)
            AddCode("CN SM Front Pattern ", 8, &H85, &H21, 0, .cmbSpecFSMPattern, FunctKind.Pattern, 5)
            AddCode("CN SM Front Intersection ", 8, &H85, &H22, 0, .cmbSpecFSMIntersection, FunctKind.Pattern, 5)
            AddCode("CN SignalMaster Rear Cruise", 8, &H86, &H31, 1, .cbSpecRSMCruiseLight, , 6)
            AddCode("CN SignalMaster Rear Dimming", 8, &H86, &H65, 1, .cbSpecRSMDimming, , 6)
            AddCode("CN SignalMaster Rear Cutoff", 8, &H86, &H62, 1, .cbSpecRSMRLCutoff, , 6)
            AddCode("CN SignalMaster Work Light", 8, &H86, &H45, 1, .cbSpecRSMWorkLight, , 6)
            AddCode("CN SM Rear Pattern ", 8, &H86, &H21, 0, .cmbSpecRSMPattern, FunctKind.Pattern, 6)
            AddCode("CN SM Rear Intersection ", 8, &H86, &H22, 0, .cmbSpecRSMIntersection, FunctKind.Pattern, 6)
        End With
        Return codes
    End Function

    ''' <summary>
    ''' Finds the row of a node text; for a numbered row, number is the text's last word.
    ''' </summary>
    Friend Function FindCode(ByVal functText As String, ByRef code As FunctCode, ByRef number As Integer) As Boolean
        For Each code In FunctCodes()
            number = 0
            If code.Text = functText Then Return True
            If (code.Kind = FunctKind.Numbered Or code.Kind = FunctKind.Pattern) AndAlso functText.StartsWith(code.Text) _
                AndAlso Integer.TryParse(functText.Substring(code.Text.Length), number) Then Return True
        Next
        Return False
    End Function

    Private Sub SetRecord(ByVal arrayPos As Integer, ByVal pos As Integer, ByVal mid As Integer, ByVal pid As Integer, ByVal data As Integer)
        allData(arrayPos).funcData(pos).functMID = mid
        allData(arrayPos).funcData(pos).functPID = pid
        allData(arrayPos).funcData(pos).functData = data
    End Sub

    ''' <summary>
    ''' SearchTree passes every child and grandchild text of the shown button. Each function becomes
    ''' its on record at FunctPosition and its off record at FunctPosition + dataOffPos of
    ''' endArrayPosition (allData(27) for slide switch 3), and FunctPosition moves on. Button
    ''' settings go to the header: the mode to CTRLBtn, the timer to TMRBtn bits 0-2, the power-up,
    ''' horn ring and siren-dependent flags to TMRBtn bits 4, 3, 5 and 7, and the Unitrol mode and
    ''' timer to allData(25).Reserve1.
    ''' </summary>
    Public Sub FunctionLookUp(ByVal functText As String)
        Dim code As FunctCode = Nothing
        Dim number As Integer
        Dim pos As Integer = Main.FunctPosition

        endArrayPosition = ArrayPosition
        If ArrayPosition = 3 Then endArrayPosition = 27

        If Main.parentNode = Main.CBButton_Control And Main.cmbTimer.Items.Contains(functText) Then
            allData(ArrayPosition).TMRBtn = (allData(ArrayPosition).TMRBtn And &HF8) Or Main.cmbTimer.Items.IndexOf(functText)
            Exit Sub
        End If
        If Main.parentNode = Main.CBSiren And Main.cmbUnitrolTimer.Items.Contains(functText) Then
            allData(25).Reserve1 = (allData(25).Reserve1 And &HF0) Or Main.cmbUnitrolTimer.Items.IndexOf(functText)
            Exit Sub
        End If

        ' The warning button's four steps sit at the step positions, each with its off record next
        ' to it; the data is the step's list index + 3, as the signal master takes warn steps.
        If allData(ArrayPosition).PIDBtnNum = 18 Then
            Dim steps() As ComboBox = {Main.cbSigStep1, Main.cbSigStep2, Main.cbSigStep3, Main.cbSigStep4}
            Dim stepPos() As Integer = {Main.sigStepPosition1, Main.sigStepPosition2, Main.sigStepPosition3, Main.sigStepPosition4}
            For k As Integer = 0 To 3
                If steps(k).SelectedIndex > 0 AndAlso steps(k).SelectedItem = functText AndAlso allData(ArrayPosition).funcData(stepPos(k)).functMID = &HFF Then
                    SetRecord(ArrayPosition, stepPos(k), 116, 80, steps(k).SelectedIndex + 3)
                    SetRecord(endArrayPosition, stepPos(k) + 1, 116, 80, 0)
                    StepCalcCkSum(stepPos(k), 99, stepPos(k) + 1)
                    Exit Sub
                End If
            Next
        End If

        If Not FindCode(functText, code, number) Then Exit Sub
        Dim mid As Integer = If(code.MID = 0, parentCode.MID, code.MID)
        Dim pid As Integer = If(code.PID = 0, parentCode.PID, code.PID)

        Select Case code.Kind
            Case FunctKind.Parent
                parentCode = code
            Case FunctKind.Mode
                allData(ArrayPosition).CTRLBtn = code.DataOn
            Case FunctKind.Relay, FunctKind.Ext
                ' The record is started here and its node's children fill it, the relay's rate
                ' first, since RelayPid starts counting there.
                SetRecord(ArrayPosition, pos, mid, pid, &HFF)
                SetRecord(endArrayPosition, pos + dataOffPos, mid, pid, &HFF)
                Main.pidData = 0
                Dim node As TreeNode = Nothing
                For Each node In Main.BtnCfgView.Nodes(Main.parentNode).Nodes
                    If node.Text = functText Then Exit For
                Next
                If code.Kind = FunctKind.Ext Then
                    Main.relayPIDFunc = 0
                    Main.relayPIDFlag = 2
                    For Each child As TreeNode In node.Nodes
                        ExtRelayPid(child.Text)
                    Next
                Else
                    Dim childCode As FunctCode = Nothing
                    Dim rated As Boolean = False
                    For Each child As TreeNode In node.Nodes
                        If FindCode(child.Text, childCode, number) AndAlso childCode.Kind = FunctKind.RelayRate Then
                            RelayPid(child.Text)
                            rated = True
                        End If
                    Next
                    For Each child As TreeNode In node.Nodes
                        If rated AndAlso FindCode(child.Text, childCode, number) AndAlso childCode.Kind = FunctKind.RelayBit Then RelayPid(child.Text)
                    Next
                End If
                ' ExtRelayPid leaves FunctPosition, and so does RelayPid for an unfinished relay.
                If Main.FunctPosition = pos Then Main.FunctPosition += 1
            Case FunctKind.Record, FunctKind.Numbered, FunctKind.Pattern
                If code.Kind = FunctKind.Pattern Then
                    PatternPos()
                    pos = dataPosition
                End If
                SetRecord(ArrayPosition, pos, mid, pid, code.DataOn + number)
                SetRecord(endArrayPosition, pos + dataOffPos, mid, pid, code.DataOff)
                CalcCkSum(pos)
                If code.Kind <> FunctKind.Pattern Then Main.FunctPosition += 1
        End Select

        ' The header bits that the handlers clear when the function is removed.
        Select Case functText
            Case "On Power Up"
                allData(ArrayPosition).TMRBtn = allData(ArrayPosition).TMRBtn Or &H10
            Case "Siren Dependent"
                allData(ArrayPosition).TMRBtn = allData(ArrayPosition).TMRBtn Or &H80
            Case "HornRing On Power Up"
                allData(25).TMRBtn = allData(25).TMRBtn Or &H8
            Case "HR AirHorn"
                For Each btn As Integer In New Integer() {25, 1, 2, 3}
                    allData(btn).TMRBtn = allData(btn).TMRBtn Or &H20
                Next
            Case "Unitrol Intersection", "Unitrol Sweep", "Hands Free"
                allData(25).Reserve1 = code.DataOn
        End Select
    End Sub

End Module
