' Handles clicks on the lightbar, control-head and siren check boxes of the Main form, turning a
' tick into a labelled entry and an untick into a lookup by the same label. An add sets the shared
' treePos and treeChildData fields, calls FunctArrayIndex with them and then reads the shared
' overLoadBTN flag to decide whether the box may stay checked. A lookup writes the label into
' findString, sets SearchSet and calls the argument-less SearchTree, so those two fields must be
' assigned before every call. Siren handlers also write exclusive* flags and call CheckBoxEnable
' and SirenState, and the Jog pair and the four horn-ring modes clear their partners so that at
' most one box of each group stays checked. Many siren handlers branch the opposite way from the
' lightbar ones: a box that reads Checked goes to SearchTree and ends Unchecked, and one that
' reads unchecked goes to FunctArrayIndex.
Option Strict Off
Option Explicit On

Partial Public Class Main
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Takedowns option under CBLightbar: a box that reads Checked after the click is added, and
    ''' one that reads Unchecked is looked up. The text given to FunctArrayIndex and the text put in
    ''' findString must match exactly, because the handlers pass nothing else that identifies the
    ''' option.
    ''' </summary>
    Private Sub cbTD_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbTD.Click

        Dim vThis As Boolean
        ' CheckState is compared rather than Checked, so an Indeterminate box matches neither this
        ' test nor the Unchecked test below, and the click then does nothing.
        vThis = cbTD.CheckState = CheckState.Checked
        If vThis = True Then
            ' treePos and treeChildData are form fields, not locals, so after the call they hold
            ' the values of whichever handler ran last.
            treePos = CBLightbar
            treeChildData = "Takedowns"
            FunctArrayIndex(treePos, treeChildData, "")
            ' overLoadBTN is read only after FunctArrayIndex returns. When it is True the tick is
            ' undone, so the box stays checked only while that flag is False. No lookup runs here,
            ' so the rollback changes the box and nothing else.
            vThis = overLoadBTN
            If vThis = True Then
                cbTD.CheckState = CheckState.Unchecked
            Else

            End If
        Else
            ' This re-tests the state instead of relying on the Else, which keeps Indeterminate
            ' out of the lookup path.
            vThis = cbTD.CheckState = CheckState.Unchecked
            If vThis = True Then
                ' SearchTree takes no arguments and reads SearchSet and findString. Both must be
                ' assigned first, or it acts on the label left there by the previous handler.
                SearchSet = True
                findString = "Takedowns"
                SearchTree()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same add and lookup pattern for Auto Dim, but the entry goes under CBControl_Head instead of
    ''' CBLightbar. No other handler here uses that position.
    ''' </summary>
    Private Sub cbAutoDim_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbAutoDim.Click

        Dim vThis As Boolean
        vThis = cbAutoDim.CheckState = CheckState.Checked
        If vThis = True Then
            treePos = CBControl_Head
            treeChildData = "Auto Dim Enable"
            FunctArrayIndex(treePos, treeChildData, "")
            ' An overload unticks the Auto Dim box exactly as in the lightbar handlers.
            vThis = overLoadBTN
            If vThis = True Then
                cbAutoDim.CheckState = CheckState.Unchecked
            Else

            End If
        Else
            vThis = cbAutoDim.CheckState = CheckState.Unchecked
            If vThis = True Then
                SearchSet = True
                findString = "Auto Dim Enable"
                SearchTree()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Flash Takedown/Alley option: the slash is part of the label, so findString carries it too
    ''' when the box is unticked.
    ''' </summary>
    Private Sub cbFlashingHalogen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbFlashingHalogen.Click

        Dim vThis As Boolean
        vThis = cbFlashingHalogen.CheckState = CheckState.Checked
        If vThis = True Then
            treePos = CBLightbar
            treeChildData = "Flash Takedown/Alley"
            FunctArrayIndex(treePos, treeChildData, "")
            vThis = overLoadBTN
            If vThis = True Then
                cbFlashingHalogen.CheckState = CheckState.Unchecked
            Else

            End If
        Else
            vThis = cbFlashingHalogen.CheckState = CheckState.Unchecked
            If vThis = True Then
                SearchSet = True
                findString = "Flash Takedown/Alley"
                SearchTree()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Left Alley option. Neither this handler nor the Right Alley handler touches the other box,
    ''' so both can be checked together.
    ''' </summary>
    Private Sub cbLeftAlley_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbLeftAlley.Click

        Dim vThis As Boolean
        vThis = cbLeftAlley.CheckState = CheckState.Checked
        If vThis = True Then
            treePos = CBLightbar
            treeChildData = "Left Alley"
            FunctArrayIndex(treePos, treeChildData, "")
            vThis = overLoadBTN
            If vThis = True Then
                cbLeftAlley.CheckState = CheckState.Unchecked
            Else

            End If
        Else
            vThis = cbLeftAlley.CheckState = CheckState.Unchecked
            If vThis = True Then
                SearchSet = True
                findString = "Left Alley"
                SearchTree()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Jog Left and Jog Right exclude each other. Each handler clears its partner first. When its
    ''' own box ends checked, it looks up the partner's label and then adds its own.
    ''' </summary>
    Private Sub cbJogLeft_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbJogLeft.Click

        ' Setting Checked from code raises CheckedChanged, not Click, so the partner's handler
        ' does not run and the partner's lookup is done below instead. The clear runs on both
        ' paths, so unticking Jog Left also leaves Jog Right unchecked.
        cbJogRight.Checked = False ' Must clear the other line before setting this Sub-Address.
        Dim vThis As Boolean
        vThis = cbJogLeft.CheckState = CheckState.Checked
        If vThis = True Then
            ' Because of the clear above, this test normally passes. "Jog Right" is therefore
            ' handed to SearchTree before "Jog Left" is added under CBLightbar.
            vThis = cbJogRight.CheckState = CheckState.Unchecked
            If vThis = True Then
                SearchSet = True
                findString = "Jog Right"
                SearchTree()
                ' The partner is cleared again after SearchTree, so it ends unchecked whatever
                ' happened during the lookup.
                cbJogRight.CheckState = CheckState.Unchecked
            End If

            treePos = CBLightbar
            treeChildData = "Jog Left"
            FunctArrayIndex(treePos, treeChildData, "")
            ' If overLoadBTN comes back True, Jog Left is unticked too. After an overload neither
            ' jog box is checked, even though Jog Right has already been looked up.
            vThis = overLoadBTN
            If vThis = True Then
                cbJogLeft.CheckState = CheckState.Unchecked
            Else

            End If
        Else
            vThis = cbJogLeft.CheckState = CheckState.Unchecked
            If vThis = True Then
                SearchSet = True
                findString = "Jog Left"
                SearchTree()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Mirror of the Jog Left handler with the two labels swapped. A change to one should be made
    ''' to both so the pair stays exclusive.
    ''' </summary>
    Private Sub cbJogRight_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbJogRight.Click

        ' This clear runs before any state test, so unticking Jog Right also clears Jog Left.
        cbJogLeft.Checked = False ' Must clear the other line before setting this Sub-Address.
        Dim vThis As Boolean
        vThis = cbJogRight.CheckState = CheckState.Checked
        If vThis = True Then
            ' The test normally passes after the clear above, so "Jog Left" goes to SearchTree
            ' before "Jog Right" is added.
            vThis = cbJogLeft.CheckState = CheckState.Unchecked
            If vThis = True Then
                SearchSet = True
                findString = "Jog Left"
                SearchTree()
                cbJogLeft.CheckState = CheckState.Unchecked
            End If

            treePos = CBLightbar
            treeChildData = "Jog Right"
            FunctArrayIndex(treePos, treeChildData, "")
            ' An overload unticks Jog Right after Jog Left was already cleared and looked up,
            ' leaving both boxes unchecked.
            vThis = overLoadBTN
            If vThis = True Then
                cbJogRight.CheckState = CheckState.Unchecked
            Else

            End If
        Else
            vThis = cbJogRight.CheckState = CheckState.Unchecked
            If vThis = True Then
                SearchSet = True
                findString = "Jog Right"
                SearchTree()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Work Light option under CBLightbar, using the same add, overload rollback and lookup steps
    ''' as Takedowns.
    ''' </summary>
    Private Sub cbWorkLight_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbWorkLight.Click

        Dim vThis As Boolean
        vThis = cbWorkLight.CheckState = CheckState.Checked
        If vThis = True Then
            treePos = CBLightbar
            treeChildData = "Work Light"
            FunctArrayIndex(treePos, treeChildData, "")
            vThis = overLoadBTN
            If vThis = True Then
                cbWorkLight.CheckState = CheckState.Unchecked
            Else

            End If
        Else
            vThis = cbWorkLight.CheckState = CheckState.Unchecked
            If vThis = True Then
                SearchSet = True
                findString = "Work Light"
                SearchTree()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Scene Light is independent of Scene Left and Scene Right. Checking it does not touch those
    ''' boxes or their entries.
    ''' </summary>
    Private Sub cbSceneLight_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbSceneLight.Click

        Dim vThis As Boolean
        vThis = cbSceneLight.CheckState = CheckState.Checked
        If vThis = True Then
            treePos = CBLightbar
            treeChildData = "Scene Light"
            FunctArrayIndex(treePos, treeChildData, "")
            vThis = overLoadBTN
            If vThis = True Then
                cbSceneLight.CheckState = CheckState.Unchecked
            Else

            End If
        Else
            vThis = cbSceneLight.CheckState = CheckState.Unchecked
            If vThis = True Then
                SearchSet = True
                findString = "Scene Light"
                SearchTree()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Scene Left, added and looked up under the label "Scene Left".
    ''' </summary>
    Private Sub cbSceneL_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbSceneL.Click

        Dim vThis As Boolean
        vThis = cbSceneL.CheckState = CheckState.Checked
        If vThis = True Then
            treePos = CBLightbar
            treeChildData = "Scene Left"
            FunctArrayIndex(treePos, treeChildData, "")
            vThis = overLoadBTN
            If vThis = True Then
                cbSceneL.CheckState = CheckState.Unchecked
            Else

            End If
        Else
            vThis = cbSceneL.CheckState = CheckState.Unchecked
            If vThis = True Then
                SearchSet = True
                findString = "Scene Left"
                SearchTree()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Scene Right, added and looked up under the label "Scene Right".
    ''' </summary>
    Private Sub cbSceneR_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbSceneR.Click

        Dim vThis As Boolean
        vThis = cbSceneR.CheckState = CheckState.Checked
        If vThis = True Then
            treePos = CBLightbar
            treeChildData = "Scene Right"
            FunctArrayIndex(treePos, treeChildData, "")
            vThis = overLoadBTN
            If vThis = True Then
                cbSceneR.CheckState = CheckState.Unchecked
            Else

            End If
        Else
            vThis = cbSceneR.CheckState = CheckState.Unchecked
            If vThis = True Then
                SearchSet = True
                findString = "Scene Right"
                SearchTree()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Driver-side end cutoff. Its label text is distinct from the passenger-side one, so the two
    ''' lookups cannot match each other.
    ''' </summary>
    Private Sub cbDSCutoff_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbDSCutoff.Click

        Dim vThis As Boolean
        vThis = cbDSCutoff.CheckState = CheckState.Checked
        If vThis = True Then
            treePos = CBLightbar
            treeChildData = "Driver Side End Cutoff"
            FunctArrayIndex(treePos, treeChildData, "")
            vThis = overLoadBTN
            If vThis = True Then
                cbDSCutoff.CheckState = CheckState.Unchecked
            Else

            End If
        Else
            vThis = cbDSCutoff.CheckState = CheckState.Unchecked
            If vThis = True Then
                SearchSet = True
                findString = "Driver Side End Cutoff"
                SearchTree()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Passenger-side end cutoff, with the same steps as the driver-side handler.
    ''' </summary>
    Private Sub cbPSCutoff_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbPSCutoff.Click

        Dim vThis As Boolean
        vThis = cbPSCutoff.CheckState = CheckState.Checked
        If vThis = True Then
            treePos = CBLightbar
            treeChildData = "Passenger Side End Cutoff"
            FunctArrayIndex(treePos, treeChildData, "")
            vThis = overLoadBTN
            If vThis = True Then
                cbPSCutoff.CheckState = CheckState.Unchecked
            Else

            End If
        Else
            vThis = cbPSCutoff.CheckState = CheckState.Unchecked
            If vThis = True Then
                SearchSet = True
                findString = "Passenger Side End Cutoff"
                SearchTree()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Cruise Light LB. The "LB" suffix belongs to the label, so findString must include it.
    ''' </summary>
    Private Sub cbCruiseLight_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbCruiseLight.Click

        Dim vThis As Boolean
        vThis = cbCruiseLight.CheckState = CheckState.Checked
        If vThis = True Then
            treePos = CBLightbar
            treeChildData = "Cruise Light LB"
            FunctArrayIndex(treePos, treeChildData, "")
            vThis = overLoadBTN
            If vThis = True Then
                cbCruiseLight.CheckState = CheckState.Unchecked
            Else

            End If
        Else
            vThis = cbCruiseLight.CheckState = CheckState.Unchecked
            If vThis = True Then
                SearchSet = True
                findString = "Cruise Light LB"
                SearchTree()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Cruise Light II LB is a separate label. Ticking it leaves the Cruise Light LB box and entry
    ''' as they are.
    ''' </summary>
    Private Sub cbCruiseLightII_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbCruiseLightII.Click

        Dim vThis As Boolean
        vThis = cbCruiseLightII.CheckState = CheckState.Checked
        If vThis = True Then
            treePos = CBLightbar
            treeChildData = "Cruise Light II LB"
            FunctArrayIndex(treePos, treeChildData, "")
            vThis = overLoadBTN
            If vThis = True Then
                cbCruiseLightII.CheckState = CheckState.Unchecked
            Else

            End If
        Else
            vThis = cbCruiseLightII.CheckState = CheckState.Unchecked
            If vThis = True Then
                SearchSet = True
                findString = "Cruise Light II LB"
                SearchTree()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Front Light Cutoff option under CBLightbar.
    ''' </summary>
    Private Sub cbFrontCutOff_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbFrontCutOff.Click

        Dim vThis As Boolean
        vThis = cbFrontCutOff.CheckState = CheckState.Checked
        If vThis = True Then
            treePos = CBLightbar
            treeChildData = "Front Light Cutoff"
            FunctArrayIndex(treePos, treeChildData, "")
            vThis = overLoadBTN
            If vThis = True Then
                cbFrontCutOff.CheckState = CheckState.Unchecked
            Else

            End If
        Else
            vThis = cbFrontCutOff.CheckState = CheckState.Unchecked
            If vThis = True Then
                SearchSet = True
                findString = "Front Light Cutoff"
                SearchTree()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Dimming LB option under CBLightbar, separate from Auto Dim, which uses CBControl_Head.
    ''' </summary>
    Private Sub cbDimmingLB_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbDimmingLB.Click

        Dim vThis As Boolean
        vThis = cbDimmingLB.CheckState = CheckState.Checked
        If vThis = True Then
            treePos = CBLightbar
            treeChildData = "Dimming LB"
            FunctArrayIndex(treePos, treeChildData, "")
            vThis = overLoadBTN
            If vThis = True Then
                cbDimmingLB.CheckState = CheckState.Unchecked
            Else

            End If
        Else
            vThis = cbDimmingLB.CheckState = CheckState.Unchecked
            If vThis = True Then
                SearchSet = True
                findString = "Dimming LB"
                SearchTree()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rear Light Cutoff option under CBLightbar.
    ''' </summary>
    Private Sub cbRearCutOff_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbRearCutOff.Click

        Dim vThis As Boolean
        vThis = cbRearCutOff.CheckState = CheckState.Checked
        If vThis = True Then
            treePos = CBLightbar
            treeChildData = "Rear Light Cutoff"
            FunctArrayIndex(treePos, treeChildData, "")
            vThis = overLoadBTN
            If vThis = True Then
                cbRearCutOff.CheckState = CheckState.Unchecked
            Else

            End If
        Else
            vThis = cbRearCutOff.CheckState = CheckState.Unchecked
            If vThis = True Then
                SearchSet = True
                findString = "Rear Light Cutoff"
                SearchTree()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rear Scene option, independent of the three front scene boxes.
    ''' </summary>
    Private Sub cbRearScene_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbRearScene.Click

        Dim vThis As Boolean
        vThis = cbRearScene.CheckState = CheckState.Checked
        If vThis = True Then
            treePos = CBLightbar
            treeChildData = "Rear Scene"
            FunctArrayIndex(treePos, treeChildData, "")
            vThis = overLoadBTN
            If vThis = True Then
                cbRearScene.CheckState = CheckState.Unchecked
            Else

            End If
        Else
            vThis = cbRearScene.CheckState = CheckState.Unchecked
            If vThis = True Then
                SearchSet = True
                findString = "Rear Scene"
                SearchTree()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Steady Burn option under CBLightbar.
    ''' </summary>
    Private Sub cbSteadyBurn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbSteadyBurn.Click

        Dim vThis As Boolean
        vThis = cbSteadyBurn.CheckState = CheckState.Checked
        If vThis = True Then
            treePos = CBLightbar
            treeChildData = "Steady Burn"
            FunctArrayIndex(treePos, treeChildData, "")
            vThis = overLoadBTN
            If vThis = True Then
                cbSteadyBurn.CheckState = CheckState.Unchecked
            Else

            End If
        Else
            vThis = cbSteadyBurn.CheckState = CheckState.Unchecked
            If vThis = True Then
                SearchSet = True
                findString = "Steady Burn"
                SearchTree()
            End If
        End If
    End Sub
    ''' <summary>
    ''' White Light Cutoff uses the reversed branch. For example, a box that reads Checked at the
    ''' click is looked up and ends Unchecked. A box that reads unchecked is added and becomes
    ''' Checked unless overLoadBTN is True.
    ''' </summary>
    Private Sub cbWhiteCutOff_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbWhiteCutOff.Click

        Dim vThis As Boolean
        vThis = cbWhiteCutOff.CheckState = CheckState.Checked
        If vThis = True Then
            ' Checked path: after SearchTree, execution falls through to the last line of the
            ' handler, which unchecks the box.
            SearchSet = True
            findString = "White Light Cutoff"
            SearchTree()
        Else
            ' Any state other than Checked reaches the add path, so here an Indeterminate box is
            ' added as well, unlike in the lightbar handlers above.
            treePos = CBLightbar
            treeChildData = "White Light Cutoff"
            FunctArrayIndex(treePos, treeChildData, "")
            vThis = overLoadBTN
            ' On success the box is set Checked and the handler returns. On overload it returns
            ' without touching the box, which therefore stays not checked.
            If Not vThis = True Then
                cbWhiteCutOff.CheckState = CheckState.Checked
                Exit Sub
            Else
                Exit Sub
            End If
        End If
        ' Only the Checked path reaches this line, because both add outcomes exit before it.
        cbWhiteCutOff.CheckState = CheckState.Unchecked
    End Sub
    ''' <summary>
    ''' Right Alley option, independent of the Left Alley box.
    ''' </summary>
    Private Sub cbRightAlley_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbRightAlley.Click

        Dim vThis As Boolean
        vThis = cbRightAlley.CheckState = CheckState.Checked
        If vThis = True Then
            treePos = CBLightbar
            treeChildData = "Right Alley"
            FunctArrayIndex(treePos, treeChildData, "")
            vThis = overLoadBTN
            If vThis = True Then
                cbRightAlley.CheckState = CheckState.Unchecked
            Else

            End If
        Else
            vThis = cbRightAlley.CheckState = CheckState.Unchecked
            If vThis = True Then
                SearchSet = True
                findString = "Right Alley"
                SearchTree()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Wail siren tone, using the reversed branch under CBSiren. exclusiveWail is shared with the
    ''' Unitrol Wail handler, so it holds the result of whichever of the two was clicked last.
    ''' </summary>
    Private Sub cbWail_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbWail.Click

        Dim vThis As Boolean
        vThis = cbWail.CheckState = CheckState.Checked
        If vThis = True Then
            ' The flag is cleared before the lookup on the path that releases the tone.
            exclusiveWail = False
            SearchSet = True
            findString = "Wail"
            SearchTree()
            ' On release CheckBoxEnable gets the group name "Siren", whereas the add path passes
            ' the tone's own label. SirenState runs only on release.
            CheckBoxEnable("Siren")
            SirenState()
        Else
            ' exclusiveWail is set True before FunctArrayIndex runs. It stays True even when the
            ' overload check below rejects the add.
            exclusiveWail = True

            treePos = CBSiren
            treeChildData = "Wail"
            FunctArrayIndex(treePos, treeChildData, "")
            vThis = overLoadBTN
            If Not vThis = True Then
                cbWail.CheckState = CheckState.Checked
                ' Only a successful add calls CheckBoxEnable("Wail") and disables the Wail
                ' coast-down box. An overload skips both.
                CheckBoxEnable("Wail")
                cbWailCoastDown.Enabled = False
                Exit Sub
            Else
                Exit Sub
            End If
        End If
        ' Reached only from the release path.
        cbWail.CheckState = CheckState.Unchecked

    End Sub
    ''' <summary>
    ''' Manual Coast Down tone under CBSiren. It shares exclusiveMan with the Manual handler and,
    ''' unlike Wail and Yelp, disables no coast-down box.
    ''' </summary>
    Private Sub cbManualCoastDown_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbManualCoastDown.Click

        Dim vThis As Boolean
        vThis = cbManualCoastDown.CheckState = CheckState.Checked
        If vThis = True Then
            exclusiveMan = False
            SearchSet = True
            findString = "Manual Coast Down"
            SearchTree()
            CheckBoxEnable("Siren")
            SirenState()
        Else
            ' Set True before the add and left True if the add is rejected.
            exclusiveMan = True

            treePos = CBSiren
            treeChildData = "Manual Coast Down"
            FunctArrayIndex(treePos, treeChildData, "")
            vThis = overLoadBTN
            If Not vThis = True Then
                cbManualCoastDown.CheckState = CheckState.Checked
                CheckBoxEnable("Manual Coast Down")
                Exit Sub
            Else
                Exit Sub
            End If
        End If
        cbManualCoastDown.CheckState = CheckState.Unchecked

    End Sub
    ''' <summary>
    ''' Unitrol Wail writes the same exclusiveWail flag as Wail and also disables the Wail
    ''' coast-down box on a successful add.
    ''' </summary>
    Private Sub cbUnitrolWail_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbUnitrolWail.Click

        Dim vThis As Boolean
        vThis = cbUnitrolWail.CheckState = CheckState.Checked
        If vThis = True Then
            exclusiveWail = False
            SearchSet = True
            findString = "Unitrol Wail"
            SearchTree()
            CheckBoxEnable("Siren")
            SirenState()
        Else
            exclusiveWail = True

            treePos = CBSiren
            treeChildData = "Unitrol Wail"
            FunctArrayIndex(treePos, treeChildData, "")
            vThis = overLoadBTN
            If Not vThis = True Then
                cbUnitrolWail.CheckState = CheckState.Checked
                CheckBoxEnable("Unitrol Wail")
                ' Both wail variants disable the same cbWailCoastDown box.
                cbWailCoastDown.Enabled = False
                Exit Sub
            Else
                Exit Sub
            End If
        End If
        cbUnitrolWail.CheckState = CheckState.Unchecked
    End Sub
    ''' <summary>
    ''' Standby uses its own flag, exclusiveStandBy, which no other handler here writes.
    ''' </summary>
    Private Sub cbStandBy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbStandBy.Click

        Dim vThis As Boolean
        vThis = cbStandBy.CheckState = CheckState.Checked
        If vThis = True Then
            exclusiveStandBy = False
            SearchSet = True
            findString = "Standby"
            SearchTree()
            CheckBoxEnable("Siren")
            SirenState()
        Else
            ' Set before FunctArrayIndex and not reset on overload.
            exclusiveStandBy = True

            treePos = CBSiren
            treeChildData = "Standby"
            FunctArrayIndex(treePos, treeChildData, "")
            vThis = overLoadBTN
            If Not vThis = True Then
                cbStandBy.CheckState = CheckState.Checked
                CheckBoxEnable("Standby")
                Exit Sub
            Else
                Exit Sub
            End If
        End If
        cbStandBy.CheckState = CheckState.Unchecked
    End Sub
    ''' <summary>
    ''' Alarm follows the reversed branch but writes no exclusive flag and calls neither
    ''' CheckBoxEnable nor SirenState on either path.
    ''' </summary>
    Private Sub cbAlarm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbAlarm.Click

        Dim vThis As Boolean
        vThis = cbAlarm.CheckState = CheckState.Checked
        If vThis = True Then
            SearchSet = True
            findString = "Alarm"
            SearchTree()
        Else
            treePos = CBSiren
            treeChildData = "Alarm"
            FunctArrayIndex(treePos, treeChildData, "")
            vThis = overLoadBTN
            ' On success the box is set Checked. On overload it is left not checked, and both
            ' outcomes return.
            If Not vThis = True Then
                cbAlarm.CheckState = CheckState.Checked
                Exit Sub
            Else
                Exit Sub
            End If
        End If
        cbAlarm.CheckState = CheckState.Unchecked
    End Sub
    ''' <summary>
    ''' Yelp tone. exclusiveYelp is shared with Unitrol Yelp, and a successful add disables
    ''' cbYelpCoastDown.
    ''' </summary>
    Private Sub cbYelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbYelp.Click

        Dim vThis As Boolean
        vThis = cbYelp.CheckState = CheckState.Checked
        If vThis = True Then
            exclusiveYelp = False
            SearchSet = True
            findString = "Yelp"
            SearchTree()
            CheckBoxEnable("Siren")
            SirenState()
        Else
            ' Set True before the add and still True if overLoadBTN rejects it.
            exclusiveYelp = True

            treePos = CBSiren
            treeChildData = "Yelp"
            FunctArrayIndex(treePos, treeChildData, "")
            vThis = overLoadBTN
            If Not vThis = True Then
                cbYelp.CheckState = CheckState.Checked
                CheckBoxEnable("Yelp")
                cbYelpCoastDown.Enabled = False
                Exit Sub
            Else
                Exit Sub
            End If
        End If
        cbYelp.CheckState = CheckState.Unchecked
    End Sub
    ''' <summary>
    ''' Unitrol Air Horn shares exclusiveAirHorn with the Air Horn handler and disables no
    ''' coast-down box.
    ''' </summary>
    Private Sub cbUnitrolAirHorn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbUnitrolAirHorn.Click

        Dim vThis As Boolean
        vThis = cbUnitrolAirHorn.CheckState = CheckState.Checked
        If vThis = True Then
            exclusiveAirHorn = False

            SearchSet = True
            findString = "Unitrol Air Horn"
            SearchTree()
            CheckBoxEnable("Siren")
            SirenState()
        Else
            ' The flag is raised before FunctArrayIndex, whatever the overload outcome.
            exclusiveAirHorn = True

            treePos = CBSiren
            treeChildData = "Unitrol Air Horn"
            FunctArrayIndex(treePos, treeChildData, "")
            vThis = overLoadBTN
            If Not vThis = True Then
                cbUnitrolAirHorn.CheckState = CheckState.Checked
                CheckBoxEnable("Unitrol Air Horn")
                Exit Sub
            Else
                Exit Sub
            End If
        End If
        cbUnitrolAirHorn.CheckState = CheckState.Unchecked
    End Sub
    ''' <summary>
    ''' Unitrol Yelp writes exclusiveYelp like Yelp and disables the same Yelp coast-down box on
    ''' success.
    ''' </summary>
    Private Sub cbUnitrolYelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbUnitrolYelp.Click

        Dim vThis As Boolean
        vThis = cbUnitrolYelp.CheckState = CheckState.Checked
        If vThis = True Then
            exclusiveYelp = False
            SearchSet = True
            findString = "Unitrol Yelp"
            SearchTree()
            CheckBoxEnable("Siren")
            SirenState()
        Else
            exclusiveYelp = True

            treePos = CBSiren
            treeChildData = "Unitrol Yelp"
            FunctArrayIndex(treePos, treeChildData, "")
            vThis = overLoadBTN
            If Not vThis = True Then
                cbUnitrolYelp.CheckState = CheckState.Checked
                CheckBoxEnable("Unitrol Yelp")
                cbYelpCoastDown.Enabled = False
                Exit Sub
            Else
                Exit Sub
            End If
        End If
        cbUnitrolYelp.CheckState = CheckState.Unchecked
    End Sub
    ''' <summary>
    ''' Priority uses two consecutive tests instead of If and Else. A box read as Checked runs the
    ''' lookup, fails the second test and is unchecked in its Else. A box read as Unchecked skips
    ''' the first block and goes to the add.
    ''' </summary>
    Private Sub cbPriority_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbPriority.Click

        Dim vThis As Boolean
        vThis = cbPriority.CheckState = CheckState.Checked
        If vThis = True Then
            exclusivePriority = False
            SearchSet = True
            findString = "Priority"
            SearchTree()
            CheckBoxEnable("Siren")
            SirenState()
        End If
        ' The state is read again after the first block, so if anything called there changed the
        ' box, the second test sees the new state.
        vThis = cbPriority.CheckState = CheckState.Unchecked
        If vThis = True Then
            exclusivePriority = True

            treePos = CBSiren
            treeChildData = "Priority"
            FunctArrayIndex(treePos, treeChildData, "")
            vThis = overLoadBTN
            ' On success the box is set Checked and the handler simply ends. Only the overload
            ' case uses Exit Sub.
            If Not vThis = True Then
                cbPriority.CheckState = CheckState.Checked
                CheckBoxEnable("Priority")
            Else
                Exit Sub
            End If
        Else
            ' End of the path for a box read as Checked, leaving it Unchecked as in the If and
            ' Else handlers.
            cbPriority.CheckState = CheckState.Unchecked
        End If
    End Sub
    ''' <summary>
    ''' Manual tone, with the same two-test shape as Priority. It shares exclusiveMan with Manual
    ''' Coast Down.
    ''' </summary>
    Private Sub cbManual_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbManual.Click

        Dim vThis As Boolean
        vThis = cbManual.CheckState = CheckState.Checked
        If vThis = True Then
            exclusiveMan = False
            SearchSet = True
            findString = "Manual"
            SearchTree()
            CheckBoxEnable("Siren")
            SirenState()
        End If
        ' A fresh read of the state, so the lookup path above and the add path here do not both
        ' run for a box that stays Checked.
        vThis = cbManual.CheckState = CheckState.Unchecked
        If vThis = True Then
            exclusiveMan = True
            treePos = CBSiren
            treeChildData = "Manual"
            FunctArrayIndex(treePos, treeChildData, "")
            vThis = overLoadBTN
            If Not vThis = True Then
                cbManual.CheckState = CheckState.Checked
                CheckBoxEnable("Manual")
            Else
                Exit Sub
            End If
        Else
            ' A box read as Checked at the click ends here, Unchecked.
            cbManual.CheckState = CheckState.Unchecked
        End If
    End Sub
    ''' <summary>
    ''' Unitrol Intersection is one of four exclusive horn-ring modes, with Sweep, Hands Free and
    ''' TAP II Horn Ring. Unlike the siren tones, it reads the state after the click directly.
    ''' </summary>
    Private Sub cbUnitrolIntersection_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbUnitrolIntersection.Click

        ' The timer list is rebuilt on every click, ticked or not, with seven choices from 2 to 14
        ' seconds in steps of 2. The Sweep handler refills it with 1 to 7 seconds.
        cmbUnitrolTimer.Items.Clear()
        cmbUnitrolTimer.Items.Add("2   Seconds")
        cmbUnitrolTimer.Items.Add("4   Seconds")
        cmbUnitrolTimer.Items.Add("6   Seconds")
        cmbUnitrolTimer.Items.Add("8   Seconds")
        cmbUnitrolTimer.Items.Add("10 Seconds")
        cmbUnitrolTimer.Items.Add("12 Seconds")
        cmbUnitrolTimer.Items.Add("14 Seconds")
        cmbUnitrolTimer.Enabled = True
        cmbUnitrolTimer.Visible = True
        Dim vThis As Boolean
        ' On an untick, the label is looked up and allData(25).Reserve1 is set to 255. Sweep and
        ' Hands Free write the same value, and TAP II does not.
        vThis = Not cbUnitrolIntersection.Checked
        If vThis = True Then
            SearchSet = True
            findString = "Unitrol Intersection"
            SearchTree()
            allData(25).Reserve1 = 255

        End If
        vThis = cbUnitrolIntersection.Checked
        If vThis = True Then
            ' On a tick, each of the other three modes is cleared and its label is handed to
            ' SearchTree before this mode is added, so at most one of the four boxes stays
            ' checked.
            cbTapII.Checked = False
            SearchSet = True
            findString = "TAP II Horn Ring"
            SearchTree()

            cbHandsFree.Checked = False
            SearchSet = True
            findString = "Hands Free"
            SearchTree()

            cbUnitrolSweep.Checked = False
            SearchSet = True
            findString = "Unitrol Sweep"
            SearchTree()

            treePos = CBSiren
            treeChildData = "Unitrol Intersection"
            FunctArrayIndex(treePos, treeChildData, "")
            ' The combo box is focused and set to its first item before the overload check. Index
            ' 0 of the list built above is "2   Seconds", and it stays selected even if the add is
            ' rejected.
            cmbUnitrolTimer.Select()
            cmbUnitrolTimer.SelectedIndex = 0
            vThis = overLoadBTN
            ' An overload unticks this box while the three partners remain cleared, so no mode is
            ' left checked.
            If vThis = True Then
                cbUnitrolIntersection.Checked = False
            Else
                cbUnitrolIntersection.Checked = True
            End If
        Else
            ' An unticked box is set unchecked again explicitly after the lookup.
            cbUnitrolIntersection.Checked = False
        End If

    End Sub
    ''' <summary>
    ''' Unitrol Sweep uses the same steps as Intersection, but its timer list runs from 1 to 7
    ''' seconds in steps of 1.
    ''' </summary>
    Private Sub cbUnitrolSweep_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbUnitrolSweep.Click

        cmbUnitrolTimer.Items.Clear()
        cmbUnitrolTimer.Items.Add("1   Second")
        cmbUnitrolTimer.Items.Add("2   Seconds")
        cmbUnitrolTimer.Items.Add("3   Seconds")
        cmbUnitrolTimer.Items.Add("4   Seconds")
        cmbUnitrolTimer.Items.Add("5   Seconds")
        cmbUnitrolTimer.Items.Add("6   Seconds")
        cmbUnitrolTimer.Items.Add("7   Seconds")
        cmbUnitrolTimer.Enabled = True
        cmbUnitrolTimer.Visible = True
        Dim vThis As Boolean
        vThis = Not cbUnitrolSweep.Checked
        If vThis = True Then
            SearchSet = True
            findString = "Unitrol Sweep"
            SearchTree()
            ' The same Reserve1 value is written here as on an Intersection untick.
            allData(25).Reserve1 = 255

        End If
        vThis = cbUnitrolSweep.Checked
        If vThis = True Then
            cbTapII.Checked = False
            SearchSet = True
            findString = "TAP II Horn Ring"
            SearchTree()

            cbHandsFree.Checked = False
            SearchSet = True
            findString = "Hands Free"
            SearchTree()

            ' Intersection is cleared and looked up here, just as Intersection clears Sweep.
            cbUnitrolIntersection.Checked = False
            SearchSet = True
            findString = "Unitrol Intersection"
            SearchTree()

            treePos = CBSiren
            treeChildData = "Unitrol Sweep"
            FunctArrayIndex(treePos, treeChildData, "")
            cmbUnitrolTimer.Select()
            ' After the refill above, index 0 is "1   Second", so a new Sweep selection starts at
            ' one second.
            cmbUnitrolTimer.SelectedIndex = 0
            vThis = overLoadBTN
            If vThis = True Then
                cbUnitrolSweep.Checked = False
            Else
                cbUnitrolSweep.Checked = True
            End If
        Else
            cbUnitrolSweep.Checked = False
        End If

    End Sub
    ''' <summary>
    ''' Hands Free needs no timer, so the combo box is only hidden. It is not cleared or disabled
    ''' and keeps the last list built by Intersection or Sweep.
    ''' </summary>
    Private Sub cbHandsFree_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbHandsFree.Click

        cmbUnitrolTimer.Visible = False
        Dim vThis As Boolean
        vThis = Not cbHandsFree.Checked
        If vThis = True Then
            SearchSet = True
            findString = "Hands Free"
            SearchTree()
            ' Like the two Unitrol modes, an untick writes 255 to allData(25).Reserve1.
            allData(25).Reserve1 = 255

        End If
        vThis = cbHandsFree.Checked
        If vThis = True Then
            ' All three partner modes are cleared and looked up before "Hands Free" is added under
            ' CBSiren.
            cbTapII.Checked = False
            SearchSet = True
            findString = "TAP II Horn Ring"
            SearchTree()

            cbUnitrolSweep.Checked = False
            SearchSet = True
            findString = "Unitrol Sweep"
            SearchTree()

            cbUnitrolIntersection.Checked = False
            SearchSet = True
            findString = "Unitrol Intersection"
            SearchTree()

            treePos = CBSiren
            treeChildData = "Hands Free"
            FunctArrayIndex(treePos, treeChildData, "")
            vThis = overLoadBTN
            ' On overload Hands Free is unticked after its partners were already cleared, so none
            ' of the four remains checked.
            If vThis = True Then
                cbHandsFree.Checked = False
            Else
                cbHandsFree.Checked = True
            End If
        Else
            cbHandsFree.Checked = False
        End If

    End Sub
    ''' <summary>
    ''' TAP II Horn Ring also hides the timer. Its untick path looks up the label but, unlike the
    ''' other three modes, leaves allData(25).Reserve1 unchanged.
    ''' </summary>
    Private Sub cbTapII_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbTapII.Click

        cmbUnitrolTimer.Visible = False
        Dim vThis As Boolean
        vThis = Not cbTapII.Checked
        If vThis = True Then
            SearchSet = True
            findString = "TAP II Horn Ring"
            SearchTree()
        End If
        vThis = cbTapII.Checked
        If vThis = True Then
            ' Hands Free, Unitrol Sweep and Unitrol Intersection are each cleared and looked up
            ' before TAP II is added.
            cbHandsFree.Checked = False
            SearchSet = True
            findString = "Hands Free"
            SearchTree()

            cbUnitrolSweep.Checked = False
            SearchSet = True
            findString = "Unitrol Sweep"
            SearchTree()

            cbUnitrolIntersection.Checked = False
            SearchSet = True
            findString = "Unitrol Intersection"
            SearchTree()

            treePos = CBSiren
            treeChildData = "TAP II Horn Ring"
            FunctArrayIndex(treePos, treeChildData, "")
            vThis = overLoadBTN
            ' An overload unticks TAP II and leaves every horn-ring mode unchecked.
            If vThis = True Then
                cbTapII.Checked = False
            Else
                cbTapII.Checked = True
            End If
        Else
            cbTapII.Checked = False
        End If

    End Sub
    ''' <summary>
    ''' Air Horn uses the two-test shape of Priority and Manual and shares exclusiveAirHorn with
    ''' Unitrol Air Horn.
    ''' </summary>
    Private Sub cbAirHorn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbAirHorn.Click

        Dim vThis As Boolean
        vThis = cbAirHorn.CheckState = CheckState.Checked
        If vThis = True Then
            exclusiveAirHorn = False
            SearchSet = True
            findString = "Air Horn"
            SearchTree()
            CheckBoxEnable("Siren")
            SirenState()
        End If
        vThis = cbAirHorn.CheckState = CheckState.Unchecked
        If vThis = True Then
            ' The flag is set True before the add and is not reset when overLoadBTN rejects it.
            exclusiveAirHorn = True
            treePos = CBSiren
            treeChildData = "Air Horn"
            FunctArrayIndex(treePos, treeChildData, "")
            vThis = overLoadBTN
            ' On success the box is set Checked and CheckBoxEnable gets "Air Horn". On overload
            ' the handler exits with the box not checked.
            If Not vThis = True Then
                cbAirHorn.CheckState = CheckState.Checked
                CheckBoxEnable("Air Horn")
            Else
                Exit Sub
            End If
        Else
            ' A box read as Checked at the click has been looked up above and ends Unchecked here.
            cbAirHorn.CheckState = CheckState.Unchecked
        End If
    End Sub

End Class
