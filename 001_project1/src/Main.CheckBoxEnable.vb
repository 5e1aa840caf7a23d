Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Called with a key naming the option just chosen. Each Case sets which related options stay
    ''' usable, or clears settings left over from the previous choice. Keys must be spelled exactly
    ''' as in the Case labels, including spaces, the "!" prefix and the lowercase "split" keys.
    ''' There is no Case Else, so an unknown key, or Nothing, changes no control. Only Enabled,
    ''' Visible, check state and selected index are set here; nothing is validated or saved.
    ''' </summary>
    Public Sub CheckBoxEnable(ByVal value As String)
        ' Select Case reads value once and runs only the first branch whose label matches. No
        ' branch calls back into this method or falls through to another. A call's effect is
        ' therefore exactly the assignments listed under its key, and any control a key does not
        ' assign keeps what an earlier call left. The resulting state depends on the order in
        ' which keys arrive, not only on the last key.
        Select Case value
            ' The siren tone cases share one rule. The chosen tone's checkbox stays enabled and
            ' every other tone checkbox is disabled, so only one tone can be picked at a time.
            ' "Siren" undoes this by enabling them all again. Setting Enabled to False does not
            ' uncheck a box, so a tone that was checked before another was chosen keeps its
            ' Checked value.
            Case "Air Horn"
                ' The chosen box is cbAirHorn, and the other 22 tone boxes are disabled. For
                ' example, suppose cbWail is checked and then "Air Horn" arrives. cbWail becomes
                ' disabled but stays checked, so anything that later reads the tone boxes sees
                ' both cbWail and cbAirHorn as checked unless something else clears cbWail.
                cbAirHorn.Enabled = True
                cbAutoSweep.Enabled = False
                cbFutura.Enabled = False
                cbHiLow.Enabled = False
                cbHiLowCoastDown.Enabled = False
                cbManual.Enabled = False
                cbManualCoastDown.Enabled = False
                cbManualSweep.Enabled = False
                cbPriority.Enabled = False
                cbPriorityCoastDown.Enabled = False
                cbRadio.Enabled = False
                cbSirenDependent.Enabled = False
                cbStandBy.Enabled = False
                cbUnitrolAirHorn.Enabled = False
                cbUnitrolAirHorn.Enabled = False
                cbUnitrolHetro.Enabled = False
                cbUnitrolHiLo.Enabled = False
                cbUnitrolUltraHiLo.Enabled = False
                cbUnitrolWail.Enabled = False
                cbUnitrolYelp.Enabled = False
                cbWail.Enabled = False
                cbWailCoastDown.Enabled = False
                cbYelp.Enabled = False
                cbYelpCoastDown.Enabled = False
            ' Only turns on cbAlarm. No tone checkbox is touched, so the alarm can be combined
            ' with whatever tone state is current.
            Case "Alarm"
                ' No Case in this method sets cbAlarm.Enabled to False. Once "Alarm" has run, the
                ' box stays usable unless something else disables it. "Siren", "Brake" and the
                ' single-tone keys all leave it alone.
                cbAlarm.Enabled = True
            Case "Auto Sweep"
                ' This follows the "Air Horn" pattern with cbAutoSweep as the one box left
                ' enabled: 22 tone boxes go off and one stays on. Every assignment sets an
                ' absolute value and nothing toggles, so sending "Auto Sweep" twice gives the same
                ' state as sending it once.
                cbAirHorn.Enabled = False
                cbAutoSweep.Enabled = True
                cbFutura.Enabled = False
                cbHiLow.Enabled = False
                cbHiLowCoastDown.Enabled = False
                cbManual.Enabled = False
                cbManualCoastDown.Enabled = False
                cbManualSweep.Enabled = False
                cbPriority.Enabled = False
                cbPriorityCoastDown.Enabled = False
                cbRadio.Enabled = False
                cbSirenDependent.Enabled = False
                cbStandBy.Enabled = False
                cbUnitrolAirHorn.Enabled = False
                cbUnitrolHetro.Enabled = False
                cbUnitrolHiLo.Enabled = False
                cbUnitrolUltraHiLo.Enabled = False
                cbUnitrolWail.Enabled = False
                cbUnitrolYelp.Enabled = False
                cbWail.Enabled = False
                cbWailCoastDown.Enabled = False
                cbYelp.Enabled = False
                cbYelpCoastDown.Enabled = False
            ' Disables the tone checkboxes without enabling any of them, and leaves cbAlarm as it
            ' is. "Cycle" and "Public Address" behave the same way.
            Case "Brake"
                ' "Brake" also switches off whichever box a previous single-tone key had left
                ' enabled. For example, after "Priority" only cbPriority is enabled. "Brake" then
                ' disables it as well, leaving 0 of 23 tone boxes usable until "Siren" runs.
                cbFutura.Enabled = False
                cbManualCoastDown.Enabled = False

                cbUnitrolWail.Enabled = False
                cbUnitrolYelp.Enabled = False
                cbUnitrolHiLo.Enabled = False
                cbUnitrolUltraHiLo.Enabled = False
                cbUnitrolHetro.Enabled = False
                cbUnitrolAirHorn.Enabled = False

                ' The order of assignments inside this block has no effect. Each line targets a
                ' different box and none of them reads another box's state.
                cbWail.Enabled = False
                cbYelp.Enabled = False
                cbPriority.Enabled = False
                cbManual.Enabled = False
                cbAirHorn.Enabled = False
                cbHiLow.Enabled = False
                cbWailCoastDown.Enabled = False
                cbYelpCoastDown.Enabled = False
                cbPriorityCoastDown.Enabled = False
                cbHiLowCoastDown.Enabled = False
                cbAutoSweep.Enabled = False
                cbManualSweep.Enabled = False
                cbSirenDependent.Enabled = False
                cbRadio.Enabled = False
                cbStandBy.Enabled = False
            ' The ten front SignalMaster option boxes are unchecked first, then both front combos
            ' return to index 0. Enabled is not assigned, so a box that was disabled elsewhere
            ' stays disabled after it is cleared.
            Case "CN SignalMaster Front"
                ' Checked = False raises CheckedChanged for each box that was checked. Any handler
                ' attached to these boxes therefore runs during this reset, before the pattern
                ' combos are changed.
                cbSpecFSMDimming.Checked = False
                cbSpecFSMTakedown.Checked = False
                cbSpecFSMFlashTD.Checked = False
                cbSpecFSMFLCutoff.Checked = False
                cbSpecFSMWLCutoff.Checked = False
                cbSpecFSMSceneLight.Checked = False
                cbSpecFSMSceneRight.Checked = False
                cbSpecFSMSceneLeft.Checked = False
                cbSpecFSMSteadyBurn.Checked = False
                cbSpecFSMCruiseLight.Checked = False

                ' Resetting to the first entry needs each combo to hold at least one item, because
                ' SelectedIndex = 0 on an empty ComboBox throws ArgumentOutOfRangeException. The
                ' same applies to every SelectedIndex = 0 below.
                cmbSpecFSMPattern.SelectedIndex = 0
                ' The intersection combo is reset after the pattern combo. If a
                ' SelectedIndexChanged handler on the pattern combo changes the intersection
                ' combo, this line still decides the final intersection value because it runs
                ' last.
                cmbSpecFSMIntersection.SelectedIndex = 0
            Case "CN SignalMaster Rear"
                ' Clears the rear SignalMaster options and returns its pattern and intersection
                ' combos to the first entry.
                cbSpecRSMDimming.Checked = False
                cbSpecRSMWorkLight.Checked = False
                cbSpecRSMRLCutoff.Checked = False
                cbSpecRSMCruiseLight.Checked = False
                ' Setting Checked to a value it already has raises no CheckedChanged, and setting
                ' SelectedIndex to the index it already has raises no SelectedIndexChanged.
                ' Repeating this key therefore only fires handlers for boxes and combos whose
                ' value actually changes.
                cmbSpecRSMPattern.SelectedIndex = 0
                cmbSpecRSMIntersection.SelectedIndex = 0
            Case "Cruise Light"
                ' "Cruise Light", "SceneLeft", "SceneLight", "SceneRight", "SteadyBurn" and
                ' "TakeDown" make the front ILS options mutually exclusive. Each one disables the
                ' other option checkboxes and hides the other SIFZ combos, leaving its own
                ' checkbox and combo untouched. "SIFZ drop down" is the way back.
                cbScene.Enabled = False
                cbILSSceneLeft.Enabled = False
                cbILSSceneRight.Enabled = False
                cbILSTakeDown.Enabled = False
                cbILSSteadyBurn.Enabled = False
                cbILSFDimming.Enabled = False
                cbILSFlashingTD.Enabled = False
                cbILSFLCutOff.Enabled = False
                cbILSFWhiteCutOff.Enabled = False

                ' Five of the six SIFZ combos are hidden here, and cmbSIFZCruiseLight is the one
                ' left alone. Hiding a combo leaves its SelectedIndex as it was, so its choice is
                ' kept while it is out of view.
                cmbSIFZScene.Visible = False
                cmbSIFZSceneL.Visible = False
                cmbSIFZSceneRight.Visible = False
                cmbSIFZTD.Visible = False
                cmbSIFZSteadyBurn.Visible = False
            ' "Cycle" makes the same assignments as "Brake", in the same order: all 23 tone boxes
            ' are disabled and none is enabled. These two cases and "Public Address" must be
            ' changed together to keep them alike.
            Case "Cycle"
                cbFutura.Enabled = False
                cbManualCoastDown.Enabled = False
                cbUnitrolWail.Enabled = False
                cbUnitrolYelp.Enabled = False
                cbUnitrolHiLo.Enabled = False
                cbUnitrolUltraHiLo.Enabled = False
                cbUnitrolHetro.Enabled = False
                cbUnitrolAirHorn.Enabled = False
                cbWail.Enabled = False
                cbYelp.Enabled = False
                cbPriority.Enabled = False
                cbManual.Enabled = False
                cbAirHorn.Enabled = False
                cbHiLow.Enabled = False
                cbWailCoastDown.Enabled = False
                cbYelpCoastDown.Enabled = False
                cbPriorityCoastDown.Enabled = False
                cbHiLowCoastDown.Enabled = False
                cbAutoSweep.Enabled = False
                cbManualSweep.Enabled = False
                cbSirenDependent.Enabled = False
                cbRadio.Enabled = False
                cbStandBy.Enabled = False
            Case "Front ILS"
                ' Clears all ten front ILS options and returns the front pattern and intersection
                ' combos to the first entry. The SIFZ combos keep their visibility.
                cbILSFDimming.Checked = False
                cbILSTakeDown.Checked = False
                cbILSFlashingTD.Checked = False
                cbILSFLCutOff.Checked = False
                cbILSFWhiteCutOff.Checked = False
                cbScene.Checked = False
                cbILSSceneRight.Checked = False
                cbILSSceneLeft.Checked = False
                cbILSSteadyBurn.Checked = False
                cbILSFCruise.Checked = False

                cmbILSFPattern.SelectedIndex = 0
                cmbILSFIntersection.SelectedIndex = 0
            Case "Front SIFZ"
                ' CheckState.Unchecked has the same effect as Checked = False on a two-state
                ' checkbox. This case also hides all six SIFZ combos. "Front ILS" clears the same
                ' boxes but leaves the combos as they are.
                cbScene.CheckState = CheckState.Unchecked
                cbILSSceneLeft.CheckState = CheckState.Unchecked
                cbILSSceneRight.CheckState = CheckState.Unchecked
                cbILSTakeDown.CheckState = CheckState.Unchecked
                cbILSSteadyBurn.CheckState = CheckState.Unchecked
                cbILSFCruise.CheckState = CheckState.Unchecked
                cbILSFDimming.CheckState = CheckState.Unchecked
                cbILSFlashingTD.CheckState = CheckState.Unchecked
                cbILSFLCutOff.CheckState = CheckState.Unchecked
                cbILSFWhiteCutOff.CheckState = CheckState.Unchecked

                ' All six SIFZ combos are hidden, including cmbSIFZCruiseLight, which the "Cruise
                ' Light" case does not hide. No line in this method sets Visible to True on any
                ' SIFZ combo. Once hidden here, they stay hidden unless something else shows them.
                cmbSIFZScene.Visible = False
                cmbSIFZSceneL.Visible = False
                cmbSIFZSceneRight.Visible = False
                cmbSIFZTD.Visible = False
                cmbSIFZSteadyBurn.Visible = False
                cmbSIFZCruiseLight.Visible = False

                cmbILSFPattern.SelectedIndex = 0
                cmbILSFIntersection.SelectedIndex = 0
            ' cbFutura is the only box left enabled, and 22 tone boxes are disabled. The 23-box
            ' tone set is written out in full in every single-tone case. Adding a tone box means
            ' adding a False line to each of those cases, to "Brake", "Cycle" and "Public
            ' Address", and a True line to "Siren".
            Case "Futura"
                cbAirHorn.Enabled = False
                cbAutoSweep.Enabled = False
                cbFutura.Enabled = True
                cbHiLow.Enabled = False
                cbHiLowCoastDown.Enabled = False
                cbManual.Enabled = False
                cbManualCoastDown.Enabled = False
                cbManualSweep.Enabled = False
                cbPriority.Enabled = False
                cbPriorityCoastDown.Enabled = False
                cbRadio.Enabled = False
                cbSirenDependent.Enabled = False
                cbStandBy.Enabled = False
                cbUnitrolAirHorn.Enabled = False
                cbUnitrolHetro.Enabled = False
                cbUnitrolHiLo.Enabled = False
                cbUnitrolUltraHiLo.Enabled = False
                cbUnitrolWail.Enabled = False
                cbUnitrolYelp.Enabled = False
                cbWail.Enabled = False
                cbWailCoastDown.Enabled = False
                cbYelp.Enabled = False
                cbYelpCoastDown.Enabled = False
            ' cbHiLow is the box kept enabled, and cbHiLowCoastDown is disabled with the rest.
            ' Through this key, cbHiLow and cbHiLowCoastDown cannot both be enabled, whereas the
            ' "Wail" and "Yelp" keys keep their coast-down box enabled.
            Case "HiLow"
                cbAirHorn.Enabled = False
                cbAutoSweep.Enabled = False
                cbFutura.Enabled = False
                cbHiLow.Enabled = True
                cbHiLowCoastDown.Enabled = False
                cbManual.Enabled = False
                cbManualCoastDown.Enabled = False
                cbManualSweep.Enabled = False
                cbPriority.Enabled = False
                cbPriorityCoastDown.Enabled = False
                cbRadio.Enabled = False
                cbSirenDependent.Enabled = False
                cbStandBy.Enabled = False
                cbUnitrolAirHorn.Enabled = False
                cbUnitrolHetro.Enabled = False
                cbUnitrolHiLo.Enabled = False
                cbUnitrolUltraHiLo.Enabled = False
                cbUnitrolWail.Enabled = False
                cbUnitrolYelp.Enabled = False
                cbWail.Enabled = False
                cbWailCoastDown.Enabled = False
                cbYelp.Enabled = False
                cbYelpCoastDown.Enabled = False
            ' The 22 False lines come first and cbHiLowCoastDown is set True last.
            ' cbHiLowCoastDown is not among the False lines, so the order changes nothing, and the
            ' result has the same shape as the other single-tone cases.
            Case "HiLow Coast Down"
                cbAirHorn.Enabled = False
                cbAutoSweep.Enabled = False
                cbFutura.Enabled = False
                cbHiLow.Enabled = False
                cbManual.Enabled = False
                cbManualCoastDown.Enabled = False
                cbManualSweep.Enabled = False
                cbPriority.Enabled = False
                cbPriorityCoastDown.Enabled = False
                cbRadio.Enabled = False
                cbSirenDependent.Enabled = False
                cbStandBy.Enabled = False
                cbUnitrolAirHorn.Enabled = False
                cbUnitrolHetro.Enabled = False
                cbUnitrolHiLo.Enabled = False
                cbUnitrolUltraHiLo.Enabled = False
                cbUnitrolWail.Enabled = False
                cbUnitrolYelp.Enabled = False
                cbWail.Enabled = False
                cbWailCoastDown.Enabled = False
                cbYelp.Enabled = False
                cbYelpCoastDown.Enabled = False
                cbHiLowCoastDown.Enabled = True
            ' Undoes "Latitude". It re-enables the SignalMaster source boxes and the four step
            ' lists, and keeps whatever step entries they hold.
            Case "!Latitude"
                ' Both lightbars are enabled here without the smIndex or split tests that "Signal
                ' Master Tab" applies. For example, with cbSplitLeft checked, "!Latitude" still
                ' leaves cbFSMLightbar and cbRSMLightbar enabled. This holds until a source or
                ' split key assigns them again.
                cbFSMLightbar.Enabled = True
                cbSpectraLUXSMF.Enabled = True
                cbRSMDiscrete.Enabled = True
                cbRSMLightbar.Enabled = True
                cbSpectraLUXSMR.Enabled = True
                cbRSMILSUpper.Enabled = True
                cbRSMILSLower.Enabled = True
                cbRSMDiscret6HD.Enabled = True
                cbRSMDiscret8HD.Enabled = True

                ' The four step lists come back enabled and showing the entry "Latitude" reset
                ' them to, index 0, unless something changed them in between. No earlier step
                ' choice is restored.
                cbSigStep1.Enabled = True
                cbSigStep2.Enabled = True
                cbSigStep3.Enabled = True
                cbSigStep4.Enabled = True
            Case "Latitude"
                ' cbSigStep1 to cbSigStep4 are list controls, since they have SelectedIndex. Each
                ' is reset to its first entry before being disabled, so a disabled step never
                ' keeps an earlier choice.
                cbSigStep1.SelectedIndex = 0
                cbSigStep2.SelectedIndex = 0
                cbSigStep3.SelectedIndex = 0
                cbSigStep4.SelectedIndex = 0

                cbSigStep1.Enabled = False
                cbSigStep2.Enabled = False
                cbSigStep3.Enabled = False
                cbSigStep4.Enabled = False

                ' All nine SignalMaster source boxes are disabled, including both lightbars and
                ' cbRSMDiscret6HD and cbRSMDiscret8HD. Their Checked values are not changed, so a
                ' source chosen before "Latitude" stays checked while it is unavailable.
                cbFSMLightbar.Enabled = False
                cbSpectraLUXSMF.Enabled = False
                cbRSMDiscrete.Enabled = False
                cbRSMLightbar.Enabled = False
                cbSpectraLUXSMR.Enabled = False
                cbRSMILSUpper.Enabled = False
                cbRSMILSLower.Enabled = False
                cbRSMDiscret6HD.Enabled = False
                cbRSMDiscret8HD.Enabled = False
            ' cbManual is the only box kept enabled. cbManualCoastDown and cbManualSweep are
            ' disabled with the other tone boxes, so through this method only one of the three
            ' Manual boxes can be enabled at a time.
            Case "Manual"
                cbAirHorn.Enabled = False
                cbAutoSweep.Enabled = False
                cbFutura.Enabled = False
                cbHiLow.Enabled = False
                cbHiLowCoastDown.Enabled = False
                cbManual.Enabled = True
                cbManualCoastDown.Enabled = False
                cbManualSweep.Enabled = False
                cbPriority.Enabled = False
                cbPriorityCoastDown.Enabled = False
                cbRadio.Enabled = False
                cbSirenDependent.Enabled = False
                cbStandBy.Enabled = False
                cbUnitrolAirHorn.Enabled = False
                cbUnitrolHetro.Enabled = False
                cbUnitrolHiLo.Enabled = False
                cbUnitrolUltraHiLo.Enabled = False
                cbUnitrolWail.Enabled = False
                cbUnitrolYelp.Enabled = False
                cbWail.Enabled = False
                cbWailCoastDown.Enabled = False
                cbYelp.Enabled = False
                cbYelpCoastDown.Enabled = False
            ' cbManualCoastDown is the one box left enabled. Of the 23 tone boxes, 22 end up
            ' disabled, and cbManual is among them.
            Case "Manual Coast Down"
                cbAirHorn.Enabled = False
                cbAutoSweep.Enabled = False
                cbFutura.Enabled = False
                cbHiLow.Enabled = False
                cbHiLowCoastDown.Enabled = False
                cbManual.Enabled = False
                cbManualCoastDown.Enabled = True
                cbManualSweep.Enabled = False
                cbPriority.Enabled = False
                cbPriorityCoastDown.Enabled = False
                cbRadio.Enabled = False
                cbSirenDependent.Enabled = False
                cbStandBy.Enabled = False
                cbUnitrolAirHorn.Enabled = False
                cbUnitrolHetro.Enabled = False
                cbUnitrolHiLo.Enabled = False
                cbUnitrolUltraHiLo.Enabled = False
                cbUnitrolWail.Enabled = False
                cbUnitrolYelp.Enabled = False
                cbWail.Enabled = False
                cbWailCoastDown.Enabled = False
                cbYelp.Enabled = False
                cbYelpCoastDown.Enabled = False
            ' cbManualSweep is the only box that stays enabled. For example, "Manual Sweep"
            ' followed by "Manual" leaves cbManual enabled and cbManualSweep disabled, because the
            ' later call overwrites all 23 Enabled values.
            Case "Manual Sweep"
                cbAirHorn.Enabled = False
                cbAutoSweep.Enabled = False
                cbFutura.Enabled = False
                cbHiLow.Enabled = False
                cbHiLowCoastDown.Enabled = False
                cbManual.Enabled = False
                cbManualCoastDown.Enabled = False
                cbManualSweep.Enabled = True
                cbPriority.Enabled = False
                cbPriorityCoastDown.Enabled = False
                cbRadio.Enabled = False
                cbSirenDependent.Enabled = False
                cbStandBy.Enabled = False
                cbUnitrolAirHorn.Enabled = False
                cbUnitrolHetro.Enabled = False
                cbUnitrolHiLo.Enabled = False
                cbUnitrolUltraHiLo.Enabled = False
                cbUnitrolWail.Enabled = False
                cbUnitrolYelp.Enabled = False
                cbWail.Enabled = False
                cbWailCoastDown.Enabled = False
                cbYelp.Enabled = False
                cbYelpCoastDown.Enabled = False
            ' cbPriority is the box kept enabled. cbPriorityCoastDown is disabled along with the
            ' other 21, so this key never leaves both Priority boxes enabled.
            Case "Priority"
                cbAirHorn.Enabled = False
                cbAutoSweep.Enabled = False
                cbFutura.Enabled = False
                cbHiLow.Enabled = False
                cbHiLowCoastDown.Enabled = False
                cbManual.Enabled = False
                cbManualCoastDown.Enabled = False
                cbManualSweep.Enabled = False
                cbPriority.Enabled = True
                cbPriorityCoastDown.Enabled = False
                cbRadio.Enabled = False
                cbSirenDependent.Enabled = False
                cbStandBy.Enabled = False
                cbUnitrolAirHorn.Enabled = False
                cbUnitrolHetro.Enabled = False
                cbUnitrolHiLo.Enabled = False
                cbUnitrolUltraHiLo.Enabled = False
                cbUnitrolWail.Enabled = False
                cbUnitrolYelp.Enabled = False
                cbWail.Enabled = False
                cbWailCoastDown.Enabled = False
                cbYelp.Enabled = False
                cbYelpCoastDown.Enabled = False
            ' This is the mirror of "Priority": cbPriorityCoastDown stays enabled and cbPriority
            ' is disabled, along with the other 21 tone boxes.
            Case "Priority Coast Down"
                cbAirHorn.Enabled = False
                cbAutoSweep.Enabled = False
                cbFutura.Enabled = False
                cbHiLow.Enabled = False
                cbHiLowCoastDown.Enabled = False
                cbManual.Enabled = False
                cbManualCoastDown.Enabled = False
                cbManualSweep.Enabled = False
                cbPriority.Enabled = False
                cbPriorityCoastDown.Enabled = True
                cbRadio.Enabled = False
                cbSirenDependent.Enabled = False
                cbStandBy.Enabled = False
                cbUnitrolAirHorn.Enabled = False
                cbUnitrolHetro.Enabled = False
                cbUnitrolHiLo.Enabled = False
                cbUnitrolUltraHiLo.Enabled = False
                cbUnitrolWail.Enabled = False
                cbUnitrolYelp.Enabled = False
                cbWail.Enabled = False
                cbWailCoastDown.Enabled = False
                cbYelp.Enabled = False
                cbYelpCoastDown.Enabled = False
            ' This is the third copy of the all-off block, in the same order as "Brake" and
            ' "Cycle". None of the 23 tone boxes stays enabled, and cbAlarm is not touched.
            Case "Public Address"
                cbFutura.Enabled = False
                cbManualCoastDown.Enabled = False
                cbUnitrolWail.Enabled = False
                cbUnitrolYelp.Enabled = False
                cbUnitrolHiLo.Enabled = False
                cbUnitrolUltraHiLo.Enabled = False
                cbUnitrolHetro.Enabled = False
                cbUnitrolAirHorn.Enabled = False
                cbWail.Enabled = False
                cbYelp.Enabled = False
                cbPriority.Enabled = False
                cbManual.Enabled = False
                cbAirHorn.Enabled = False
                cbHiLow.Enabled = False
                cbWailCoastDown.Enabled = False
                cbYelpCoastDown.Enabled = False
                cbPriorityCoastDown.Enabled = False
                cbHiLowCoastDown.Enabled = False
                cbAutoSweep.Enabled = False
                cbManualSweep.Enabled = False
                cbSirenDependent.Enabled = False
                cbRadio.Enabled = False
                cbStandBy.Enabled = False
            ' cbRadio is handled as one of the 23 tone boxes. Choosing it disables every other
            ' tone box, and every single-tone key disables cbRadio in turn.
            Case "Radio"
                cbAirHorn.Enabled = False
                cbAutoSweep.Enabled = False
                cbFutura.Enabled = False
                cbHiLow.Enabled = False
                cbHiLowCoastDown.Enabled = False
                cbManual.Enabled = False
                cbManualCoastDown.Enabled = False
                cbManualSweep.Enabled = False
                cbPriority.Enabled = False
                cbPriorityCoastDown.Enabled = False
                cbRadio.Enabled = True
                cbSirenDependent.Enabled = False
                cbStandBy.Enabled = False
                cbUnitrolAirHorn.Enabled = False
                cbUnitrolHetro.Enabled = False
                cbUnitrolHiLo.Enabled = False
                cbUnitrolUltraHiLo.Enabled = False
                cbUnitrolWail.Enabled = False
                cbUnitrolYelp.Enabled = False
                cbWail.Enabled = False
                cbWailCoastDown.Enabled = False
                cbYelp.Enabled = False
                cbYelpCoastDown.Enabled = False
            ' The kept pair is cbILSSceneLeft and cmbSIFZSceneL. The other nine front ILS boxes
            ' are disabled and the other five SIFZ combos hidden. This includes cbILSFDimming,
            ' cbILSFlashingTD, cbILSFLCutOff and cbILSFWhiteCutOff, which have no SIFZ combo of
            ' their own.
            Case "SceneLeft"
                cbScene.Enabled = False
                cbILSSceneRight.Enabled = False
                cbILSTakeDown.Enabled = False
                cbILSSteadyBurn.Enabled = False
                cbILSFCruise.Enabled = False
                cbILSFDimming.Enabled = False
                cbILSFlashingTD.Enabled = False
                cbILSFLCutOff.Enabled = False
                cbILSFWhiteCutOff.Enabled = False

                cmbSIFZScene.Visible = False
                cmbSIFZSceneRight.Visible = False
                cmbSIFZTD.Visible = False
                cmbSIFZSteadyBurn.Visible = False
                cmbSIFZCruiseLight.Visible = False
            ' The key is "SceneLight", but the pair it leaves alone is cbScene with cmbSIFZScene.
            ' "SceneLeft" and "SceneRight" both disable cbScene and hide cmbSIFZScene.
            Case "SceneLight"
                cbILSSceneLeft.Enabled = False
                cbILSSceneRight.Enabled = False
                cbILSTakeDown.Enabled = False
                cbILSSteadyBurn.Enabled = False
                cbILSFCruise.Enabled = False
                cbILSFDimming.Enabled = False
                cbILSFlashingTD.Enabled = False
                cbILSFLCutOff.Enabled = False
                cbILSFWhiteCutOff.Enabled = False

                cmbSIFZSceneL.Visible = False
                cmbSIFZSceneRight.Visible = False
                cmbSIFZTD.Visible = False
                cmbSIFZSteadyBurn.Visible = False
                cmbSIFZCruiseLight.Visible = False
            ' The kept pair is cbILSSceneRight and cmbSIFZSceneRight. For example, take
            ' "SceneLeft" followed by "SceneRight". The first hides cmbSIFZSceneRight and the
            ' second hides cmbSIFZSceneL without showing cmbSIFZSceneRight again. Both scene
            ' combos end up hidden, and both cbILSSceneLeft and cbILSSceneRight disabled.
            Case "SceneRight"
                cbScene.Enabled = False
                cbILSSceneLeft.Enabled = False
                cbILSTakeDown.Enabled = False
                cbILSSteadyBurn.Enabled = False
                cbILSFCruise.Enabled = False
                cbILSFDimming.Enabled = False
                cbILSFlashingTD.Enabled = False
                cbILSFLCutOff.Enabled = False
                cbILSFWhiteCutOff.Enabled = False

                cmbSIFZScene.Visible = False
                cmbSIFZSceneL.Visible = False
                cmbSIFZTD.Visible = False
                cmbSIFZSteadyBurn.Visible = False
                cmbSIFZCruiseLight.Visible = False
            Case "SIFZ drop down"
                ' Only Enabled is restored here. The SIFZ combos hidden by the single-choice cases
                ' stay hidden until something else makes them visible.
                cbScene.Enabled = True
                cbILSSceneLeft.Enabled = True
                cbILSSceneRight.Enabled = True
                cbILSTakeDown.Enabled = True
                cbILSSteadyBurn.Enabled = True
                cbILSFCruise.Enabled = True
                cbILSFDimming.Enabled = True
                cbILSFlashingTD.Enabled = True
                cbILSFLCutOff.Enabled = True
                cbILSFWhiteCutOff.Enabled = True
            ' This is the only case that enables all 23 tone boxes, so it is the way back from the
            ' single-tone and all-off keys. It assigns Enabled only, and leaves check states and
            ' cbAlarm as they are.
            Case "Siren"
                cbAirHorn.Enabled = True
                cbAutoSweep.Enabled = True
                cbFutura.Enabled = True
                cbHiLow.Enabled = True
                cbHiLowCoastDown.Enabled = True
                cbManual.Enabled = True
                cbManualCoastDown.Enabled = True
                cbManualSweep.Enabled = True
                cbPriority.Enabled = True
                cbPriorityCoastDown.Enabled = True
                cbRadio.Enabled = True
                cbSirenDependent.Enabled = True
                cbStandBy.Enabled = True
                cbUnitrolAirHorn.Enabled = True
                cbUnitrolHetro.Enabled = True
                cbUnitrolHiLo.Enabled = True
                cbUnitrolUltraHiLo.Enabled = True
                cbUnitrolWail.Enabled = True
                cbUnitrolYelp.Enabled = True
                cbWail.Enabled = True
                cbWailCoastDown.Enabled = True
                cbYelp.Enabled = True
                cbYelpCoastDown.Enabled = True
            ' cbSirenDependent is kept enabled. The other 22 boxes are disabled, including all six
            ' Unitrol boxes.
            Case "Siren Dependent"
                cbAirHorn.Enabled = False
                cbAutoSweep.Enabled = False
                cbFutura.Enabled = False
                cbHiLow.Enabled = False
                cbHiLowCoastDown.Enabled = False
                cbManual.Enabled = False
                cbManualCoastDown.Enabled = False
                cbManualSweep.Enabled = False
                cbPriority.Enabled = False
                cbPriorityCoastDown.Enabled = False
                cbRadio.Enabled = False
                cbSirenDependent.Enabled = True
                cbStandBy.Enabled = False
                cbUnitrolAirHorn.Enabled = False
                cbUnitrolHetro.Enabled = False
                cbUnitrolHiLo.Enabled = False
                cbUnitrolUltraHiLo.Enabled = False
                cbUnitrolWail.Enabled = False
                cbUnitrolYelp.Enabled = False
                cbWail.Enabled = False
                cbWailCoastDown.Enabled = False
                cbYelp.Enabled = False
                cbYelpCoastDown.Enabled = False
            ' The key is "Standby" with a lowercase b, while the box is cbStandBy. Callers must
            ' pass the key exactly as the Case label spells it. Only cbStandBy stays enabled.
            Case "Standby"
                cbAirHorn.Enabled = False
                cbAutoSweep.Enabled = False
                cbFutura.Enabled = False
                cbHiLow.Enabled = False
                cbHiLowCoastDown.Enabled = False
                cbManual.Enabled = False
                cbManualCoastDown.Enabled = False
                cbManualSweep.Enabled = False
                cbPriority.Enabled = False
                cbPriorityCoastDown.Enabled = False
                cbRadio.Enabled = False
                cbSirenDependent.Enabled = False
                cbStandBy.Enabled = True
                cbUnitrolAirHorn.Enabled = False
                cbUnitrolHetro.Enabled = False
                cbUnitrolHiLo.Enabled = False
                cbUnitrolUltraHiLo.Enabled = False
                cbUnitrolWail.Enabled = False
                cbUnitrolYelp.Enabled = False
                cbWail.Enabled = False
                cbWailCoastDown.Enabled = False
                cbYelp.Enabled = False
                cbYelpCoastDown.Enabled = False
            ' The kept pair is cbILSSteadyBurn and cmbSIFZSteadyBurn. Like the other single-choice
            ' ILS cases, this one disables but does not uncheck, so a cbILSTakeDown that was
            ' checked earlier remains checked while it is disabled.
            Case "SteadyBurn"
                cbScene.Enabled = False
                cbILSSceneLeft.Enabled = False
                cbILSSceneRight.Enabled = False
                cbILSTakeDown.Enabled = False
                cbILSFCruise.Enabled = False
                cbILSFDimming.Enabled = False
                cbILSFlashingTD.Enabled = False
                cbILSFLCutOff.Enabled = False
                cbILSFWhiteCutOff.Enabled = False

                cmbSIFZScene.Visible = False
                cmbSIFZSceneL.Visible = False
                cmbSIFZSceneRight.Visible = False
                cmbSIFZTD.Visible = False
                cmbSIFZCruiseLight.Visible = False
            ' The kept pair is cbILSTakeDown and cmbSIFZTD. cbILSFlashingTD is among the nine
            ' boxes disabled, the same as in every other single-choice ILS case.
            Case "TakeDown"
                cbScene.Enabled = False
                cbILSSceneLeft.Enabled = False
                cbILSSceneRight.Enabled = False
                cbILSSteadyBurn.Enabled = False
                cbILSFCruise.Enabled = False
                cbILSFDimming.Enabled = False
                cbILSFlashingTD.Enabled = False
                cbILSFLCutOff.Enabled = False
                cbILSFWhiteCutOff.Enabled = False

                cmbSIFZScene.Visible = False
                cmbSIFZSceneL.Visible = False
                cmbSIFZSceneRight.Visible = False
                cmbSIFZSteadyBurn.Visible = False
                cmbSIFZCruiseLight.Visible = False
            ' Only cbUnitrolAirHorn stays enabled. cbAirHorn is disabled, so this key and "Air
            ' Horn" each disable the other's box.
            Case "Unitrol Air Horn"
                cbAirHorn.Enabled = False
                cbAutoSweep.Enabled = False
                cbFutura.Enabled = False
                cbHiLow.Enabled = False
                cbHiLowCoastDown.Enabled = False
                cbManual.Enabled = False
                cbManualCoastDown.Enabled = False
                cbManualSweep.Enabled = False
                cbPriority.Enabled = False
                cbPriorityCoastDown.Enabled = False
                cbRadio.Enabled = False
                cbSirenDependent.Enabled = False
                cbStandBy.Enabled = False
                cbUnitrolAirHorn.Enabled = True
                cbUnitrolHetro.Enabled = False
                cbUnitrolHiLo.Enabled = False
                cbUnitrolUltraHiLo.Enabled = False
                cbUnitrolWail.Enabled = False
                cbUnitrolYelp.Enabled = False
                cbWail.Enabled = False
                cbWailCoastDown.Enabled = False
                cbYelp.Enabled = False
                cbYelpCoastDown.Enabled = False
            ' cbUnitrolHetro is kept enabled. The five other Unitrol boxes and the 17 non-Unitrol
            ' tone boxes are disabled, 22 in total.
            Case "Unitrol Hetro"
                cbAirHorn.Enabled = False
                cbAutoSweep.Enabled = False
                cbFutura.Enabled = False
                cbHiLow.Enabled = False
                cbHiLowCoastDown.Enabled = False
                cbManual.Enabled = False
                cbManualCoastDown.Enabled = False
                cbManualSweep.Enabled = False
                cbPriority.Enabled = False
                cbPriorityCoastDown.Enabled = False
                cbRadio.Enabled = False
                cbSirenDependent.Enabled = False
                cbStandBy.Enabled = False
                cbUnitrolAirHorn.Enabled = False
                cbUnitrolHetro.Enabled = True
                cbUnitrolHiLo.Enabled = False
                cbUnitrolUltraHiLo.Enabled = False
                cbUnitrolWail.Enabled = False
                cbUnitrolYelp.Enabled = False
                cbWail.Enabled = False
                cbWailCoastDown.Enabled = False
                cbYelp.Enabled = False
                cbYelpCoastDown.Enabled = False
            ' The key contains a slash and spaces and must match them exactly. Only cbUnitrolHiLo
            ' is left enabled, and cbHiLow is disabled with the rest.
            Case "Unitrol Hi/Low"
                cbAirHorn.Enabled = False
                cbAutoSweep.Enabled = False
                cbFutura.Enabled = False
                cbHiLow.Enabled = False
                cbHiLowCoastDown.Enabled = False
                cbManual.Enabled = False
                cbManualCoastDown.Enabled = False
                cbManualSweep.Enabled = False
                cbPriority.Enabled = False
                cbPriorityCoastDown.Enabled = False
                cbRadio.Enabled = False
                cbSirenDependent.Enabled = False
                cbStandBy.Enabled = False
                cbUnitrolAirHorn.Enabled = False
                cbUnitrolHetro.Enabled = False
                cbUnitrolHiLo.Enabled = True
                cbUnitrolUltraHiLo.Enabled = False
                cbUnitrolWail.Enabled = False
                cbUnitrolYelp.Enabled = False
                cbWail.Enabled = False
                cbWailCoastDown.Enabled = False
                cbYelp.Enabled = False
                cbYelpCoastDown.Enabled = False
            ' cbUnitrolUltraHiLo is kept enabled and cbUnitrolHiLo is disabled, so only one of the
            ' two is enabled after either key.
            Case "Unitrol Ultra Hi/Low"
                cbAirHorn.Enabled = False
                cbAutoSweep.Enabled = False
                cbFutura.Enabled = False
                cbHiLow.Enabled = False
                cbHiLowCoastDown.Enabled = False
                cbManual.Enabled = False
                cbManualCoastDown.Enabled = False
                cbManualSweep.Enabled = False
                cbPriority.Enabled = False
                cbPriorityCoastDown.Enabled = False
                cbRadio.Enabled = False
                cbSirenDependent.Enabled = False
                cbStandBy.Enabled = False
                cbUnitrolAirHorn.Enabled = False
                cbUnitrolHetro.Enabled = False
                cbUnitrolHiLo.Enabled = False
                cbUnitrolUltraHiLo.Enabled = True
                cbUnitrolWail.Enabled = False
                cbUnitrolYelp.Enabled = False
                cbWail.Enabled = False
                cbWailCoastDown.Enabled = False
                cbYelp.Enabled = False
                cbYelpCoastDown.Enabled = False
            ' Two boxes stay enabled, cbUnitrolWail and cbWailCoastDown. The other 21, cbWail
            ' included, are disabled. For example, after "Unitrol Wail", cbUnitrolWail and
            ' cbWailCoastDown can both be checked at once.
            Case "Unitrol Wail"
                cbAirHorn.Enabled = False
                cbAutoSweep.Enabled = False
                cbFutura.Enabled = False
                cbHiLow.Enabled = False
                cbHiLowCoastDown.Enabled = False
                cbManual.Enabled = False
                cbManualCoastDown.Enabled = False
                cbManualSweep.Enabled = False
                cbPriority.Enabled = False
                cbPriorityCoastDown.Enabled = False
                cbRadio.Enabled = False
                cbSirenDependent.Enabled = False
                cbStandBy.Enabled = False
                cbUnitrolAirHorn.Enabled = False
                cbUnitrolHetro.Enabled = False
                cbUnitrolHiLo.Enabled = False
                cbUnitrolUltraHiLo.Enabled = False
                cbUnitrolWail.Enabled = True
                cbUnitrolYelp.Enabled = False
                cbWail.Enabled = False
                cbWailCoastDown.Enabled = True
                cbYelp.Enabled = False
                cbYelpCoastDown.Enabled = False
            ' This has the same shape as "Unitrol Wail". cbUnitrolYelp and cbYelpCoastDown stay
            ' enabled, and 21 boxes are disabled, cbYelp included.
            Case "Unitrol Yelp"
                cbAirHorn.Enabled = False
                cbAutoSweep.Enabled = False
                cbFutura.Enabled = False
                cbHiLow.Enabled = False
                cbHiLowCoastDown.Enabled = False
                cbManual.Enabled = False
                cbManualCoastDown.Enabled = False
                cbManualSweep.Enabled = False
                cbPriority.Enabled = False
                cbPriorityCoastDown.Enabled = False
                cbRadio.Enabled = False
                cbSirenDependent.Enabled = False
                cbStandBy.Enabled = False
                cbUnitrolAirHorn.Enabled = False
                cbUnitrolHetro.Enabled = False
                cbUnitrolHiLo.Enabled = False
                cbUnitrolUltraHiLo.Enabled = False
                cbUnitrolWail.Enabled = False
                cbUnitrolYelp.Enabled = True
                cbWail.Enabled = False
                cbWailCoastDown.Enabled = False
                cbYelp.Enabled = False
                cbYelpCoastDown.Enabled = True
            Case "Wail"
                ' All six Unitrol boxes are disabled here, cbUnitrolWail included, so this key
                ' never leaves cbUnitrolWail and cbWail both enabled.
                cbAirHorn.Enabled = False
                cbAutoSweep.Enabled = False
                cbFutura.Enabled = False
                cbHiLow.Enabled = False
                cbHiLowCoastDown.Enabled = False
                cbManual.Enabled = False
                cbManualCoastDown.Enabled = False
                cbManualSweep.Enabled = False
                cbPriority.Enabled = False
                cbPriorityCoastDown.Enabled = False
                cbRadio.Enabled = False
                cbSirenDependent.Enabled = False
                cbStandBy.Enabled = False
                cbUnitrolAirHorn.Enabled = False
                cbUnitrolHetro.Enabled = False
                cbUnitrolHiLo.Enabled = False
                cbUnitrolUltraHiLo.Enabled = False
                cbUnitrolWail.Enabled = False
                cbUnitrolYelp.Enabled = False
                ' "Wail" and "Wail Coast Down" both leave cbWail and cbWailCoastDown enabled, so
                ' those two can be checked together. "Yelp" does the same for cbYelp and
                ' cbYelpCoastDown.
                cbWail.Enabled = True
                cbWailCoastDown.Enabled = True
                cbYelp.Enabled = False
                cbYelpCoastDown.Enabled = False
            ' The result is the same as for "Wail": cbWail and cbWailCoastDown are enabled and 21
            ' boxes are disabled. Whichever of the two keys arrives, the end state is the same.
            Case "Wail Coast Down"
                cbAirHorn.Enabled = False
                cbAutoSweep.Enabled = False
                cbFutura.Enabled = False
                cbHiLow.Enabled = False
                cbHiLowCoastDown.Enabled = False
                cbManual.Enabled = False
                cbManualCoastDown.Enabled = False
                cbManualSweep.Enabled = False
                cbPriority.Enabled = False
                cbPriorityCoastDown.Enabled = False
                cbRadio.Enabled = False
                cbSirenDependent.Enabled = False
                cbStandBy.Enabled = False
                cbUnitrolAirHorn.Enabled = False
                cbUnitrolHetro.Enabled = False
                cbUnitrolHiLo.Enabled = False
                cbUnitrolUltraHiLo.Enabled = False
                cbUnitrolWail.Enabled = False
                cbUnitrolYelp.Enabled = False
                cbWail.Enabled = True
                cbWailCoastDown.Enabled = True
                cbYelp.Enabled = False
                cbYelpCoastDown.Enabled = False
            ' The Yelp pair, cbYelp and cbYelpCoastDown, is enabled. The Wail pair is disabled
            ' along with the other 19 tone boxes.
            Case "Yelp"
                cbAirHorn.Enabled = False
                cbAutoSweep.Enabled = False
                cbFutura.Enabled = False
                cbHiLow.Enabled = False
                cbHiLowCoastDown.Enabled = False
                cbManual.Enabled = False
                cbManualCoastDown.Enabled = False
                cbManualSweep.Enabled = False
                cbPriority.Enabled = False
                cbPriorityCoastDown.Enabled = False
                cbRadio.Enabled = False
                cbSirenDependent.Enabled = False
                cbStandBy.Enabled = False
                cbUnitrolAirHorn.Enabled = False
                cbUnitrolHetro.Enabled = False
                cbUnitrolHiLo.Enabled = False
                cbUnitrolUltraHiLo.Enabled = False
                cbUnitrolWail.Enabled = False
                cbUnitrolYelp.Enabled = False
                cbWail.Enabled = False
                cbWailCoastDown.Enabled = False
                cbYelp.Enabled = True
                cbYelpCoastDown.Enabled = True
            ' In this case only cbYelpCoastDown is enabled and cbYelp is disabled. That gives 22
            ' disabled boxes, one more than "Yelp" leaves.
            Case "Yelp Coast Down"
                cbAirHorn.Enabled = False
                cbAutoSweep.Enabled = False
                cbFutura.Enabled = False
                cbHiLow.Enabled = False
                cbHiLowCoastDown.Enabled = False
                cbManual.Enabled = False
                cbManualCoastDown.Enabled = False
                cbManualSweep.Enabled = False
                cbPriority.Enabled = False
                cbPriorityCoastDown.Enabled = False
                cbRadio.Enabled = False
                cbSirenDependent.Enabled = False
                cbStandBy.Enabled = False
                cbUnitrolAirHorn.Enabled = False
                cbUnitrolHetro.Enabled = False
                cbUnitrolHiLo.Enabled = False
                cbUnitrolUltraHiLo.Enabled = False
                cbUnitrolWail.Enabled = False
                cbUnitrolYelp.Enabled = False
                cbWail.Enabled = False
                cbWailCoastDown.Enabled = False
                cbYelp.Enabled = False
                cbYelpCoastDown.Enabled = True
                cbYelpCoastDown.Enabled = True
            ' For example, after "RWarn3" the group is enabled and cbRWarn3 is the only enabled
            ' level. "RWarnAll" then disables the group. A later "RWarn7" enables it again and
            ' leaves cbRWarn7 as the only enabled level.
            Case "RWarnAll"
                ' Only the group box changes here; the rear warning checkboxes keep their own
                ' Enabled values. A disabled GroupBox makes every control inside it unusable
                ' regardless of those values.
                GBSignalMaster.Enabled = False
            Case "RWarn0"
                ' GBSignalMaster is disabled here, the same as in "RWarnAll". The fourteen level
                ' boxes below are enabled, whereas every RWarn1 to RWarn14 key enables the group.
                GBSignalMaster.Enabled = False
                ' Clearing the rear warning choice re-enables all fourteen levels, plus the fast
                ' and low power options.
                cbRWarn1.Enabled = True
                cbRWarn2.Enabled = True
                cbRWarn3.Enabled = True
                cbRWarn4.Enabled = True
                cbRWarn5.Enabled = True
                cbRWarn6.Enabled = True
                cbRWarn7.Enabled = True
                cbRWarn8.Enabled = True
                cbRWarn9.Enabled = True
                cbRWarn10.Enabled = True
                cbRWarn11.Enabled = True
                cbRWarn12.Enabled = True
                cbRWarn13.Enabled = True
                cbRWarn14.Enabled = True
                ' The split boxes are enabled only when the rear external discrete source is
                ' checked. Otherwise they keep whatever Enabled value other cases left them with.
                If cbRSMDiscrete.CheckState = CheckState.Checked Then
                    ' An Indeterminate CheckState counts as not checked, since only
                    ' CheckState.Checked passes this test. For example, with cbRSMDiscrete checked
                    ' after "RWarn4" disabled the splits, both split boxes come back enabled. With
                    ' it unchecked, they stay disabled.
                    cbSplitLeft.Enabled = True
                    cbSplitRight.Enabled = True
                End If
                ' This method never disables cbRFast or cbRLowPower, and "RWarn0" is the only key
                ' that assigns them.
                cbRFast.Enabled = True
                cbRLowPower.Enabled = True
            Case "RWarn1"
                ' RWarn1 to RWarn14 make the rear warning level a single choice. The chosen level
                ' stays enabled, while the other thirteen levels and both split boxes are
                ' disabled. These cases do not touch cbRFast or cbRLowPower.
                GBSignalMaster.Enabled = True
                cbRWarn1.Enabled = True
                cbRWarn2.Enabled = False
                cbRWarn3.Enabled = False
                cbRWarn4.Enabled = False
                cbRWarn5.Enabled = False
                cbRWarn6.Enabled = False
                cbRWarn7.Enabled = False
                cbRWarn8.Enabled = False
                cbRWarn9.Enabled = False
                cbRWarn10.Enabled = False
                cbRWarn11.Enabled = False
                cbRWarn12.Enabled = False
                cbRWarn13.Enabled = False
                cbRWarn14.Enabled = False
                ' The splits are disabled together with the other levels, so this key never leaves
                ' a level and a split both enabled. "RWarn0" can enable the splits again, and so
                ' can the SM source keys.
                cbSplitLeft.Enabled = False
                cbSplitRight.Enabled = False
            ' This has the same shape as "RWarn1", with cbRWarn2 as the level kept enabled and the
            ' other thirteen levels and both splits disabled.
            Case "RWarn2"
                GBSignalMaster.Enabled = True
                cbRWarn1.Enabled = False
                cbRWarn2.Enabled = True
                cbRWarn3.Enabled = False
                cbRWarn4.Enabled = False
                cbRWarn5.Enabled = False
                cbRWarn6.Enabled = False
                cbRWarn7.Enabled = False
                cbRWarn8.Enabled = False
                cbRWarn9.Enabled = False
                cbRWarn10.Enabled = False
                cbRWarn11.Enabled = False
                cbRWarn12.Enabled = False
                cbRWarn13.Enabled = False
                cbRWarn14.Enabled = False
                cbSplitLeft.Enabled = False
                cbSplitRight.Enabled = False
            Case "RWarn3"
                GBSignalMaster.Enabled = True
                cbRWarn1.Enabled = False
                cbRWarn2.Enabled = False
                cbRWarn3.Enabled = True
                cbRWarn4.Enabled = False
                cbRWarn5.Enabled = False
                cbRWarn6.Enabled = False
                cbRWarn7.Enabled = False
                cbRWarn8.Enabled = False
                cbRWarn9.Enabled = False
                cbRWarn10.Enabled = False
                cbRWarn11.Enabled = False
                cbRWarn12.Enabled = False
                cbRWarn13.Enabled = False
                cbRWarn14.Enabled = False
                cbSplitLeft.Enabled = False
                cbSplitRight.Enabled = False
            Case "RWarn4"
                GBSignalMaster.Enabled = True
                cbRWarn1.Enabled = False
                cbRWarn2.Enabled = False
                cbRWarn3.Enabled = False
                cbRWarn4.Enabled = True
                cbRWarn5.Enabled = False
                cbRWarn6.Enabled = False
                cbRWarn7.Enabled = False
                cbRWarn8.Enabled = False
                cbRWarn9.Enabled = False
                cbRWarn10.Enabled = False
                cbRWarn11.Enabled = False
                cbRWarn12.Enabled = False
                cbRWarn13.Enabled = False
                cbRWarn14.Enabled = False
                cbSplitLeft.Enabled = False
                cbSplitRight.Enabled = False
            Case "RWarn5"
                GBSignalMaster.Enabled = True
                cbRWarn1.Enabled = False
                cbRWarn2.Enabled = False
                cbRWarn3.Enabled = False
                cbRWarn4.Enabled = False
                cbRWarn5.Enabled = True
                cbRWarn6.Enabled = False
                cbRWarn7.Enabled = False
                cbRWarn8.Enabled = False
                cbRWarn9.Enabled = False
                cbRWarn10.Enabled = False
                cbRWarn11.Enabled = False
                cbRWarn12.Enabled = False
                cbRWarn13.Enabled = False
                cbRWarn14.Enabled = False
                cbSplitLeft.Enabled = False
                cbSplitRight.Enabled = False
            Case "RWarn6"
                GBSignalMaster.Enabled = True
                cbRWarn1.Enabled = False
                cbRWarn2.Enabled = False
                cbRWarn3.Enabled = False
                cbRWarn4.Enabled = False
                cbRWarn5.Enabled = False
                cbRWarn6.Enabled = True
                cbRWarn7.Enabled = False
                cbRWarn8.Enabled = False
                cbRWarn9.Enabled = False
                cbRWarn10.Enabled = False
                cbRWarn11.Enabled = False
                cbRWarn12.Enabled = False
                cbRWarn13.Enabled = False
                cbRWarn14.Enabled = False
                cbSplitLeft.Enabled = False
                cbSplitRight.Enabled = False
            Case "RWarn7"
                GBSignalMaster.Enabled = True
                cbRWarn1.Enabled = False
                cbRWarn2.Enabled = False
                cbRWarn3.Enabled = False
                cbRWarn4.Enabled = False
                cbRWarn5.Enabled = False
                cbRWarn6.Enabled = False
                cbRWarn7.Enabled = True
                cbRWarn8.Enabled = False
                cbRWarn9.Enabled = False
                cbRWarn10.Enabled = False
                cbRWarn11.Enabled = False
                cbRWarn12.Enabled = False
                cbRWarn13.Enabled = False
                cbRWarn14.Enabled = False
                cbSplitLeft.Enabled = False
                cbSplitRight.Enabled = False
            Case "RWarn8"
                GBSignalMaster.Enabled = True
                cbRWarn1.Enabled = False
                cbRWarn2.Enabled = False
                cbRWarn3.Enabled = False
                cbRWarn4.Enabled = False
                cbRWarn5.Enabled = False
                cbRWarn6.Enabled = False
                cbRWarn7.Enabled = False
                cbRWarn8.Enabled = True
                cbRWarn9.Enabled = False
                cbRWarn10.Enabled = False
                cbRWarn11.Enabled = False
                cbRWarn12.Enabled = False
                cbRWarn13.Enabled = False
                cbRWarn14.Enabled = False
                cbSplitLeft.Enabled = False
                cbSplitRight.Enabled = False
            Case "RWarn9"
                GBSignalMaster.Enabled = True
                cbRWarn1.Enabled = False
                cbRWarn2.Enabled = False
                cbRWarn3.Enabled = False
                cbRWarn4.Enabled = False
                cbRWarn5.Enabled = False
                cbRWarn6.Enabled = False
                cbRWarn7.Enabled = False
                cbRWarn8.Enabled = False
                cbRWarn9.Enabled = True
                cbRWarn10.Enabled = False
                cbRWarn11.Enabled = False
                cbRWarn12.Enabled = False
                cbRWarn13.Enabled = False
                cbRWarn14.Enabled = False
                cbSplitLeft.Enabled = False
                cbSplitRight.Enabled = False
            ' Select Case compares whole strings, so "RWarn1" never matches "RWarn10". Each of the
            ' fourteen levels needs its own label.
            Case "RWarn10"
                GBSignalMaster.Enabled = True
                cbRWarn1.Enabled = False
                cbRWarn2.Enabled = False
                cbRWarn3.Enabled = False
                cbRWarn4.Enabled = False
                cbRWarn5.Enabled = False
                cbRWarn6.Enabled = False
                cbRWarn7.Enabled = False
                cbRWarn8.Enabled = False
                cbRWarn9.Enabled = False
                cbRWarn10.Enabled = True
                cbRWarn11.Enabled = False
                cbRWarn12.Enabled = False
                cbRWarn13.Enabled = False
                cbRWarn14.Enabled = False
                cbSplitLeft.Enabled = False
                cbSplitRight.Enabled = False
            Case "RWarn11"
                GBSignalMaster.Enabled = True
                cbRWarn1.Enabled = False
                cbRWarn2.Enabled = False
                cbRWarn3.Enabled = False
                cbRWarn4.Enabled = False
                cbRWarn5.Enabled = False
                cbRWarn6.Enabled = False
                cbRWarn7.Enabled = False
                cbRWarn8.Enabled = False
                cbRWarn9.Enabled = False
                cbRWarn10.Enabled = False
                cbRWarn11.Enabled = True
                cbRWarn12.Enabled = False
                cbRWarn13.Enabled = False
                cbRWarn14.Enabled = False
                cbSplitLeft.Enabled = False
                cbSplitRight.Enabled = False
            Case "RWarn12"
                GBSignalMaster.Enabled = True
                cbRWarn1.Enabled = False
                cbRWarn2.Enabled = False
                cbRWarn3.Enabled = False
                cbRWarn4.Enabled = False
                cbRWarn5.Enabled = False
                cbRWarn6.Enabled = False
                cbRWarn7.Enabled = False
                cbRWarn8.Enabled = False
                cbRWarn9.Enabled = False
                cbRWarn10.Enabled = False
                cbRWarn11.Enabled = False
                cbRWarn12.Enabled = True
                cbRWarn13.Enabled = False
                cbRWarn14.Enabled = False
                cbSplitLeft.Enabled = False
                cbSplitRight.Enabled = False
            Case "RWarn13"
                GBSignalMaster.Enabled = True
                cbRWarn1.Enabled = False
                cbRWarn2.Enabled = False
                cbRWarn3.Enabled = False
                cbRWarn4.Enabled = False
                cbRWarn5.Enabled = False
                cbRWarn6.Enabled = False
                cbRWarn7.Enabled = False
                cbRWarn8.Enabled = False
                cbRWarn9.Enabled = False
                cbRWarn10.Enabled = False
                cbRWarn11.Enabled = False
                cbRWarn12.Enabled = False
                cbRWarn13.Enabled = True
                cbRWarn14.Enabled = False
                cbSplitLeft.Enabled = False
                cbSplitRight.Enabled = False
            ' This is the last level case. The fourteen RWarn cases differ only in which cbRWarn
            ' line is True. A fifteenth level would need its own case, a False line in each of
            ' these fourteen and in "splitRight" and "splitLeft", and a True line in "RWarn0".
            Case "RWarn14"
                GBSignalMaster.Enabled = True
                cbRWarn1.Enabled = False
                cbRWarn2.Enabled = False
                cbRWarn3.Enabled = False
                cbRWarn4.Enabled = False
                cbRWarn5.Enabled = False
                cbRWarn6.Enabled = False
                cbRWarn7.Enabled = False
                cbRWarn8.Enabled = False
                cbRWarn9.Enabled = False
                cbRWarn10.Enabled = False
                cbRWarn11.Enabled = False
                cbRWarn12.Enabled = False
                cbRWarn13.Enabled = False
                cbRWarn14.Enabled = True
                cbSplitLeft.Enabled = False
                cbSplitRight.Enabled = False
            ' Re-enables every SignalMaster source. Whether the lightbars are offered depends on
            ' smIndex and on the split boxes.
            Case "Signal Master Tab"
                ' These seven non-lightbar sources are enabled without any condition. The split
                ' boxes are not assigned in this case.
                cbSpectraLUXSMF.Enabled = True
                cbSpectraLUXSMR.Enabled = True
                cbRSMILSUpper.Enabled = True
                cbRSMILSLower.Enabled = True
                cbRSMDiscrete.Enabled = True
                cbRSMDiscret8HD.Enabled = True
                cbRSMDiscret6HD.Enabled = True
                ' When smIndex = 0, both lightbars are always offered. Otherwise a checked split
                ' excludes both lightbars, matching the split cases below, which disable them.
                If smIndex = 0 Then
                    cbRSMLightbar.Enabled = True
                    cbFSMLightbar.Enabled = True
                Else
                    ' For example, with a non-zero smIndex and cbSplitRight checked, both
                    ' lightbars are disabled. With a non-zero smIndex and neither split checked,
                    ' both are enabled. With smIndex = 0, both are enabled whatever the splits
                    ' hold.
                    If cbSplitLeft.CheckState = CheckState.Checked Or cbSplitRight.CheckState = CheckState.Checked Then
                        cbRSMLightbar.Enabled = False
                        cbFSMLightbar.Enabled = False
                    Else
                        cbRSMLightbar.Enabled = True
                        cbFSMLightbar.Enabled = True
                    End If
                End If
            ' cbRSMLightbar, the chosen source, is the only source box not assigned, so it keeps
            ' its current Enabled value. GBSignalMaster and the rear warning levels are not
            ' touched.
            Case "SM Rear Lightbar"
                ' Choosing a lightbar as the SignalMaster source disables every other source and
                ' both split boxes, so a lightbar and a split cannot both be picked.
                cbFSMLightbar.Enabled = False
                cbSpectraLUXSMF.Enabled = False
                cbSpectraLUXSMR.Enabled = False
                cbRSMILSUpper.Enabled = False
                cbRSMILSLower.Enabled = False
                cbRSMDiscrete.Enabled = False
                cbRSMDiscret8HD.Enabled = False
                cbRSMDiscret6HD.Enabled = False
                cbSplitLeft.Enabled = False
                cbSplitRight.Enabled = False
            ' This mirrors "SM Rear Lightbar" with cbFSMLightbar as the box left alone. The rear
            ' lightbar is disabled, so only one lightbar is enabled after either key.
            Case "SM Front Lightbar"
                cbRSMLightbar.Enabled = False
                cbSpectraLUXSMF.Enabled = False
                cbSpectraLUXSMR.Enabled = False
                cbRSMILSUpper.Enabled = False
                cbRSMILSLower.Enabled = False
                cbRSMDiscrete.Enabled = False
                cbRSMDiscret8HD.Enabled = False
                cbRSMDiscret6HD.Enabled = False
                cbSplitLeft.Enabled = False
                cbSplitRight.Enabled = False
            ' cbSpectraLUXSMF, the chosen source, keeps its Enabled value. The seven other
            ' sources, both lightbars among them, are disabled.
            Case "SM Front CN SignalMaster"
                cbRSMLightbar.Enabled = False
                cbFSMLightbar.Enabled = False
                cbSpectraLUXSMR.Enabled = False
                cbRSMILSUpper.Enabled = False
                cbRSMILSLower.Enabled = False
                cbRSMDiscrete.Enabled = False
                cbRSMDiscret8HD.Enabled = False
                cbRSMDiscret6HD.Enabled = False

                ' A lightbar and a split exclude each other, so splits are offered only while
                ' neither lightbar is checked. The same test repeats in the next four cases.
                If cbRSMLightbar.CheckState = CheckState.Checked Or _
                cbFSMLightbar.CheckState = CheckState.Checked Then
                    ' The lightbars were disabled just above, but disabling does not uncheck them,
                    ' so this test still sees a lightbar checked before this key. For example, if
                    ' cbFSMLightbar is checked, both splits are disabled. If neither lightbar is
                    ' checked, both splits are enabled.
                    cbSplitLeft.Enabled = False
                    cbSplitRight.Enabled = False
                Else
                    cbSplitLeft.Enabled = True
                    cbSplitRight.Enabled = True
                End If
            ' This matches the front variant, but with cbSpectraLUXSMR kept and cbSpectraLUXSMF
            ' disabled. Either of the two keys disables the other's SignalMaster source.
            Case "SM Rear CN SignalMaster"
                cbRSMLightbar.Enabled = False
                cbFSMLightbar.Enabled = False
                cbSpectraLUXSMF.Enabled = False
                cbRSMILSUpper.Enabled = False
                cbRSMILSLower.Enabled = False
                cbRSMDiscrete.Enabled = False
                cbRSMDiscret8HD.Enabled = False
                cbRSMDiscret6HD.Enabled = False

                If cbRSMLightbar.CheckState = CheckState.Checked Or _
                cbFSMLightbar.CheckState = CheckState.Checked Then
                    cbSplitLeft.Enabled = False
                    cbSplitRight.Enabled = False
                Else
                    cbSplitLeft.Enabled = True
                    cbSplitRight.Enabled = True
                End If
            ' cbRSMILSUpper is kept and cbRSMILSLower is disabled, so only one of the two ILS
            ' sources is enabled after this key. The splits follow the same lightbar test as
            ' above.
            Case "SM Rear Upper ILS"
                cbRSMLightbar.Enabled = False
                cbFSMLightbar.Enabled = False
                cbSpectraLUXSMF.Enabled = False
                cbSpectraLUXSMR.Enabled = False
                cbRSMILSLower.Enabled = False
                cbRSMDiscrete.Enabled = False
                cbRSMDiscret8HD.Enabled = False
                cbRSMDiscret6HD.Enabled = False
                If cbRSMLightbar.CheckState = CheckState.Checked Or _
                cbFSMLightbar.CheckState = CheckState.Checked Then
                    cbSplitLeft.Enabled = False
                    cbSplitRight.Enabled = False
                Else
                    cbSplitLeft.Enabled = True
                    cbSplitRight.Enabled = True
                End If
            ' This mirrors the upper case: cbRSMILSLower is kept and cbRSMILSUpper is disabled.
            Case "SM Rear Lower ILS"
                cbRSMLightbar.Enabled = False
                cbFSMLightbar.Enabled = False
                cbSpectraLUXSMF.Enabled = False
                cbSpectraLUXSMR.Enabled = False
                cbRSMILSUpper.Enabled = False
                cbRSMDiscrete.Enabled = False
                cbRSMDiscret8HD.Enabled = False
                cbRSMDiscret6HD.Enabled = False

                If cbRSMLightbar.CheckState = CheckState.Checked Or _
                cbFSMLightbar.CheckState = CheckState.Checked Then
                    cbSplitLeft.Enabled = False
                    cbSplitRight.Enabled = False
                Else
                    cbSplitLeft.Enabled = True
                    cbSplitRight.Enabled = True
                End If
            Case "SM Rear External Discrete"
                ' Unlike the other source cases, this one leaves the 6HD and 8HD discrete boxes as
                ' they are.
                cbRSMLightbar.Enabled = False
                cbFSMLightbar.Enabled = False
                cbSpectraLUXSMF.Enabled = False
                cbSpectraLUXSMR.Enabled = False
                cbRSMILSUpper.Enabled = False
                cbRSMILSLower.Enabled = False

                If cbRSMLightbar.CheckState = CheckState.Checked Or _
                cbFSMLightbar.CheckState = CheckState.Checked Then
                    cbSplitLeft.Enabled = False
                    cbSplitRight.Enabled = False
                Else
                    ' Splits are offered only when no lightbar is checked and neither split is
                    ' already checked.
                    If cbSplitLeft.CheckState = CheckState.Checked Or _
                    cbSplitRight.CheckState = CheckState.Checked Then
                        ' For example, with no lightbar checked and cbSplitRight checked, both
                        ' split boxes are disabled, the checked one included. With no lightbar and
                        ' no split checked, both are enabled.
                        cbSplitLeft.Enabled = False
                        cbSplitRight.Enabled = False
                    Else
                        cbSplitLeft.Enabled = True
                        cbSplitRight.Enabled = True
                    End If
                End If
            ' A split is also a single choice. The chosen side stays enabled, and the other side,
            ' all rear warning levels and both lightbars are disabled. The non-lightbar sources
            ' are enabled again. Note that the key starts with a lowercase "s".
            Case "splitRight"
                ' GBSignalMaster is enabled, and cbRFast and cbRLowPower are not assigned. For
                ' example, "RWarn6" followed by "splitRight" disables cbRWarn6 as well. After this
                ' key no rear warning level is enabled and cbSplitRight is the only enabled split.
                GBSignalMaster.Enabled = True
                cbRWarn1.Enabled = False
                cbRWarn2.Enabled = False
                cbRWarn3.Enabled = False
                cbRWarn4.Enabled = False
                cbRWarn5.Enabled = False
                cbRWarn6.Enabled = False
                cbRWarn7.Enabled = False
                cbRWarn8.Enabled = False
                cbRWarn9.Enabled = False
                cbRWarn10.Enabled = False
                cbRWarn11.Enabled = False
                cbRWarn12.Enabled = False
                cbRWarn13.Enabled = False
                cbRWarn14.Enabled = False
                cbSplitLeft.Enabled = False
                cbSplitRight.Enabled = True
                cbRSMLightbar.Enabled = False
                cbFSMLightbar.Enabled = False
                ' All seven non-lightbar sources are enabled, even if a source key had disabled
                ' them, so they are all offered again while a split is chosen.
                cbSpectraLUXSMF.Enabled = True
                cbSpectraLUXSMR.Enabled = True
                cbRSMILSUpper.Enabled = True
                cbRSMILSLower.Enabled = True
                cbRSMDiscrete.Enabled = True
                cbRSMDiscret8HD.Enabled = True
                cbRSMDiscret6HD.Enabled = True
            Case "splitLeft"
                ' This is the same as "splitRight", except that cbSplitLeft stays enabled and
                ' cbSplitRight is disabled.
                GBSignalMaster.Enabled = True
                cbRWarn1.Enabled = False
                cbRWarn2.Enabled = False
                cbRWarn3.Enabled = False
                cbRWarn4.Enabled = False
                cbRWarn5.Enabled = False
                cbRWarn6.Enabled = False
                cbRWarn7.Enabled = False
                cbRWarn8.Enabled = False
                cbRWarn9.Enabled = False
                cbRWarn10.Enabled = False
                cbRWarn11.Enabled = False
                cbRWarn12.Enabled = False
                cbRWarn13.Enabled = False
                cbRWarn14.Enabled = False
                cbSplitLeft.Enabled = True
                cbSplitRight.Enabled = False
                cbRSMLightbar.Enabled = False
                cbFSMLightbar.Enabled = False
                cbSpectraLUXSMF.Enabled = True
                cbSpectraLUXSMR.Enabled = True
                cbRSMILSUpper.Enabled = True
                cbRSMILSLower.Enabled = True
                cbRSMDiscrete.Enabled = True
                cbRSMDiscret8HD.Enabled = True
                cbRSMDiscret6HD.Enabled = True
            Case "SSWWarn0"
                ' "SSWWarn0" resets the SSW group, making all four levels and the three positions
                ' available again. Each of the other SSW cases leaves only its own box enabled, so
                ' a level and a position exclude each other as well as their siblings.
                cbSSWWarn1.Enabled = True
                cbSSWWarn2.Enabled = True
                cbSSWWarn3.Enabled = True
                cbSSWWarn4.Enabled = True
                cbSSWLeft.Enabled = True
                cbSSWRight.Enabled = True
                cbSSWCenter.Enabled = True
            Case "SSWWarn1"
                ' cbSSWWarn1 is the only one of the seven SSW boxes left enabled. No check state
                ' is changed, so "SSWWarn0" is needed to offer the other six again.
                cbSSWWarn1.Enabled = True
                cbSSWWarn2.Enabled = False
                cbSSWWarn3.Enabled = False
                cbSSWWarn4.Enabled = False
                cbSSWLeft.Enabled = False
                cbSSWRight.Enabled = False
                cbSSWCenter.Enabled = False
            Case "SSWWarn2"
                ' This has the same shape as "SSWWarn1", with cbSSWWarn2 kept enabled and the
                ' other three levels and all three positions disabled.
                cbSSWWarn1.Enabled = False
                cbSSWWarn2.Enabled = True
                cbSSWWarn3.Enabled = False
                cbSSWWarn4.Enabled = False
                cbSSWLeft.Enabled = False
                cbSSWRight.Enabled = False
                cbSSWCenter.Enabled = False
            Case "SSWWarn3"
                cbSSWWarn1.Enabled = False
                cbSSWWarn2.Enabled = False
                cbSSWWarn3.Enabled = True
                cbSSWWarn4.Enabled = False
                cbSSWLeft.Enabled = False
                cbSSWRight.Enabled = False
                cbSSWCenter.Enabled = False
            Case "SSWWarn4"
                cbSSWWarn1.Enabled = False
                cbSSWWarn2.Enabled = False
                cbSSWWarn3.Enabled = False
                cbSSWWarn4.Enabled = True
                cbSSWLeft.Enabled = False
                cbSSWRight.Enabled = False
                cbSSWCenter.Enabled = False
            Case "SSWLeft"
                ' A position key disables all four levels as well as the other two positions.
                ' Among the SSW keys, only "SSWWarn0" leaves more than one SSW box enabled.
                cbSSWLeft.Enabled = True
                cbSSWRight.Enabled = False
                cbSSWCenter.Enabled = False
                cbSSWWarn1.Enabled = False
                cbSSWWarn2.Enabled = False
                cbSSWWarn3.Enabled = False
                cbSSWWarn4.Enabled = False
            Case "SSWRight"
                cbSSWLeft.Enabled = False
                cbSSWRight.Enabled = True
                cbSSWCenter.Enabled = False
                cbSSWWarn1.Enabled = False
                cbSSWWarn2.Enabled = False
                cbSSWWarn3.Enabled = False
                cbSSWWarn4.Enabled = False
            Case "SSWCenter"
                ' cbSSWCenter is kept enabled, and cbSSWLeft, cbSSWRight and the four levels are
                ' disabled.
                cbSSWLeft.Enabled = False
                cbSSWRight.Enabled = False
                cbSSWCenter.Enabled = True
                cbSSWWarn1.Enabled = False
                cbSSWWarn2.Enabled = False
                cbSSWWarn3.Enabled = False
                cbSSWWarn4.Enabled = False
            Case "Rear Lower ILS"
                ' Clears the rear lower ILS options and returns its pattern and intersection
                ' combos to the first entry. "Rear Upper ILS" does the same for the upper unit.
                cbILSRLDimming.Checked = False
                cbILSRLCutOff.Checked = False
                cbILSRLWorkLight.Checked = False
                cbILSRLCruiseLight.Checked = False

                ' The reset runs after the four boxes are cleared. No line in this method assigns
                ' Enabled or Visible on the rear ILS controls, so those stay as something else set
                ' them.
                cmbILSRLPattern.SelectedIndex = 0
                cmbILSRLIntersection.SelectedIndex = 0
            Case "Rear Upper ILS"
                ' These are the same steps as in "Rear Lower ILS", applied to the RU controls. The
                ' two rear ILS units are reset separately, so clearing one leaves the other's
                ' choices as they are.
                cbILSRUDimming.Checked = False
                cbILSRUCutOff.Checked = False
                cbILSRUWorkLight.Checked = False
                cbILSRUCruiseLight.Checked = False

                cmbILSRUPattern.SelectedIndex = 0
                cmbILSRUIntersection.SelectedIndex = 0
        End Select

    End Sub

End Class
