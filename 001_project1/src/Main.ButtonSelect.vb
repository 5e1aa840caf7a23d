' Click handlers that move the configuration screen from one device record in allData to another
' and lay out the panels for it, along with handlers for the horn checkboxes, cancel, end of
' testing, dragging the window and the timer combo. Each selection handler calls saveData before
' it changes ArrayPosition. It then points ArrayPosition at the new record, gives that record a
' PIDBtnNum equal to ArrayPosition and a MIDhd of 113, resets FunctPosition and dataOffPos, shows
' or enables the matching group boxes, and calls LoadTree once those fields are set.
' ArrayPosition, FunctPosition, functionQty, dataOffPos, escFlag and the tree search fields
' SearchSet and findString are form-level state that these handlers share with the rest of the
' Main class. The horn checkbox handlers edit BtnCfgView through SearchTree and FunctArrayIndex
' and clear single bits of TMRBtn in fixed records. The Esc and end-testing handlers call
' ClearTree and set escFlag to put the form back in its neutral layout.
Imports System.Threading
Imports System.IO.Ports
Imports System.Management
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Color
Imports Microsoft.VisualBasic
Imports System.Math

Partial Public Class Main
	Inherits System.Windows.Forms.Form
#Region " Button Configuration Click Events "
#Region " All Reely Buttons and Aux Control Buttons "
    'RelayControl 
#Region " Control Relays "
    ''' <summary>
    ''' Selects relay R10. R10 through R13 share this body and differ only in record index and group
    ''' title. These four hide all three timer controls, which the R14 and R15 handlers show
    ''' instead.
    ''' </summary>
    Private Sub btnRelay10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelay10.Click
        ' Must stay ahead of the ArrayPosition assignment, because this is the only call made
        ' while ArrayPosition still holds the record shown before the click.
        saveData() 'save previous array data

        ' For R10 to R13 the record index is the relay number plus three: R10 gives 13, R11 gives
        ' 14, R12 gives 15 and R13 gives 16.
        ArrayPosition = 13 'Set ArrayPosition = R10

        ' FunctPosition goes back to 0 on every selection, so no position carries over from the
        ' previous button.
        FunctPosition = 0
        ' MIDhd is written with 113 every time a button is picked, not only the first time a
        ' record is used.
        allData(ArrayPosition).MIDhd = 113
        gbButtonControl.Visible = True
        ' functionQty and FunctionQty are the same member, because Visual Basic names ignore case.
        ' Relay, aux, input, horn and park records set it to 10; the signal master and warning
        ' records set it to 4.
        functionQty = 10

        dataOffPos = 10
        ' Every selection handler here gives PIDBtnNum the same number as ArrayPosition.
        allData(ArrayPosition).PIDBtnNum = 13
        gbButtonActive.Visible = False
        ' Called with "Button" only after ArrayPosition already names the new record.
        Call Pattern_Inter("Button")
        ' The timer choices are hidden for R10 to R13. R14 and R15 do not touch rbSecurityTimer or
        ' rbTimer, so those keep whatever visibility they had from the previous selection.
        rbSecurityTimer.Visible = False
        rbTimer.Visible = False
        cmbTimer.Visible = False

        ' The group title is copied from the button's own text, so renaming the button also
        ' relabels the panel.
        gbButtonConfig.Text = btnRelay10.Text
        gbSweepControl.Visible = True
        cbPowerUp.Visible = True
        cbManualSweep.Visible = False
        ' In this file, rbExclusive is shown only by the R10 to R13 handlers.
        rbExclusive.Visible = True

        ' The argument passed varies by button type: 1 for relays, aux and inputs, 2 for warning,
        ' 3 for signal master, and 4 for horn ring and park detect.
        GbSigShow(1)

        ' Comes after the record fields and the panel setup so that it sees the new selection.
        LoadTree()
    End Sub
    Private Sub btnRelay11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelay11.Click
        saveData() 'save previous array data

        ' R11 uses record 14. The other steps match R10.
        ArrayPosition = 14 'Set ArrayPosition = R11

        FunctPosition = 0
        allData(ArrayPosition).MIDhd = 113
        gbButtonControl.Visible = True
        functionQty = 10

        dataOffPos = 10
        allData(ArrayPosition).PIDBtnNum = 14
        gbButtonActive.Visible = False
        Call Pattern_Inter("Button")
        rbSecurityTimer.Visible = False
        rbTimer.Visible = False
        cmbTimer.Visible = False

        gbButtonConfig.Text = btnRelay11.Text
        gbSweepControl.Visible = True
        cbPowerUp.Visible = True
        cbManualSweep.Visible = False
        rbExclusive.Visible = True

        GbSigShow(1)

        LoadTree()
    End Sub
    Private Sub btnRelay12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelay12.Click
        saveData() 'save previous array data

        ' R12 uses record 15. The other steps match R10.
        ArrayPosition = 15 'Set ArrayPosition = R12

        FunctPosition = 0
        allData(ArrayPosition).MIDhd = 113
        gbButtonControl.Visible = True
        functionQty = 10

        dataOffPos = 10
        allData(ArrayPosition).PIDBtnNum = 15
        gbButtonActive.Visible = False
        Call Pattern_Inter("Button")
        rbSecurityTimer.Visible = False
        rbTimer.Visible = False
        cmbTimer.Visible = False

        gbButtonConfig.Text = btnRelay12.Text
        gbSweepControl.Visible = True
        cbPowerUp.Visible = True
        cbManualSweep.Visible = False
        rbExclusive.Visible = True

        GbSigShow(1)

        LoadTree()
    End Sub
    Private Sub btnRelay13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelay13.Click
        saveData() 'save previous array data

        ' R13 uses record 16. The other steps match R10.
        ArrayPosition = 16 'Set ArrayPosition = R13

        FunctPosition = 0
        allData(ArrayPosition).MIDhd = 113
        gbButtonControl.Visible = True
        functionQty = 10

        dataOffPos = 10
        allData(ArrayPosition).PIDBtnNum = 16
        gbButtonActive.Visible = False
        Call Pattern_Inter("Button")
        rbSecurityTimer.Visible = False
        rbTimer.Visible = False
        cmbTimer.Visible = False

        gbButtonConfig.Text = btnRelay13.Text
        gbSweepControl.Visible = True
        cbPowerUp.Visible = True
        cbManualSweep.Visible = False
        rbExclusive.Visible = True

        GbSigShow(1)

        LoadTree()
    End Sub

#End Region 'Control Relays 
    ''' <summary>
    ''' Selects the signal master record (17). It hides gbButtonControl, disables the siren,
    ''' pattern, relay, external relay and ILS controls, and sets up four LCRO step positions before
    ''' LoadTree.
    ''' </summary>
    Private Sub btnSignalMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSignalMaster.Click
        saveData() 'save previous array data

        ArrayPosition = 17 'Set ArrayPosition = SignalMaster
        ' Uses 4 functions instead of the 10 used by relay records.
        FunctionQty = 4
        dataOffPos = 10
        ' SelectTab takes a zero-based index, so this opens the second tab page.
        TabLightBar.SelectTab(1)

        ' The four step positions are 0, 4, 8 and 16. They are set before LoadTree runs.
        LCROStepPosition1 = 0
        LCROStepPosition2 = 4
        LCROStepPosition3 = 8
        LCROStepPosition4 = 16

        allData(ArrayPosition).PIDBtnNum = 17
        ' CTRLBtn is 32 for the signal master and warning records and 1 for aux records. Relay and
        ' input handlers leave it as it was.
        allData(ArrayPosition).CTRLBtn = 32
        allData(ArrayPosition).MIDhd = 113
        gbButtonConfig.Text = btnSignalMaster.Text

        ' This disable list is close to the warning handler's list, but the horn ring and park
        ' detect handlers also disable gbSSWSig and cmbPatternIN, which this one leaves alone.
        gbButtonControl.Visible = False
        gbSiren.Enabled = False
        gbAuxLBFunct.Enabled = False
        cmbPatternLB.Enabled = False
        GBSignalMaster.Enabled = False
        gbRSigDim.Enabled = False
        cbRFast.Enabled = False
        gbButtonActive.Visible = False
        gbRelayFunct.Enabled = False
        gbActiveHiLo.Enabled = False
        gbPhaseAB.Enabled = False
        gbOffState.Enabled = False
        gpRelay.Enabled = False
        gbSSP2000RelayFunct.Enabled = False
        gbSSP2000ActiveHiLo.Enabled = False
        gbSSP2000PhaseAB.Enabled = False
        gbSSP2000OffState.Enabled = False
        gp2Relay.Enabled = False
        cbExtRelay1.Enabled = False
        cbExtRelay2.Enabled = False
        cbExtRelay3.Enabled = False
        cbExtRelay4.Enabled = False
        gbExtRelayFunct.Enabled = False
        cbExtActivateFlash.Enabled = False
        cbExtAltFlashing.Enabled = False
        gbILSFront.Enabled = False
        cbFILS.Enabled = False
        cbSIFZ.Enabled = False
        cbRLowerILS.Enabled = False
        cbRUpperILS.Enabled = False
        cbspecFSM.Enabled = False
        cbspecRSM.Enabled = False
        ' Only the control-panel tab is enabled, so the other panels stay locked while this record
        ' is edited.
        tabCtrlPanel.Enabled = True

        ' The Latitude boxes are shown for every head type except "PA300-CN". For that type their
        ' visibility is left unchanged, not hidden.
        If controlHeadType <> "PA300-CN" Then
            cbLatitude.Visible = True
            cbLatitudeII.Visible = True
        End If

        GbSigShow(3)

        LoadTree()
    End Sub
    ''' <summary>
    ''' Selects the warning record (18). Its steps are like the signal master's, but it zeroes
    ''' SigStepFlag1 to 4 and sets SigStepPosition1 to 4 instead of the LCRO positions.
    ''' </summary>
    Private Sub btnWarn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWarn.Click

        saveData() 'save previous array data

        ArrayPosition = 18 'Warning
        FunctionQty = 4
        dataOffPos = 10
        TabLightBar.SelectTab(1)

        ' All four step flags are cleared each time the warning record is opened, so none survive
        ' from an earlier visit.
        SigStepFlag1 = 0
        SigStepFlag2 = 0
        SigStepFlag3 = 0
        SigStepFlag4 = 0

        allData(ArrayPosition).PIDBtnNum = 18
        allData(ArrayPosition).CTRLBtn = 32
        allData(ArrayPosition).MIDhd = 113
        gbButtonConfig.Text = btnWarn.Text

        gbButtonControl.Visible = False
        gbSiren.Enabled = False
        gbAuxLBFunct.Enabled = False
        cmbPatternLB.Enabled = False
        GBSignalMaster.Enabled = False
        gbRSigDim.Enabled = False
        cbRFast.Enabled = False
        gbRelayFunct.Enabled = False
        gbActiveHiLo.Enabled = False
        gbPhaseAB.Enabled = False
        gbOffState.Enabled = False
        gpRelay.Enabled = False
        gbSSP2000RelayFunct.Enabled = False
        gbSSP2000ActiveHiLo.Enabled = False
        gbSSP2000PhaseAB.Enabled = False
        gbSSP2000OffState.Enabled = False
        gp2Relay.Enabled = False
        gbButtonActive.Visible = False
        cbExtRelay1.Enabled = False
        cbExtRelay2.Enabled = False
        cbExtRelay3.Enabled = False
        cbExtRelay4.Enabled = False
        gbExtRelayFunct.Enabled = False
        cbExtActivateFlash.Enabled = False
        cbExtAltFlashing.Enabled = False
        gbILSFront.Enabled = False
        cbFILS.Enabled = False
        cbSIFZ.Enabled = False
        cbRLowerILS.Enabled = False
        cbRUpperILS.Enabled = False
        cbspecFSM.Enabled = False
        cbspecRSM.Enabled = False
        tabCtrlPanel.Enabled = True

        If controlHeadType <> "PA300-CN" Then
            cbLatitude.Visible = True
            cbLatitudeII.Visible = True
        End If

        GbSigShow(2)

        ' The positions are spaced four apart (0, 4, 8, 12). They are assigned after GbSigShow(2)
        ' and before LoadTree.
        SigStepPosition1 = 0
        SigStepPosition2 = 4
        SigStepPosition3 = 8
        SigStepPosition4 = 12

        LoadTree()
    End Sub
    ''' <summary>
    ''' Selects relay R14 (record 19). It differs from R10 to R13 by calling relaySiren, not
    ''' touching rbExclusive, and showing cmbTimer.
    ''' </summary>
    Private Sub btnRelay14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelay14.Click
        saveData() 'save previous array data

        ArrayPosition = 19 'Set ArrayPosition = R14

        FunctPosition = 0
        allData(ArrayPosition).MIDhd = 113
        gbButtonControl.Visible = True
        functionQty = 10

        dataOffPos = 10
        allData(ArrayPosition).PIDBtnNum = 19
        gbButtonActive.Visible = False
        Call Pattern_Inter("Button")

        gbButtonConfig.Text = btnRelay14.Text
        gbSweepControl.Visible = True
        ' In this file, relaySiren is called only by the R14, R15 and Aux1 to Aux4 handlers.
        relaySiren()
        cbPowerUp.Visible = True
        cbManualSweep.Visible = False


        GbSigShow(1)

        LoadTree()
        ' Made visible after LoadTree, so the combo shows up even if LoadTree hid it.
        cmbTimer.Visible = True
    End Sub
    ''' <summary>
    ''' Same steps as R14, using record 20.
    ''' </summary>
    Private Sub btnRelay15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelay15.Click
        saveData() 'save previous array data

        ArrayPosition = 20 'Set ArrayPosition = R15

        FunctPosition = 0
        allData(ArrayPosition).MIDhd = 113
        gbButtonControl.Visible = True
        functionQty = 10

        dataOffPos = 10
        allData(ArrayPosition).PIDBtnNum = 20
        gbButtonActive.Visible = False
        Call Pattern_Inter("Button")

        gbButtonConfig.Text = btnRelay15.Text
        gbSweepControl.Visible = True
        relaySiren()
        cbPowerUp.Visible = True
        cbManualSweep.Visible = False

        GbSigShow(1)

        LoadTree()
        cmbTimer.Visible = True
    End Sub
    ''' <summary>
    ''' Selects Aux1. Aux handlers hide gbButtonControl and show gbButtonActive and gbSWActivate in
    ''' its place, and hide gbSiren.
    ''' </summary>
    Private Sub btnAux1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAux1.Click

        saveData() 'save previous array data

        ' The aux records are not in button order: Aux1 uses 29, Aux2 uses 28, Aux3 uses 30 and
        ' Aux4 uses 31.
        ArrayPosition = 29
        FunctPosition = 0
        dataOffPos = 10
        allData(ArrayPosition).MIDhd = 113
        gbButtonControl.Visible = False
        gbButtonActive.Visible = True
        gbSWActivate.Visible = True
        gbSiren.Visible = False
        FunctionQty = 10
        Call Pattern_Inter("Button")

        relaySiren()
        allData(ArrayPosition).PIDBtnNum = 29
        ' Aux records all get CTRLBtn 1.
        allData(ArrayPosition).CTRLBtn = 1
        gbButtonConfig.Text = btnAux1.Text
        gbSweepControl.Visible = True
        cbPowerUp.Visible = True
        cbManualSweep.Visible = False

        GbSigShow(1)

        LoadTree()

    End Sub
    Private Sub btnAux2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAux2.Click

        saveData() 'save previous array data

        ' Record 28 belongs to Aux2, one below Aux1's 29.
        ArrayPosition = 28
        FunctPosition = 0
        dataOffPos = 10
        allData(ArrayPosition).MIDhd = 113
        gbButtonControl.Visible = False
        gbButtonActive.Visible = True
        gbSWActivate.Visible = True
        gbSiren.Visible = False
        FunctionQty = 10
        Call Pattern_Inter("Button")

        relaySiren()
        allData(ArrayPosition).PIDBtnNum = 28
        allData(ArrayPosition).CTRLBtn = 1
        gbButtonConfig.Text = btnAux2.Text
        gbSweepControl.Visible = True
        cbPowerUp.Visible = True
        cbManualSweep.Visible = False

        GbSigShow(1)


        LoadTree()

    End Sub
    Private Sub btnAux3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAux3.Click

        saveData() 'save previous array data
        ' Aux3 uses record 30.
        ArrayPosition = 30
        FunctPosition = 0
        dataOffPos = 10
        allData(ArrayPosition).MIDhd = 113
        gbButtonControl.Visible = False
        gbButtonActive.Visible = True
        gbSWActivate.Visible = True
        gbSiren.Visible = False
        FunctionQty = 10
        Call Pattern_Inter("Button")


        relaySiren()
        allData(ArrayPosition).PIDBtnNum = 30
        allData(ArrayPosition).CTRLBtn = 1
        gbButtonConfig.Text = btnAux3.Text
        gbSweepControl.Visible = True
        cbPowerUp.Visible = True
        cbManualSweep.Visible = False

        GbSigShow(1)

        LoadTree()

    End Sub
    Private Sub btnAux4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAux4.Click

        saveData() 'save previous array data

        ' Aux4 uses record 31.
        ArrayPosition = 31
        FunctPosition = 0
        dataOffPos = 10
        allData(ArrayPosition).MIDhd = 113
        gbButtonControl.Visible = False
        gbButtonActive.Visible = True
        gbSWActivate.Visible = True
        gbSiren.Visible = False
        FunctionQty = 10

        Call Pattern_Inter("Button")


        relaySiren()
        allData(ArrayPosition).PIDBtnNum = 31
        allData(ArrayPosition).CTRLBtn = 1
        gbButtonConfig.Text = btnAux4.Text
        gbSweepControl.Visible = True
        cbPowerUp.Visible = True
        cbManualSweep.Visible = False

        GbSigShow(1)

        LoadTree()

    End Sub
    ''' <summary>
    ''' Selects amp input 1 (record 21). It shows gbSirenInputControl in place of gbSiren, shows the
    ''' white-light cutoff fields, and after LoadTree shows the ignition timer controls. Only this
    ''' input handler enables cbAutoDim.
    ''' </summary>
    Private Sub btnInput1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInput1.Click
        saveData() 'save previous array data
        cbAutoDim.Enabled = True
        gbSirenInputControl.Visible = True
        gbSiren.Visible = False
        cbWhiteCutOff.Visible = True
        txtWhiteLightOff.Visible = True

        functionQty = 10
        ArrayPosition = 21 'set ArrayPosition = INput1
        dataOffPos = 10
        FunctPosition = 0

        gbButtonActive.Visible = False
        Call Pattern_Inter("Button")

        allData(ArrayPosition).PIDBtnNum = 21
        allData(ArrayPosition).MIDhd = 113
        ' Input handlers use a fixed title instead of the button's text.
        gbButtonConfig.Text = "Amp Input 1 / Ignition Timer"

        GbSigShow(1)

        ' gbButtonControl is enabled here but its Visible flag is not set, so it keeps the
        ' visibility left by the previous selection.
        gbButtonControl.Enabled = True
        LoadTree()
        ' cbAlarm is shown for every input; the park detect handler hides it.
        cbAlarm.Visible = True

        rbIgnTimer.Visible = True
        lblIgnTimer.Visible = True
        cmbTimer.Visible = True

    End Sub
    ''' <summary>
    ''' Selects amp input 2 (record 22). Unlike btnInput1, it calls Pattern_Inter before moving
    ''' ArrayPosition and leaves cbAutoDim alone.
    ''' </summary>
    Private Sub btnInput2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInput2.Click
        saveData() 'save previous array data
        gbSirenInputControl.Visible = True
        gbSiren.Visible = False
        cbWhiteCutOff.Visible = True
        txtWhiteLightOff.Visible = True
        Call Pattern_Inter("Button")
        functionQty = 10
        ArrayPosition = 22 'set ArrayPosition = INput2
        dataOffPos = 10
        FunctPosition = 0

        allData(ArrayPosition).PIDBtnNum = 22
        gbButtonActive.Visible = False
        allData(ArrayPosition).MIDhd = 113
        gbButtonConfig.Text = "Amp Input 2 / Ignition Timer"

        GbSigShow(1)

        gbButtonControl.Enabled = True
        LoadTree()
        cbAlarm.Visible = True

        rbIgnTimer.Visible = True
        lblIgnTimer.Visible = True
        cmbTimer.Visible = True
    End Sub
    ''' <summary>
    ''' Selects amp input 3 (record 23). Here LoadTree is the last step, after the timer controls
    ''' are shown.
    ''' </summary>
    Private Sub btnInput3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInput3.Click
        saveData() 'save previous array data
        gbSirenInputControl.Visible = True
        gbSiren.Visible = False
        cbWhiteCutOff.Visible = True
        txtWhiteLightOff.Visible = True
        Call Pattern_Inter("Button")
        functionQty = 10
        ArrayPosition = 23 'Set ArrayPosition = INput3
        dataOffPos = 10
        FunctPosition = 0
        allData(ArrayPosition).PIDBtnNum = 23
        gbButtonActive.Visible = False
        allData(ArrayPosition).MIDhd = 113

        gbButtonConfig.Text = "Amp Input 3 / Ignition Timer"

        GbSigShow(1)

        gbButtonControl.Enabled = True
        cbAlarm.Visible = True

        rbIgnTimer.Visible = True
        lblIgnTimer.Visible = True
        cmbTimer.Visible = True


        LoadTree()
    End Sub
    ''' <summary>
    ''' Selects amp input 4 (record 24), with the same steps as input 3.
    ''' </summary>
    Private Sub btnInput4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInput4.Click
        saveData() 'save previous array data
        gbSirenInputControl.Visible = True
        gbSiren.Visible = False
        cbWhiteCutOff.Visible = True
        txtWhiteLightOff.Visible = True
        Call Pattern_Inter("Button")
        functionQty = 10
        ArrayPosition = 24 'Set ArrayPosition = INput4
        dataOffPos = 10
        FunctPosition = 0
        allData(ArrayPosition).PIDBtnNum = 24
        gbButtonActive.Visible = False
        allData(ArrayPosition).MIDhd = 113
        gbButtonConfig.Text = "Amp Input 4 / Ignition Timer"

        GbSigShow(1)

        gbButtonControl.Enabled = True
        cbAlarm.Visible = True

        rbIgnTimer.Visible = True
        lblIgnTimer.Visible = True
        cmbTimer.Visible = True

        LoadTree()
    End Sub

    ''' <summary>
    ''' Selects the horn ring record (25) on the third tab. It shows the siren and horn groups,
    ''' disables the lightbar and relay controls, and shows the Unitrol options only for the SSP3000
    ''' and SSP2000 head types.
    ''' </summary>
    Private Sub btnHornRing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHornRing.Click
        saveData() 'save previous array data
        TabLightBar.SelectTab(2)

        gbSirenControl.Visible = True
        gbHornControl.Visible = True
        cbHRpowerup.Visible = True
        cbHornRingTransfer.Visible = False
        cbSirenDependent.Visible = False

        GbSigShow(4)

        ' gbButtonControl is hidden here and enabled further down, so it stays enabled but off
        ' screen.
        gbButtonControl.Visible = False
        gbSiren.Visible = False
        gbAuxLBFunct.Enabled = False
        cmbPatternLB.Enabled = False
        GBSignalMaster.Enabled = False
        gbRSigDim.Enabled = False
        gbSSWSig.Enabled = False
        cbRFast.Enabled = False
        gbButtonActive.Visible = False
        gbRelayFunct.Enabled = False
        gbActiveHiLo.Enabled = False
        gbPhaseAB.Enabled = False
        gbOffState.Enabled = False
        gpRelay.Enabled = False
        cmbPatternIN.Enabled = False
        gbSSP2000RelayFunct.Enabled = False
        gbSSP2000ActiveHiLo.Enabled = False
        gbSSP2000PhaseAB.Enabled = False
        gbSSP2000OffState.Enabled = False
        gp2Relay.Enabled = False
        cbExtRelay1.Enabled = False
        cbExtRelay2.Enabled = False
        cbExtRelay3.Enabled = False
        cbExtRelay4.Enabled = False
        gbExtRelayFunct.Enabled = False
        cbExtActivateFlash.Enabled = False
        cbExtAltFlashing.Enabled = False
        gbILSFront.Enabled = False
        cbFILS.Enabled = False
        cbSIFZ.Enabled = False
        cbRLowerILS.Enabled = False
        cbRUpperILS.Enabled = False
        tabCtrlPanel.Enabled = True


        ' Enabling it again has no visible effect while it is hidden.
        gbButtonControl.Enabled = True
        gbButtonActive.Visible = False
        functionQty = 10
        ArrayPosition = 25 'Set ArrayPosition = HornRing
        FunctPosition = 0
        dataOffPos = 10
        allData(ArrayPosition).PIDBtnNum = 25
        allData(ArrayPosition).MIDhd = 113
        gbButtonConfig.Text = btnHornRing.Text

        ' Both of these head types get the same four Unitrol checkboxes. The inner test decides
        ' only whether cmbUnitrolTimer is shown.
        If controlHeadType = "SSP3000" Or controlHeadType = "SSP2000" Then
            ' For example, with only cbUnitrolSweep checked the timer combo is shown. With neither
            ' box checked it is hidden, while the four checkboxes stay visible.
            If (cbUnitrolIntersection.Checked = True Or cbUnitrolSweep.Checked = True) Then
                cbTapII.Visible = True
                cbUnitrolSweep.Visible = True
                cbUnitrolIntersection.Visible = True
                cbHandsFree.Visible = True
                cmbUnitrolTimer.Visible = True
            Else
                cbTapII.Visible = True
                cbUnitrolSweep.Visible = True
                cbUnitrolIntersection.Visible = True
                cbHandsFree.Visible = True
                cmbUnitrolTimer.Visible = False
            End If
        Else
            ' Every other head type hides all five Unitrol controls.
            cbTapII.Visible = False
            cbUnitrolSweep.Visible = False
            cbUnitrolIntersection.Visible = False
            cbHandsFree.Visible = False
            cmbUnitrolTimer.Visible = False
        End If

        LoadTree()
    End Sub 'HornRing
    ''' <summary>
    ''' Selects the park detect record (26). It shares most of the horn ring setup, but shows
    ''' gbSirenInputControl instead of the siren and horn groups, shows the white-light cutoff
    ''' fields, hides cbAlarm, and has no Unitrol handling.
    ''' </summary>
    Private Sub btnParkDetect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnParkDetect.Click
        saveData() 'save previous array data

        gbSirenInputControl.Visible = True
        gbSiren.Visible = False
        cbHRpowerup.Visible = True
        cbHornRingTransfer.Visible = False
        cbSirenDependent.Visible = False
        GbSigShow(4)

        gbButtonControl.Visible = False
        gbAuxLBFunct.Enabled = False
        cmbPatternLB.Enabled = False
        TabLightBar.SelectTab(2)

        GBSignalMaster.Enabled = False
        gbRSigDim.Enabled = False
        gbSSWSig.Enabled = False
        cbRFast.Enabled = False
        gbButtonActive.Visible = False
        gbRelayFunct.Enabled = False
        gbActiveHiLo.Enabled = False
        gbPhaseAB.Enabled = False
        gbOffState.Enabled = False
        gpRelay.Enabled = False
        cmbPatternIN.Enabled = False
        gbSSP2000RelayFunct.Enabled = False
        gbSSP2000ActiveHiLo.Enabled = False
        gbSSP2000PhaseAB.Enabled = False
        gbSSP2000OffState.Enabled = False
        gp2Relay.Enabled = False
        cbExtRelay1.Enabled = False
        cbExtRelay2.Enabled = False
        cbExtRelay3.Enabled = False
        cbExtRelay4.Enabled = False
        gbExtRelayFunct.Enabled = False
        cbExtActivateFlash.Enabled = False
        cbExtAltFlashing.Enabled = False
        gbILSFront.Enabled = False
        cbWhiteCutOff.Visible = True
        txtWhiteLightOff.Visible = True
        tabCtrlPanel.Enabled = True


        gbButtonControl.Enabled = True
        gbButtonActive.Visible = False
        functionQty = 10
        ArrayPosition = 26 'Set ArrayPosition = ParkDetect
        dataOffPos = 10
        FunctPosition = 0
        allData(ArrayPosition).PIDBtnNum = 26
        allData(ArrayPosition).MIDhd = 113
        gbButtonConfig.Text = btnParkDetect.Text
        cbAlarm.Visible = False

        LoadTree()
    End Sub

#End Region 'Siren Relay

#End Region 'Button Configuration
#Region " Menu Strip Control "

    ''' <summary>
    ''' Handles the HornRing power-up box. When the box is checked it searches the tree for the
    ''' power-up entry and clears one TMRBtn bit in record 25. When it is unchecked it adds the
    ''' entry through FunctArrayIndex.
    ''' </summary>
    Private Sub cbHRpowerup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbHRpowerup.Click
        If (cbHRpowerup.CheckState = CheckState.Checked) Then
            SearchSet = True
            findString = "HornRing On Power Up"
            SearchTree()
            CheckBoxEnable("Siren")
            ' &HF7 is binary 11110111, so only the bit worth 8 is cleared. For example, &H1C
            ' becomes &H14.
            allData(25).TMRBtn = allData(25).TMRBtn And &HF7
        End If

        ' If overLoadBTN is set after FunctArrayIndex, the handler exits and leaves the box
        ' unchecked.
        If (cbHRpowerup.CheckState = CheckState.Unchecked) Then 'remove leave
            treePos = CBSiren
            treeChildData = "HornRing On Power Up"
            FunctArrayIndex(treePos, treeChildData, "")
            If (overLoadBTN = True) Then
                Exit Sub
            End If
            cbHRpowerup.CheckState = CheckState.Checked
        Else
            ' Reached whenever the box was checked at entry, so the search-and-clear pass always
            ' ends with the box unchecked.
            cbHRpowerup.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Manual and air horn are kept mutually exclusive: clicking either box first clears the other.
    ''' </summary>
    Private Sub cb_Manual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_Manual.Click
        'Add leave to datatree
        'manual activate
        cb_AirHorn.Checked = False
        ' With SearchSet true and findString set, SearchTree looks for the "HR Manual" entry.
        If (cb_Manual.CheckState = CheckState.Unchecked) Then
            SearchSet = True
            findString = "HR Manual"
            SearchTree()
        End If


        If (cb_Manual.CheckState = CheckState.Checked) Then
            ' cb_AirHorn was cleared at the top, so this branch is always taken when cb_Manual is
            ' checked.
            If (cb_AirHorn.CheckState = CheckState.Unchecked) Then
                SearchSet = True
                findString = "HR AirHorn"
                SearchTree()
                cb_AirHorn.CheckState = CheckState.Unchecked
            End If

            treePos = CBSiren
            treeChildData = "HR Manual"
            ' The final check state depends on overLoadBTN after this call: it is unchecked if set
            ' and checked otherwise.
            FunctArrayIndex(treePos, treeChildData, "")
            If (overLoadBTN = True) Then
                cb_Manual.CheckState = CheckState.Unchecked
            Else
                cb_Manual.CheckState = CheckState.Checked
            End If
        Else
            cb_Manual.CheckState = CheckState.Unchecked
        End If

    End Sub

    ''' <summary>
    ''' Mirror of cb_Manual_Click for the air horn. When the box is unchecked it also clears one
    ''' TMRBtn bit in records 25, 1, 2 and 3.
    ''' </summary>
    Private Sub cb_AirHorn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_AirHorn.Click

        'Add leave to datatree
        'manual activate
        cb_Manual.Checked = False
        If (cb_AirHorn.CheckState = CheckState.Unchecked) Then
            SearchSet = True
            findString = "HR AirHorn"
            SearchTree()
            ' &HDF is binary 11011111, so only the bit worth 32 is cleared. For example, &H7F
            ' becomes &H5F.
            allData(25).TMRBtn = allData(25).TMRBtn And &HDF
            allData(1).TMRBtn = allData(1).TMRBtn And &HDF
            allData(2).TMRBtn = allData(2).TMRBtn And &HDF
            allData(3).TMRBtn = allData(3).TMRBtn And &HDF

        End If


        If (cb_AirHorn.CheckState = CheckState.Checked) Then
            ' cb_Manual was cleared at the top, so this test always passes when it is reached.
            If (cb_Manual.CheckState = CheckState.Unchecked) Then
                SearchSet = True
                findString = "HR Manual"
                SearchTree()
                cb_Manual.CheckState = CheckState.Unchecked
            End If

            treePos = CBSiren
            treeChildData = "HR AirHorn"
            FunctArrayIndex(treePos, treeChildData, "")
            If (overLoadBTN = True) Then
                cb_AirHorn.CheckState = CheckState.Unchecked
            Else
                cb_AirHorn.CheckState = CheckState.Checked
            End If
        Else
            cb_AirHorn.CheckState = CheckState.Unchecked
        End If

    End Sub


#End Region
    ''' <summary>
    ''' Asks for confirmation before discarding changes. Only Ok clears the tree, sets escFlag and
    ''' restores the default layout; Cancel leaves the form unchanged.
    ''' </summary>
    Private Sub btnEsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsc.Click
        Dim sMsg As String
        Dim mButtons
        Dim sTitle As String
        Dim mResult As Microsoft.VisualBasic.MsgBoxResult
        mButtons = MsgBoxStyle.OkCancel
        sMsg = "Press Ok To Cancel Changes" 'Assign value.
        sTitle = "Saving Button Configuration"
        mResult = MsgBox(sMsg, mButtons, sTitle)

        If mResult = MsgBoxResult.Ok Then
            ' ClearTree runs before escFlag is set and before the panels are re-enabled.
            Call ClearTree()
            escFlag = True

            gbButtonControl.Visible = True
            plMain.Enabled = True
            plVRButton.Enabled = True
            gbButtonConfig.Text = "Button Configuration"
            gbSiren.Enabled = True
            gbAuxLBFunct.Enabled = True
            cmbPatternLB.Enabled = True
            GBSignalMaster.Enabled = True
            gbRSigDim.Enabled = True
            cbRFast.Enabled = True
            ' The relay function, active, phase and off-state groups stay disabled, while their
            ' parent groups gpRelay and gp2Relay are enabled.
            gbRelayFunct.Enabled = False
            gbActiveHiLo.Enabled = False
            gbPhaseAB.Enabled = False
            gbOffState.Enabled = False
            gpRelay.Enabled = True
            gbSSP2000RelayFunct.Enabled = False
            gbSSP2000ActiveHiLo.Enabled = False
            gbSSP2000PhaseAB.Enabled = False
            gbSSP2000OffState.Enabled = False
            gp2Relay.Enabled = True
            ' The three names passed here are fixed group names, so all three are re-enabled
            ' together.
            CheckBoxEnable("FWarn0")
            CheckBoxEnable("RWarn0")
            CheckBoxEnable("Siren")
            gbSweepControl.Visible = False
            cbManualSweep.Enabled = True
            cbAutoSweep.Enabled = True
            cbPowerUp.Enabled = True
            gbSirenControl.Visible = False
            gbHornControl.Visible = False
            gbSirenInputControl.Visible = False
            gbSiren.Visible = True
            ' Returns to the first tab page (index 0).
            TabLightBar.SelectTab(0)
            cbExtActivateFlash.Enabled = True
            cbExtRelay1.Enabled = True
            cbExtRelay2.Enabled = True
            cbExtRelay3.Enabled = True
            cbExtRelay4.Enabled = True
            gbExtRelayFunct.Enabled = False
            ' cbExtAltFlashing stays disabled, while cbExtActivateFlash and the four external
            ' relay boxes are enabled.
            cbExtAltFlashing.Enabled = False

            cbLBHRelay.Enabled = True
            cbLBHLRelay.Enabled = True
            cbSSP2000LBH2Relay.Enabled = True
            cbSSP2000LBHRelay.Enabled = True
            cbSSP2000LBHLRelay.Enabled = True

        End If


    End Sub

    ''' <summary>
    ''' Records where the press landed inside the logo button, in the button's own coordinates, as
    ''' the anchor for dragging.
    ''' </summary>
    Private Sub btnFSLogo_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnFSLogo.MouseDown
        m_Location = e.Location 'location of window icon to active form
    End Sub

    Private Sub btnFSLogo_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnFSLogo.MouseMove
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub

        ' For example, a press at (10,10) followed by a move to (15,12) gives a delta of (5,2).
        ' The form moves 5 right and 2 down, and the button moves with it, so the pointer is back
        ' at (10,10) relative to the button.
        delta.Width = e.X - m_Location.X
        delta.Height = e.Y - m_Location.Y
        ' Location here is the form's, so the whole window follows the pointer while the left
        ' button is held.
        Location = Point.Add(Location, delta)
    End Sub

    Private Sub btnEndTesting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEndTesting.Click

        ' Leaves test mode. Esc comes back, and the tabs and button controls are enabled again
        ' and the button controls shown, as Cancel Changes shows them, before the tree is cleared.
        ' As after Cancel Changes, the next pick or save keeps the records of the button that was
        ' shown.
        btnEndTesting.Visible = False
        btnEsc.Visible = True
        TabLightBar.Enabled = True
        gbButtonControl.Enabled = True
        gbButtonControl.Visible = True
        Call ClearTree()
        escFlag = True
        gbButtonConfig.Text = "Button Configuration"
    End Sub

    ''' <summary>
    ''' Keeps exactly one child, the chosen timer text, under the first child of the
    ''' CBButton_Control node in BtnCfgView.
    ''' </summary>
    Private Sub cbTimer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTimer.SelectedIndexChanged
        Dim SqrTmr As String
        Dim nodeObj As System.Windows.Forms.TreeNode
        Dim nodeRemObj As System.Windows.Forms.TreeNode
        SqrTmr = cmbTimer.SelectedItem
        ' Nodes(0) is read with no check, so the CBButton_Control node must already have at least
        ' one child when the selection changes.
        nodeObj = BtnCfgView.Nodes(CBButton_Control).Nodes(0)
        ' With no timer child yet, the selected text is simply added.
        If (nodeObj.Nodes.Count) < 1 Then
            BtnCfgView.Nodes(CBButton_Control).Nodes(0).Nodes.Add(SqrTmr)
            BtnCfgView.ExpandAll()
        Else
            If BtnCfgView.Nodes(CBButton_Control).Nodes(0) Is Nothing = False Then
                ' Otherwise the first existing child is removed and the new text is added, so
                ' repeated selections replace the entry instead of piling up.
                nodeRemObj = BtnCfgView.Nodes(CBButton_Control).Nodes(0).Nodes(0)
                BtnCfgView.Nodes(CBButton_Control).Nodes(0).Nodes.Remove(nodeRemObj)
                BtnCfgView.Nodes(CBButton_Control).Nodes(0).Nodes.Add(SqrTmr)
            End If
            ' Both paths expand the whole tree so the new timer entry is visible.
            BtnCfgView.ExpandAll()
        End If

    End Sub

End Class
