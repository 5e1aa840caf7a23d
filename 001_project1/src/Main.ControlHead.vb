' Reconfigures the main form for the selected control head model and resets it between loads.
' ControlHeadVer rebuilds the tab strip and the top-level tree nodes for SSP3000, PA300-CN or
' SSP2000. It also sets maxParentNode and the shared CB node indexes, which ClearTree later relies
' on when it walks the tree. saveData resets controls to their defaults after a save, clearing the
' tree through ClearTree before it enables, hides and relabels panels, and finishes with
' SirenState. GbSigShow picks which signal group box is visible and re-enables the control panel
' tab that ControlHeadVer disables, with form-level flags carrying state between these calls.
Option Explicit On
Imports Microsoft.VisualBasic
Imports System.IO
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32
Imports System.Drawing

Partial Public Class Main
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Switches the form layout to one control head type. Each case runs only when its own
    ''' ctrlHDVer flag is False, so asking for the head type already shown does nothing. A value
    ''' matching none of the three names also leaves the form untouched.
    ''' </summary>
    Public Sub ControlHeadVer(ByVal cHeadType As String)

        ' The case labels are compared as exact, case-sensitive strings, so "ssp3000" would fall
        ' through every case.
        Select Case cHeadType

            Case "SSP3000"

                ' This runs on every SSP3000 call, even when the flag below makes the rest of the
                ' case a no-op, so page 8 is taken off the strip each time.
                Me.TabLightBar.TabPages.Remove(Me.TabPage8)

                ' The flag is set True at the end of this block and cleared by the other two
                ' cases, so the layout is rebuilt only on a change of head type.
                If Not ctrlHDVerSSP3000Flag Then

                    ' The control panel tab stays disabled until GbSigShow enables it again for a
                    ' chosen signal group.
                    Me.tabCtrlPanel.Enabled = False

                    ' And reload tree to include Relay node

                    maxParentNode = 9

                    ' With Relay at tree index 5, the later parents shift up by one: External
                    ' Relay is 6, ILS 7 and SpectraLux 8, giving nine parents in all (indexes 0 to
                    ' 8).
                    CBRelay = 5
                    CBExternal_Relay = 6
                    CBILS_System = 7
                    CBSpectraLux = 8

                    ' Insert runs only when index 5 is not already Relay, so switching between
                    ' SSP3000 and SSP2000 never adds a second Relay node. This assumes at least
                    ' six top-level nodes exist.
                    If BtnCfgView.Nodes.Item(5).Text <> "Relay" Then
                        BtnCfgView.Nodes.Insert(5, "Relay")
                    End If

                    ' The siren group and the four input buttons are shown by the SSP3000 and
                    ' SSP2000 cases and hidden by the PA300-CN case.
                    Me.gbSirenSSP3000.Show()
                    Me.btnInput1.Show()
                    Me.btnInput2.Show()
                    Me.btnInput3.Show()
                    Me.btnInput4.Show()

                    ' The aux buttons are hidden only while VersionOneFlag is true, and shown again
                    ' for a file without it. The PA300-CN case clears that flag.
                    If VersionOneFlag = True Then
                        Me.btnAux1.Hide()
                        Me.btnAux2.Hide()
                        Me.btnAux3.Hide()
                        Me.btnAux4.Hide()
                    Else
                        Me.btnAux1.Show()
                        Me.btnAux2.Show()
                        Me.btnAux3.Show()
                        Me.btnAux4.Show()
                    End If


                    ' Every page is removed first so the Add calls below rebuild the strip in a
                    ' fixed order, whatever pages the previous head type left on it.
                    Me.TabLightBar.TabPages.Remove(Me.TabPage1)
                    Me.TabLightBar.TabPages.Remove(Me.TabPage2)
                    Me.TabLightBar.TabPages.Remove(Me.TabPage3)
                    Me.TabLightBar.TabPages.Remove(Me.TabPage4)
                    Me.TabLightBar.TabPages.Remove(Me.TabPage5)
                    Me.TabLightBar.TabPages.Remove(Me.TabPage6)
                    Me.TabLightBar.TabPages.Remove(Me.TabPage7)
                    Me.TabLightBar.TabPages.Remove(Me.TabPage8)

                    ' TabPages.Add appends to the end, so SSP3000 ends up with pages 1 to 7 in
                    ' order and page 8 left out.
                    Me.TabLightBar.TabPages.Add(Me.TabPage1)
                    Me.TabLightBar.TabPages.Add(Me.TabPage2)
                    Me.TabLightBar.TabPages.Add(Me.TabPage3)
                    Me.TabLightBar.TabPages.Add(Me.TabPage4)
                    Me.TabLightBar.TabPages.Add(Me.TabPage5)
                    Me.TabLightBar.TabPages.Add(Me.TabPage6)
                    'Always hide SSP2000 AnimatedEFX
                    Me.TabLightBar.TabPages.Add(Me.TabPage7)

                    ' Exactly one ctrlHDVer flag is left True, which marks this head type as the
                    ' current layout.
                    ctrlHDVerSSP3000Flag = True
                    ctrlHDVerPA300CNFlag = False
                    ctrlHDVerSSP2000Flag = False
                    ' Selecting index 0 puts the view on the first tab, since the page that was
                    ' selected before may no longer be on the strip.
                    Me.TabLightBar.SelectTab(0)

                    ' The three discrete rear signal master checkboxes are made visible only for
                    ' SSP3000; the other two cases hide them.
                    Me.cbRSMDiscrete.Visible = True
                    Me.cbRSMDiscret6HD.Visible = True
                    Me.cbRSMDiscret8HD.Visible = True

                End If

            Case "PA300-CN"

                ' Remove any SSP3000 settings and reload tree without Relay parent node
                If Not ctrlHDVerPA300CNFlag Then

                    ' The panel is disabled here just as in the other cases, and waits for
                    ' GbSigShow.
                    Me.tabCtrlPanel.Enabled = False

                    ' These SSP3000-only controls are hidden; the SSP3000 and SSP2000 cases show
                    ' them again.
                    Me.gbSirenSSP3000.Hide()
                    Me.btnInput1.Hide()
                    Me.btnInput2.Hide()
                    Me.btnInput3.Hide()
                    Me.btnInput4.Hide()


                    Me.TabLightBar.TabPages.Remove(Me.TabPage1)
                    Me.TabLightBar.TabPages.Remove(Me.TabPage2)
                    Me.TabLightBar.TabPages.Remove(Me.TabPage3)
                    Me.TabLightBar.TabPages.Remove(Me.TabPage4)
                    Me.TabLightBar.TabPages.Remove(Me.TabPage5)
                    Me.TabLightBar.TabPages.Remove(Me.TabPage6)
                    Me.TabLightBar.TabPages.Remove(Me.TabPage7)
                    Me.TabLightBar.TabPages.Remove(Me.TabPage8)

                    ' PA300-CN gets pages 1, 2, 3, 5, 6 and 7, so pages 4 and 8 are left off the
                    ' strip.
                    Me.TabLightBar.TabPages.Add(Me.TabPage1)
                    Me.TabLightBar.TabPages.Add(Me.TabPage2)
                    Me.TabLightBar.TabPages.Add(Me.TabPage3)
                    Me.TabLightBar.TabPages.Add(Me.TabPage5)
                    Me.TabLightBar.TabPages.Add(Me.TabPage6)
                    Me.TabLightBar.TabPages.Add(Me.TabPage7)


                    ' Node 5 is removed only while it is the Relay node, so loading PA300-CN again
                    ' keeps External Relay. Without it, the External Relay, ILS and SpectraLux
                    ' nodes sit one index lower, which is why the CB indexes below are lowered by one.
                    Dim ParentNode As TreeNode
                    ' Item(5) assumes at least six top-level nodes; the text check means only a
                    ' Relay node is ever removed from this position.
                    ParentNode = BtnCfgView.Nodes.Item(5)
                    If ParentNode.Text = "Relay" Then
                        BtnCfgView.Nodes.Remove(ParentNode)
                    End If

                    ' For example, after Relay is removed, the External Relay node that was at
                    ' index 6 is now at 5. maxParentNode drops from 9 to 8 so ClearTree does not
                    ' read past the last parent.
                    CBExternal_Relay = 5
                    CBILS_System = 6
                    CBSpectraLux = 7
                    maxParentNode = 8

                    ' The other two flags are cleared so a later call for SSP3000 or SSP2000
                    ' rebuilds its layout again.
                    ctrlHDVerPA300CNFlag = True
                    ctrlHDVerSSP3000Flag = False
                    ctrlHDVerSSP2000Flag = False

                    Me.TabLightBar.SelectTab(0)

                    ' These checkboxes are hidden here but are not unchecked; ClearTree is what
                    ' clears their checked state.
                    Me.cbRSMDiscrete.Visible = False
                    Me.cbRSMDiscret6HD.Visible = False
                    Me.cbRSMDiscret8HD.Visible = False

                    VersionOneFlag = False

                End If

            Case "SSP2000"
                ' The aux buttons are not touched in this case, so they keep whatever visibility
                ' the previous head type gave them.
                If Not ctrlHDVerSSP2000Flag Then

                    Me.tabCtrlPanel.Enabled = False

                    ' And reload tree to include Relay node

                    maxParentNode = 9

                    ' These are the same node indexes as the SSP3000 case, because both head types
                    ' keep the Relay node at index 5.
                    CBRelay = 5
                    CBExternal_Relay = 6
                    CBILS_System = 7
                    CBSpectraLux = 8

                    If BtnCfgView.Nodes.Item(5).Text <> "Relay" Then
                        BtnCfgView.Nodes.Insert(5, "Relay")
                    End If


                    Me.gbSirenSSP3000.Show()
                    Me.btnInput1.Show()
                    Me.btnInput2.Show()
                    Me.btnInput3.Show()
                    Me.btnInput4.Show()


                    Me.TabLightBar.TabPages.Remove(Me.TabPage1)
                    Me.TabLightBar.TabPages.Remove(Me.TabPage2)
                    Me.TabLightBar.TabPages.Remove(Me.TabPage3)
                    Me.TabLightBar.TabPages.Remove(Me.TabPage4)
                    Me.TabLightBar.TabPages.Remove(Me.TabPage5)
                    Me.TabLightBar.TabPages.Remove(Me.TabPage6)
                    Me.TabLightBar.TabPages.Remove(Me.TabPage7)
                    Me.TabLightBar.TabPages.Remove(Me.TabPage8)

                    ' SSP2000 gets pages 1, 2, 3, 5, 6, 7 and 8, so of the three layouts only this
                    ' one shows page 8 and only SSP3000 shows page 4.
                    Me.TabLightBar.TabPages.Add(Me.TabPage1)
                    Me.TabLightBar.TabPages.Add(Me.TabPage2)
                    Me.TabLightBar.TabPages.Add(Me.TabPage3)
                    Me.TabLightBar.TabPages.Add(Me.TabPage5)
                    Me.TabLightBar.TabPages.Add(Me.TabPage6)
                    Me.TabLightBar.TabPages.Add(Me.TabPage7)
                    Me.TabLightBar.TabPages.Add(Me.TabPage8)

                    ctrlHDVerSSP2000Flag = True
                    ctrlHDVerSSP3000Flag = False
                    ctrlHDVerPA300CNFlag = False
                    Me.TabLightBar.SelectTab(0)

                    Me.cbRSMDiscrete.Visible = False
                    Me.cbRSMDiscret6HD.Visible = False
                    Me.cbRSMDiscret8HD.Visible = False

                    ' The SSP2000 relay panel is set to 300 by 350, and its four group boxes are
                    ' stacked at x 317 with tops at y 10, 150, 230 and 310. Only this case sets
                    ' these sizes and positions.
                    Me.gp2Relay.Size() = New System.Drawing.Size(300, 350)
                    Me.gbSSP2000RelayFunct.Size() = New System.Drawing.Size(325, 125)
                    Me.gbSSP2000RelayFunct.Location = New System.Drawing.Point(317, 10)
                    Me.gbSSP2000ActiveHiLo.Size() = New System.Drawing.Size(325, 50)
                    Me.gbSSP2000ActiveHiLo.Location = New System.Drawing.Point(317, 150)
                    Me.gbSSP2000PhaseAB.Size() = New System.Drawing.Size(325, 50)
                    Me.gbSSP2000PhaseAB.Location = New System.Drawing.Point(317, 230)
                    Me.gbSSP2000OffState.Size() = New System.Drawing.Size(325, 50)
                    Me.gbSSP2000OffState.Location = New System.Drawing.Point(317, 310)

                End If

        End Select

    End Sub

    ''' <summary>
    ''' Resets the form after a save. saveFlag is raised first, and the flags chosen below decide
    ''' whether anything else happens.
    ''' </summary>
    Public Sub saveData()

        'Prevent data being lost and fields being blanked during save as command
        saveFlag = True

        ' When escFlag is set, the call only clears that flag and returns, leaving saveFlag True
        ' and skipping the whole reset below.
        If escFlag = True Then

            escFlag = False

        Else

            ' Check if returning from openFlag loop.  Prevents the CkSumTotal variable from losing the
            ' hash code (skipping the startup procedure)
            If openFlag Then

                ' Coming back from an open, the function data and checksum are left alone;
                ' startupFlag is raised instead and saveFlag is lowered.
                startupFlag = True
                saveFlag = False


            Else

                ' On a plain save, the function position is reset and the function data is
                ' cleared. The tree is then searched with SearchSet False before the checksum
                ' total is worked out from the resulting state.
                FunctPosition = 0

                DataControl.ClearFunctData()

                SearchSet = False
                SearchTree()
                DataControl.TotalCalcCkSum()

            End If

            ' openFlag is cleared on both the open path and the plain save path, so the next call
            ' takes the plain save path unless openFlag is set again.
            openFlag = False

            '****************************************
            'Setting form properties at start up
            '****************************************

            Dim relayCFlag As Object = 0


            ' The relay child count is zeroed before ClearTree removes every child node from the
            ' tree.
            relayChildArray = 0
            ' Remove all tree nodes
            ClearTree()

            '**********************
            ' Check lightbar select box
            If LightBarType = "None" Then

                ' For "None", the error provider and red label appear only when no default
                ' lightbar type exists. With a default type, the lightbar controls and the combo
                ' box are enabled instead.
                If defaultLBarType = "" Then

                    gbAuxLBFunct.Enabled = False                    ' Makes LB controls unavailable until a type is selected
                    lbErrorProvider.SetError(cmbLBControl, "Select Lightbar")
                    lblLightBar.ForeColor = Color.Red
                    lblLightBar.Text = "Select Lightbar"

                Else

                    lblLightBar.ForeColor = Color.Black
                    lblLightBar.Text = "Selected Lightbar"
                    Me.gbAuxLBFunct.Enabled = True
                    cmbLBControl.Enabled = True

                End If

            ElseIf LightBarType = "empty" Then

                ' An "empty" type always shows the red "Select Lightbar" prompt and disables the
                ' lightbar function group.
                gbAuxLBFunct.Enabled = False              ' Makes LB controls unavailable until a type is selected
                lbErrorProvider.SetError(cmbLBControl, "Select Lightbar")
                lblLightBar.ForeColor = Color.Red
                lblLightBar.Text = "Select Lightbar"

            ElseIf LightBarType = "" Then

            Else

                ' Any other non-empty type counts as a chosen lightbar. An empty string matched
                ' just above leaves the label and the error provider unchanged.
                lblLightBar.ForeColor = Color.Black
                lblLightBar.Text = "Selected Lightbar"
                Me.gbAuxLBFunct.Enabled = True

            End If
            '*******************************************

            gbButtonControl.Visible = True
            ' From here on, each control is returned to its default enabled or visible state so
            ' that settings from the previous configuration do not carry over.
            Me.plMain.Enabled = True
            Me.cmbPatternIN.Enabled = True
            gbSSWSig.Enabled = True
            plVRButton.Enabled = True
            gbSWActivate.Visible = False
            gbSiren.Enabled = True
            cmbPatternLB.Enabled = True
            cbAutoDim.Enabled = False
            GBSignalMaster.Enabled = True
            gbSMTypes.Enabled = True
            cbDimmingLB.Visible = True
            cbHornRingTransfer.Visible = True
            cbSirenDependent.Visible = True
            gbRSigDim.Enabled = False
            gbSigStep.Visible = False
            cbHRpowerup.Visible = False
            cbRFast.Enabled = True
            GBSignalMaster.Enabled = False
            gbRelayFunct.Enabled = False
            gbActiveHiLo.Enabled = False
            gbPhaseAB.Enabled = False
            gbOffState.Enabled = False
            gpRelay.Enabled = True

            ' The four SSP2000 relay setting groups are disabled while their container panel
            ' gp2Relay stays enabled.
            gbSSP2000RelayFunct.Enabled = False
            gbSSP2000ActiveHiLo.Enabled = False
            gbSSP2000PhaseAB.Enabled = False
            gbSSP2000OffState.Enabled = False
            gp2Relay.Enabled = True

            ' CheckBoxEnable is called with a key string for each checkbox group to reset;
            ' ClearTree calls it the same way for the ILS and SpectraLux groups.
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
            cbWhiteCutOff.Visible = False
            txtWhiteLightOff.Visible = False
            gbSiren.Visible = True
            CheckBoxEnable("SSWWarn0")
            cbFILS.Enabled = True
            cbSIFZ.Enabled = True
            cbRLowerILS.Enabled = True
            cbRUpperILS.Enabled = True
            cbspecFSM.Enabled = True
            cbspecRSM.Enabled = True
            rbSecurityTimer.Visible = True
            rbTimer.Visible = True
            ' The siren control group is put back at (187, 20) on every reset, even while it is
            ' hidden two lines above.
            gbSirenControl.Location = New System.Drawing.Point(187, 20)
            cbExtActivateFlash.Enabled = True
            cbExtRelay1.Enabled = True
            cbExtRelay2.Enabled = True
            cbExtRelay3.Enabled = True
            cbExtRelay4.Enabled = True
            gbExtRelayFunct.Enabled = False
            cbExtAltFlashing.Enabled = False
            rbExclusive.Visible = False
            cbStandBy.Visible = False
            cbLBHRelay.Enabled = True
            cbLBHLRelay.Enabled = True

            cbSSP2000LBHRelay.Enabled = True
            cbSSP2000LBH2Relay.Enabled = True
            cbSSP2000LBHLRelay.Enabled = True

            ' The Latitude, Unitrol and SIFZ controls are hidden by default. Their checked states
            ' are cleared separately in ClearTree.
            Me.cbLatitude.Visible = False
            Me.cbLatitudeII.Visible = False

            btnSW1.Enabled = True
            btnSW2.Enabled = True
            btnSW3.Enabled = True

            Me.cmbUnitrolTimer.Visible = False
            Me.cbTapII.Visible = False
            Me.cbUnitrolSweep.Visible = False
            Me.cbUnitrolIntersection.Visible = False
            Me.cbHandsFree.Visible = False


            Me.cmbSIFZScene.Visible = False
            Me.cmbSIFZSceneL.Visible = False
            Me.cmbSIFZSceneRight.Visible = False
            Me.cmbSIFZTD.Visible = False
            Me.cmbSIFZSteadyBurn.Visible = False
            Me.cmbSIFZCruiseLight.Visible = False

            Me.cbSigStep1.Enabled = True
            Me.cbSigStep2.Enabled = True
            Me.cbSigStep3.Enabled = True
            Me.cbSigStep4.Enabled = True

            Me.cbFSMLightbar.Enabled = True
            Me.cbSpectraLUXSMF.Enabled = True
            Me.cbRSMDiscrete.Enabled = True

            Me.cbRSMLightbar.Enabled = True
            Me.cbSpectraLUXSMR.Enabled = True
            Me.cbRSMILSUpper.Enabled = True
            Me.cbRSMILSLower.Enabled = True

            Me.cbRSMDiscret6HD.Enabled = True
            Me.cbRSMDiscret8HD.Enabled = True

            Me.rbIgnTimer.Visible = False
            Me.lblIgnTimer.Visible = False
            Me.rbAdvanced.Visible = False


            ' SMchildData is emptied before SirenState is called, so SirenState starts with no
            ' signal master child data.
            SMchildData = "" '  error provider
            SirenState()

        End If
    End Sub

    ''' <summary>
    ''' Removes every child node under each top-level tree node, then resets most on-screen settings
    ''' to unchecked or empty. The top-level parent nodes themselves are kept.
    ''' </summary>
    Public Sub ClearTree()

        Dim delNode As TreeNode
        Dim maxChildren As Integer
        Dim delChildrenNode As TreeNode


        ' funcPosition needs to be reset because the tree is being cleared and this is an
        ' indicator when reading data in from a # or opening data from a file.
        funcPosition = 0

        ' Cycle through all parent nodes and remove any child nodes
        For intPos As Integer = 0 To maxParentNode - 1

            ' Loop through parent and remove all child nodes (if any )
            delNode = BtnCfgView.Nodes.Item(intPos)
            ' The count is read once, and the For bound is fixed at that value. Each pass removes
            ' exactly one child, so the loop makes as many passes as there were children.
            maxChildren = delNode.Nodes.Count

            ' maxParentNode must match the current number of top-level nodes: 9 with Relay and 8
            ' without, as set by ControlHeadVer.
            For delChildren As Integer = 0 To maxChildren - 1

                If BtnCfgView.Nodes.Item(intPos) Is Nothing Then

                    Exit For

                Else

                    ' Decrementing first turns the count into the last valid index. With three
                    ' children, the passes remove index 2, then 1, then 0.
                    maxChildren -= 1

                    If Not BtnCfgView.Nodes.Item(intPos).Nodes.Item(maxChildren) Is Nothing Then

                        delChildrenNode = BtnCfgView.Nodes.Item(intPos).Nodes.Item(maxChildren)
                        BtnCfgView.Nodes.Item(intPos).Nodes.Remove(delChildrenNode)
                        ' Re-reading the count after each removal keeps maxChildren equal to the
                        ' number of children still left.
                        maxChildren = delNode.Nodes.Count

                    End If

                End If

            Next delChildren

        Next intPos


        ' Clear display
        Me.cmbPatternLB.Text = ""
        ' All the switch and numbered buttons are turned back to red.
        Me.cmbPatternIN.Text = ""
        btnSW1.BackColor = Color.Red
        btnSW2.BackColor = Color.Red
        btnSW3.BackColor = Color.Red
        btn1.BackColor = Color.Red
        btn2.BackColor = Color.Red
        btn3.BackColor = Color.Red
        btn4.BackColor = Color.Red
        btn5.BackColor = Color.Red
        btn14.BackColor = Color.Red
        btn15.BackColor = Color.Red



        '***********************************************************
        ' Reset screen components back to flags set within functions.
        '***********************************************************
        ' This prevent flags left enabled after viewing other functions.

        ' Buttons 1-5

        cbFrontCutOff.CheckState = CheckState.Unchecked
        cbJogLeft.CheckState = CheckState.Unchecked
        cbJogRight.CheckState = CheckState.Unchecked

        ' KTD Only
        cbDimmingLB.CheckState = CheckState.Unchecked
        cbSceneR.CheckState = CheckState.Unchecked

        cbRearCutOff.CheckState = CheckState.Unchecked
        cbRearScene.CheckState = CheckState.Unchecked

        ' Buttons 1-4
        cbSceneLight.CheckState = CheckState.Unchecked
        cbSceneL.CheckState = CheckState.Unchecked
        cbSteadyBurn.CheckState = CheckState.Unchecked
        cbTD.CheckState = CheckState.Unchecked
        cbWhiteCutOff.CheckState = CheckState.Unchecked

        ' Button 14-15
        cbWorkLight.CheckState = CheckState.Unchecked

        cbILSFDimming.CheckState = CheckState.Unchecked
        cbILSTakeDown.CheckState = CheckState.Unchecked
        cbILSFlashingTD.CheckState = CheckState.Unchecked
        cbILSSteadyBurn.CheckState = CheckState.Unchecked

        cbILSFLCutOff.CheckState = CheckState.Unchecked
        cbILSRLCutOff.CheckState = CheckState.Unchecked

        cbFILS.CheckState = CheckState.Unchecked
        cbSIFZ.CheckState = CheckState.Unchecked
        cbRLowerILS.CheckState = CheckState.Unchecked
        cbRUpperILS.CheckState = CheckState.Unchecked

        ' Wig-Wag
        cmbILSFPattern.Text = ""                        ' WigWag Pattern select box

        'Master Control Panel 1

        ' Mstr CP Row 11 - switch control 

        rbMomentary.Checked = False
        rbPushOffOn.Checked = False             ' OffOn value 1
        rbSecurityTimer.Checked = False         ' Timer value 4
        rbTimer.Checked = False

        ' Mstr CP Row 13 - wig-wag control 
        rbSteadyOn.Checked = False
        rb75FPM.Checked = False
        rb90FPM.Checked = False
        rb120FPM.Checked = False
        rb200FPM.Checked = False
        rb300FPM.Checked = False

        ' Mstr CP Row 15 - switch control
        rbActiveHi.Checked = False              ' Active high value 1
        rbActiveLow.Checked = False             'Active low value 4
        rbPhaseA.Checked = False                'Phase A value 1
        rbPhaseB.Checked = False                'Phase B value 4
        rbOpenOff.Checked = False                'Open Off value 1
        rbInverse.Checked = False                'Inverse value 4
        rbSSP2000SteadyOn.Checked = False
        rbSSP2000_75FPM.Checked = False
        rbSSP2000_90FPM.Checked = False
        rbSSP2000_120FPM.Checked = False
        rbSSP2000_200FPM.Checked = False
        rbSSP2000_300FPM.Checked = False
        rbSSP2000ActiveHi.Checked = False
        rbSSP2000ActiveLo.Checked = False
        rbSSP2000PhaseA.Checked = False
        rbSSP2000PhaseB.Checked = False
        rbSSP2KOpenOff.Checked = False
        rbSSP2000Inverse.Checked = False

        ' Mstr CP Row 14 - pattern match control
        rbExt75fpm.Checked = False
        rbExt90fpm.Checked = False
        rbExt120fpm.Checked = False
        rbExt200fpm.Checked = False
        rbExt300fpm.Checked = False
        rbExtRandomFlash.Checked = False
        rbExtFedPulse.Checked = False
        rbExtQuadFlash.Checked = False
        rbExtDblFlash.Checked = False
        rbExtActionFlash.Checked = False
        rbExtVariFlash.Checked = False
        rbExtSteadyPulse.Checked = False
        rbExtASRFlash.Checked = False

        ' Mstr CP Row 17 - Timer type select
        rbIgnTimer.Checked = False


        ' Mstr Cp Row 19 - Maximum select boxes

        cbExtAltFlashing.Checked = False                                 'External Alternating Flashing check box

        'Siren control card - not displayed for KTD  (Reload Top defaults )
        cbExtActivateFlash.Checked = False
        cbExtRelay1.Checked = False
        cbExtRelay2.Checked = False
        cbExtRelay3.Checked = False
        cbExtRelay4.Checked = False

        cbRWarn1.Checked = False
        cbRWarn2.Checked = False
        cbRWarn3.Checked = False
        cbRWarn4.Checked = False
        cbRWarn5.Checked = False
        cbRWarn6.Checked = False
        cbRWarn7.Checked = False
        cbRWarn8.Checked = False
        cbRWarn9.Checked = False
        cbRWarn10.Checked = False
        cbRWarn11.Checked = False
        cbRWarn12.Checked = False
        cbRWarn13.Checked = False
        cbRWarn14.Checked = False

        cbRFast.Checked = False
        cbSplitLeft.Checked = False
        cbSplitRight.Checked = False
        cbRLowPower.Checked = False

        ' Non-standard select boxes for signal steps
        cbSigStep1.SelectedItem = "None"
        cbSigStep2.SelectedItem = "None"
        cbSigStep3.SelectedItem = "None"
        cbSigStep4.SelectedItem = "None"
        ' SSW Control panel
        cbSSWWarn1.Checked = False
        cbSSWWarn2.Checked = False
        cbSSWWarn3.Checked = False
        cbSSWWarn4.Checked = False

        cbSSWRight.Checked = False
        cbSSWLeft.Checked = False
        cbSSWCenter.Checked = False


        ' ILS lightbar checkboxes
        CheckBoxEnable("Front ILS")
        CheckBoxEnable("Rear Lower ILS")
        CheckBoxEnable("Rear Upper ILS")
        ' SpectraLux lightbar checkboxes
        CheckBoxEnable("CN SignalMaster Front")
        CheckBoxEnable("CN SignalMaster Rear")

        ' Disable the lightbar group boxes
        gbILSFront.Enabled = False
        gbILSRearL.Enabled = False
        gbILSRearU.Enabled = False
        gbSpecSMFront.Enabled = False
        gbSpecSMRear.Enabled = False

        cbFILS.Checked = False
        cbRLowerILS.Checked = False
        cbRUpperILS.Checked = False
        cbspecFSM.Checked = False
        cbspecRSM.Checked = False

        ' Both timer lists are emptied completely, so whatever code shows the timer combos next
        ' must fill their items again.
        cmbTimer.Items.Clear()
        cmbUnitrolTimer.Items.Clear()


        ' Clear the check lightbar groupbox checkboxes for Extended Relay Panel 2
        For chkCbx As Integer = 0 To 9
            ' SetItemChecked expects the list to hold at least ten items here; with fewer it
            ' throws an out-of-range exception.
            cbLBHLRelay.SetItemChecked(chkCbx, False)
        Next

        ' Clear the check lightbar groupbox checkboxes for Extended Relay Panel 1
        For chkCbx As Integer = 0 To 3
            ' Both of these lists are cleared over indexes 0 to 3.
            cbLBHRelay.SetItemChecked(chkCbx, False)

            cbSSP2000LBH2Relay.SetItemChecked(chkCbx, False)
        Next

        ' The SSP2000 lightbar relay list is cleared over indexes 0 to 5.
        For chkCbx As Integer = 0 To 5
            cbSSP2000LBHRelay.SetItemChecked(chkCbx, False)
        Next

        ' Only the first item of this list is unchecked.
        cbSSP2000LBHLRelay.SetItemChecked(0, False)

        cbManualCoastDown.Checked = False
        cbFutura.Checked = False
        cbUnitrolWail.Checked = False
        cbUnitrolYelp.Checked = False
        cbUnitrolHiLo.Checked = False
        cbUnitrolHetro.Checked = False
        cbUnitrolUltraHiLo.Checked = False
        ' Proper handling of Unitrol TapII
        cbTapII.Checked = False
        cbUnitrolSweep.Checked = False
        cbUnitrolIntersection.Checked = False
        cbHandsFree.Checked = False
        cbHRpowerup.Checked = False


        cbWail.Checked = False
        cbYelp.Checked = False
        cbPriority.Checked = False
        cbManual.Checked = False
        cbAirHorn.Checked = False
        cbHiLow.Checked = False
        cbWailCoastDown.Checked = False
        cbYelpCoastDown.Checked = False
        cbSirenDependent.Checked = False
        cbHornRingTransfer.Checked = False
        cbRadio.Checked = False

        cbILSFCruise.CheckState = CheckState.Unchecked
        cbILSSceneRight.CheckState = CheckState.Unchecked
        cbILSSceneLeft.CheckState = CheckState.Unchecked
        cbScene.CheckState = CheckState.Unchecked

        cbStandBy.Checked = False
        cbPowerUp.Checked = False
        cbSDependentDisable.Checked = False
        cbSirenMute.Checked = False
        cb_Manual.Checked = False
        cb_AirHorn.Checked = False
        cbAlarm.Checked = False
        cbUnitrolAirHorn.Checked = False


        cbFSMLightbar.Checked = False
        cbSpectraLUXSMF.Checked = False
        cbRSMLightbar.Checked = False
        cbSpectraLUXSMR.Checked = False
        cbRSMILSUpper.Checked = False
        cbRSMILSLower.Checked = False
        cbRSMDiscrete.Checked = False
        cbRSMDiscret6HD.Checked = False
        cbRSMDiscret8HD.Checked = False

        cbRightAlley.CheckState = CheckState.Unchecked
        cbLeftAlley.CheckState = CheckState.Unchecked
        cbFlashingHalogen.CheckState = CheckState.Unchecked
        cbCruiseLight.CheckState = CheckState.Unchecked
        cbCruiseLightII.CheckState = CheckState.Unchecked


        ' Delay Cut-off support
        ' Perimeter scene light support
        cbDSCutoff.CheckState = CheckState.Unchecked
        cbPSCutoff.CheckState = CheckState.Unchecked
        cbAutoDim.CheckState = CheckState.Unchecked


        Me.cbLatitude.CheckState = CheckState.Unchecked
        Me.cbLatitudeII.CheckState = CheckState.Unchecked

        '                    ******************************************************
        '                    ******************************************************
        ' Change RGB non-standard select boxes back to Enabled - modified from Disable during RGB
        '
        Me.cbSigStep1.Enabled = True
        ' saveData enables these same controls too, so whichever of the two methods runs last
        ' still leaves them enabled.
        Me.cbSigStep2.Enabled = True
        Me.cbSigStep3.Enabled = True
        Me.cbSigStep4.Enabled = True

        Me.cbFSMLightbar.Enabled = True
        Me.cbSpectraLUXSMF.Enabled = True
        Me.cbRSMDiscrete.Enabled = True

        Me.cbRSMLightbar.Enabled = True
        Me.cbSpectraLUXSMR.Enabled = True
        Me.cbRSMILSUpper.Enabled = True
        Me.cbRSMILSLower.Enabled = True

        Me.cbRSMDiscret6HD.Enabled = True
        Me.cbRSMDiscret8HD.Enabled = True
        '                    ******************************************************
        '                    ******************************************************

        RelayErrorProvider.Clear()
        ActiveErrorProvider.Clear()
        OffErrorProvider.Clear()
        PhaseErrorProvider.Clear()

        Dim screenDimensions As Rectangle
        screenDimensions = Screen.PrimaryScreen.Bounds

        ' Sweep group box location depends on the screen width
        If screenDimensions.Width > 1030 Then Me.gbSweepControl.Location = New Point(360, 5)

        If screenDimensions.Width < 1030 Then Me.gbSweepControl.Location = New Point(270, 5)

    End Sub
    ''' <summary>
    ''' Shows one signal group for the chosen index, 1 to 4, and enables the control panel tab. Any
    ''' other value changes nothing, and the panel stays disabled.
    ''' </summary>
    Public Sub GbSigShow(ByVal showForm As Integer)
        ' Show only the appropriate selected group box

        Select Case showForm

            ' Case 1 shows the signal master group together with its dimming group and fast
            ' checkbox. It sets the button control group's Enabled property but not its Visible
            ' property.
            Case 1

                tabCtrlPanel.Enabled = True
                gbButtonControl.Enabled = True
                GBSignalMaster.Visible = True
                gbLRCO.Visible = False
                gbSigStep.Visible = False
                gbRSigDim.Visible = True
                cbRFast.Visible = True
                gbSSWSig.Visible = False


            ' Cases 2 and 3 hide the button control group; cases 1 and 4 do not make it visible
            ' again, and saveData is what sets it visible.
            Case 2
                tabCtrlPanel.Enabled = True
                GBSignalMaster.Visible = False
                gbRSigDim.Visible = False
                cbRFast.Visible = False
                gbLRCO.Visible = False
                gbSigStep.Visible = True
                gbButtonControl.Visible = False
                gbSSWSig.Visible = False

            ' Case 3 shows the LRCO group and TextBox4 and hides the other signal groups.
            Case 3
                tabCtrlPanel.Enabled = True
                GBSignalMaster.Visible = False
                gbRSigDim.Visible = False
                cbRFast.Visible = False

                gbLRCO.Visible = True
                TextBox4.Visible = True
                gbSigStep.Visible = False
                gbButtonControl.Visible = False
                gbSSWSig.Visible = False

            ' Case 4 shows the SSW signal group. It does not change cbRFast, so the fast checkbox
            ' keeps whatever visibility an earlier call gave it.
            Case 4

                tabCtrlPanel.Enabled = True
                gbButtonControl.Enabled = True
                GBSignalMaster.Visible = False
                gbLRCO.Visible = False
                gbSigStep.Visible = False
                gbRSigDim.Visible = False

                gbSSWSig.Visible = True

        End Select


    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, _
                                             ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' The About box is opened with Show, so it stays modeless and the main form stays usable
        ' while it is open.
        AboutBox.Show()
    End Sub

End Class
