' Keeps the BtnCfgView configuration tree in step with the form's relay, external-relay flash and
' lightbar controls, and handles closing, exiting and minimizing the form. Most checkbox handlers
' follow one pattern. In one check state they set SearchSet and findString and call SearchTree. In
' the other they set treePos and treeChildData, call FunctArrayIndex, and keep the new check state
' only when overLoadBTN is not True. The handlers share form-level fields such as treePos,
' treeChildData, findString, SearchSet and RelayPos instead of passing arguments, so each must
' assign them right before the call that follows. ExtRelayTree and cbExtAltFlashing_Click both
' edit the grandchildren under the first child of one root node and rely on each other's index
' layout, while the close button and the Exit menu items run the same save-before-close sequence.
Imports System.Timers
Imports TimersTimer = System.Timers.Timer
Imports system.convert
Imports System.Threading

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    'Relays
    Private Sub cbSSP2000LBHLRelay_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbSSP2000LBHLRelay.MouseClick

        ' These lines run on every click, whatever item is selected. The relay function group is
        ' enabled and the active, phase, off-state and gpRelay groups are disabled before any
        ' test, so these groups change even when neither branch below applies.
        gbSSP2000RelayFunct.Enabled = True
        gbSSP2000ActiveHiLo.Enabled = False
        gbSSP2000PhaseAB.Enabled = False
        gbSSP2000OffState.Enabled = False
        gpRelay.Enabled = False

        ' And does not short-circuit, so GetItemCheckState(0) is evaluated even when another item
        ' is selected, and the list must hold at least one item. This branch handles a click on
        ' the entry while its first item is already checked, and asks whether to edit it.
        If cbSSP2000LBHLRelay.SelectedItem = "Relay 10 Active Hi/Lo" And cbSSP2000LBHLRelay.GetItemCheckState(0) = CheckState.Checked Then
            Dim Msg1 As Object = "Want To Edit Relay Function"
            Dim Style As Object = MsgBoxStyle.YesNo
            Dim Title As Object
            Dim Response As MsgBoxResult
            Title = "Edit Relay Function"
            Response = MsgBox(Msg1, Style, Title)
            If Response = MsgBoxResult.Yes Then
                ' On Yes, all relay radio buttons are cleared and the code looks for a child of
                ' the CBRelay root whose text equals the selected item. A match ends the handler.
                ' With no match, control falls out of this block into the add branch at the next
                ' If, since the selection has not changed.
                RelayClear()
                Dim relayRoot As Object
                relayRoot = BtnCfgView.Nodes.Item(CBRelay)
                ' relayRoot is typed Object, so Nodes and Count are resolved at run time, and a
                ' root with no children ends the handler before the search starts.
                Dim RelayCount As Object = relayRoot.Nodes.Count

                Dim testnode As TreeNode

                If relayRoot.Nodes.Count < 1 Then Exit Sub

                For iCount As Integer = 0 To RelayCount - 1 'find the relay number

                    If RelayCount = 0 Then
                        Exit Sub
                    End If
                    If BtnCfgView.Nodes.Item(CBRelay).Nodes.Item(iCount) Is Nothing = False Then
                        testnode = BtnCfgView.Nodes.Item(CBRelay).Nodes.Item(iCount)

                        If testnode.Text = cbSSP2000LBHLRelay.SelectedItem Then
                            ' RelayPos is one-based: a match at child index 2 sets RelayPos to 3.
                            ' Only the first matching child is used, because the handler exits
                            ' right after it.
                            RelayPos = iCount + 1
                            cbSSP2000LBHLRelay.SetItemCheckState(0, CheckState.Checked)
                            RelayErrorProvider.SetError(gbSSP2000RelayFunct, "Input required")
                            Exit Sub
                        End If
                    End If
                Next

            Else
                ' On No, the radio buttons are cleared, RelayPos is stepped back by one and
                ' SearchTree runs for this entry's text, then the handler returns without reaching
                ' the add branch. The SearchSet, findString, SearchTree sequence recurs in every
                ' handler below, so any change to how the search is fed must be made at each call
                ' site.
                RelayClear()
                RelayPos = RelayPos - 1
                SearchSet = True
                findString = "Relay 10 Active Hi/Lo"
                SearchTree()
                Exit Sub
            End If
        End If

        ' The add branch is reached on a first selection, or after a Yes answer that found no
        ' matching child. All four function flags are reset before the entry text is passed to
        ' FunctArrayIndex under the CBRelay root.
        If cbSSP2000LBHLRelay.SelectedItem = "Relay 10 Active Hi/Lo" Then

            relayFlag = False
            phaseFlag = False
            activeFlag = False
            offStateFlag = False

            RelayClear()

            treePos = CBRelay
            treeChildData = "Relay 10 Active Hi/Lo"
            FunctArrayIndex(treePos, treeChildData, "")
            ' RelayPos is read after FunctArrayIndex returns, so it takes the child count at that
            ' moment. With three children under CBRelay it becomes 3, the same one-based position
            ' the search loop above gives the last child.
            RelayPos = BtnCfgView.Nodes.Item(CBRelay).Nodes.Count

            ' While this entry is being edited, the other two relay list boxes and this one are
            ' disabled, and LBHLRelayFlag marks the edit as open.
            LBHRelayFlag = False
            cbSSP2000LBHRelay.Enabled = False
            cbSSP2000LBH2Relay.Enabled = False

            RelayHiLowEnable = False
            cbSSP2000LBHLRelay.Enabled = False
            LBHLRelayFlag = True

            ' overLoadBTN is tested only after FunctArrayIndex has run. When it is True, the list
            ' box and flag steps just above are undone and item 0 is unchecked, but the panels
            ' below are still disabled and the error is still set.
            If overLoadBTN = True Then

                cbSSP2000LBHRelay.Enabled = True
                cbSSP2000LBH2Relay.Enabled = True
                cbSSP2000LBHLRelay.Enabled = True
                LBHLRelayFlag = False
                cbSSP2000LBHLRelay.SetItemCheckState(0, CheckState.Unchecked)

            End If

            plMain.Enabled = False
            plVRButton.Enabled = False
            RelayErrorProvider.SetError(gbSSP2000RelayFunct, "Input required")
        Else

        End If

    End Sub

    ''' <summary>
    ''' Replaces every grandchild under the first child of root ExtRelay with the single text
    ''' ExtRelayStr. It removes the first grandchild and calls itself until that child is empty,
    ''' then adds the text. With two grandchildren the call depth is three, and the tree ends with
    ''' one grandchild at index 0. The root must have a first child, or Nodes(0) throws.
    ''' </summary>
    Private Sub ExtRelayTree(ByVal ExtRelay As Integer, _
                    ByVal ExtRelayStr As String)
        Dim firstChild As TreeNode
        Dim grandchild As TreeNode
        firstChild = BtnCfgView.Nodes(ExtRelay).Nodes(0)
        If firstChild.Nodes.Count < 1 Then
            BtnCfgView.Nodes(ExtRelay).Nodes(0).Nodes.Add(ExtRelayStr)
            BtnCfgView.ExpandAll()
            ' Alternate flashing is offered only once the list is down to the one new entry, and
            ' every removal step below disables it again.
            cbExtAltFlashing.Enabled = True
            cbExtAltFlashing.CheckState = CheckState.Unchecked
        Else
            If BtnCfgView.Nodes(ExtRelay).Nodes(0).Nodes(0) Is Nothing = False Then
                grandchild = BtnCfgView.Nodes(ExtRelay).Nodes(0).Nodes(0)
                BtnCfgView.Nodes(ExtRelay).Nodes(0).Nodes.Remove(grandchild)
                cbExtAltFlashing.Enabled = False
                ExtRelayTree(ExtRelay, ExtRelayStr)
            End If
            BtnCfgView.ExpandAll()
        End If
    End Sub

    ''' <summary>
    ''' The two If blocks are independent. A Checked state runs the first block and then the Else at
    ''' the end, which sets the box Unchecked; an Unchecked state runs only the second block. An
    ''' Indeterminate state skips both blocks and ends Unchecked.
    ''' </summary>
    Private Sub cbExtActivateFlash_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbExtActivateFlash.Click
        Dim iCount As Integer
        If cbExtActivateFlash.CheckState = CheckState.Checked Then
            ' Searches for "Activate 2_Channel" and then "Synchronize Relay". findString is
            ' overwritten between the two calls while SearchSet stays True.
            SearchSet = True
            findString = "Activate 2_Channel"
            SearchTree()

            findString = "Synchronize Relay"
            SearchTree()

            gbExtRelayFunct.Enabled = False
            cbExtAltFlashing.Enabled = False
            ' Every flash pattern and rate radio button in the external relay group is cleared, so
            ' no pattern stays selected once the group is disabled.
            cbExtAltFlashing.CheckState = CheckState.Unchecked
            rbExtFedPulse.Checked = False
            rbExt75fpm.Checked = False
            rbExtQuadFlash.Checked = False
            rbExt90fpm.Checked = False
            rbExtDblFlash.Checked = False
            rbExt120fpm.Checked = False
            rbExtActionFlash.Checked = False
            rbExt200fpm.Checked = False
            rbExtVariFlash.Checked = False
            rbExt300fpm.Checked = False
            rbExtSteadyPulse.Checked = False
            rbExtRandomFlash.Checked = False
            rbExtASRFlash.Checked = False

            cbExtRelay1.Enabled = True
            cbExtRelay2.Enabled = True
            cbExtRelay3.Enabled = True
            cbExtRelay4.Enabled = True
        End If

        If cbExtActivateFlash.CheckState = CheckState.Unchecked Then
            ' Setting CheckState in code does not raise Click, so the four relay handlers below do
            ' not run here. The loop does their searches instead, building "Relay 1" through
            ' "Relay 4" from iCount.
            cbExtRelay1.CheckState = CheckState.Unchecked
            cbExtRelay2.CheckState = CheckState.Unchecked
            cbExtRelay3.CheckState = CheckState.Unchecked
            cbExtRelay4.CheckState = CheckState.Unchecked
            SearchSet = True
            For iCount = 1 To 4
                findString = "Relay " & iCount
                SearchTree()
            Next

            treePos = CBExternal_Relay
            treeChildData = "Activate 2_Channel"
            FunctArrayIndex(treePos, treeChildData, "")
            ' When overLoadBTN is True after FunctArrayIndex, the handler returns with the box
            ' still Unchecked and leaves the function group and relay boxes enabled or disabled as
            ' they were.
            If overLoadBTN = True Then
                Exit Sub
            End If

            cbExtActivateFlash.CheckState = CheckState.Checked
            gbExtRelayFunct.Enabled = True
            cbExtRelay1.Enabled = False
            cbExtRelay2.Enabled = False
            cbExtRelay3.Enabled = False
            cbExtRelay4.Enabled = False
        Else
            cbExtActivateFlash.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Works like cbExtActivateFlash_Click. A Checked state searches for "Relay 1" and ends
    ''' Unchecked. An Unchecked state passes "Relay 1" to FunctArrayIndex under CBExternal_Relay and
    ''' becomes Checked unless overLoadBTN is True. The three handlers below differ only in the
    ''' relay number.
    ''' </summary>
    Private Sub cbExtRelay1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbExtRelay1.Click

        If cbExtRelay1.CheckState = CheckState.Checked Then
            SearchSet = True
            findString = "Relay 1"
            SearchTree()
        End If

        If (cbExtRelay1.CheckState = CheckState.Unchecked) Then
            treePos = CBExternal_Relay
            treeChildData = "Relay 1"
            FunctArrayIndex(treePos, treeChildData, "")
            If overLoadBTN = True Then
                Exit Sub
            End If
            cbExtRelay1.CheckState = CheckState.Checked
        Else
            cbExtRelay1.CheckState = CheckState.Unchecked
        End If

    End Sub

    ''' <summary>
    ''' Same steps as cbExtRelay1_Click, with "Relay 2".
    ''' </summary>
    Private Sub cbExtRelay2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbExtRelay2.Click

        If cbExtRelay2.CheckState = CheckState.Checked Then
            SearchSet = True
            findString = "Relay 2"
            SearchTree()
        End If

        If cbExtRelay2.CheckState = CheckState.Unchecked Then
            treePos = CBExternal_Relay
            treeChildData = "Relay 2"
            FunctArrayIndex(treePos, treeChildData, "")
            If overLoadBTN = True Then
                Exit Sub
            End If
            cbExtRelay2.CheckState = CheckState.Checked
        Else
            cbExtRelay2.CheckState = CheckState.Unchecked
        End If

    End Sub

    ''' <summary>
    ''' Same steps as cbExtRelay1_Click, with "Relay 3".
    ''' </summary>
    Private Sub cbExtRelay3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbExtRelay3.Click

        If cbExtRelay3.CheckState = CheckState.Checked Then
            SearchSet = True
            findString = "Relay 3"
            SearchTree()
        End If

        If cbExtRelay3.CheckState = CheckState.Unchecked Then
            treePos = CBExternal_Relay
            treeChildData = "Relay 3"
            FunctArrayIndex(treePos, treeChildData, "")
            If overLoadBTN = True Then
                Exit Sub
            End If
            cbExtRelay3.CheckState = CheckState.Checked
        Else
            cbExtRelay3.CheckState = CheckState.Unchecked
        End If

    End Sub

    ''' <summary>
    ''' Same steps as cbExtRelay1_Click, with "Relay 4".
    ''' </summary>
    Private Sub cbExtRelay4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbExtRelay4.Click

        If cbExtRelay4.CheckState = CheckState.Checked Then
            SearchSet = True
            findString = "Relay 4"
            SearchTree()
        End If

        If cbExtRelay4.CheckState = CheckState.Unchecked Then
            treePos = CBExternal_Relay
            treeChildData = "Relay 4"
            FunctArrayIndex(treePos, treeChildData, "")
            If overLoadBTN = True Then
                Exit Sub
            End If
            cbExtRelay4.CheckState = CheckState.Checked
        Else
            cbExtRelay4.CheckState = CheckState.Unchecked
        End If

    End Sub

    ''' <summary>
    ''' Works on the grandchildren that ExtRelayTree leaves under the first child of
    ''' CBExternal_Relay. After ExtRelayTree runs, its single entry sits at index 0, so the
    ''' "Alternate Relay" added here lands at index 1, which is the index the Checked branch
    ''' removes. With fewer than two grandchildren, Nodes(1) throws.
    ''' </summary>
    Private Sub cbExtAltFlashing_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbExtAltFlashing.Click
        Dim nodeIdx As Object
        If cbExtAltFlashing.CheckState = CheckState.Checked Then
            nodeIdx = CBExternal_Relay
            Dim testnode As TreeNode
            testnode = BtnCfgView.Nodes.Item(nodeIdx).Nodes(0).Nodes(1)
            BtnCfgView.Nodes.Item(nodeIdx).Nodes(0).Nodes.Remove(testnode)
        End If

        If (cbExtAltFlashing.CheckState = CheckState.Unchecked) Then

            nodeIdx = CBExternal_Relay
            BtnCfgView.Nodes.Item(nodeIdx).Nodes(0).Nodes.Add("Alternate Relay")
            cbExtAltFlashing.CheckState = CheckState.Checked
            ' relayPIDFlag is set to 2 only when the alternate entry is added; the removal branch
            ' leaves it unchanged.
            relayPIDFlag = 2
        Else
            cbExtAltFlashing.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Asks to save only when configChange is True. A No answer, or an unchanged configuration,
    ''' goes straight to Me.Close. The Default.ssc path in the start-up folder and an empty file
    ''' name are both kept out of the plain Save call on the first If.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Dim Msg As Object
        Dim Style As Object
        Dim Title As Object
        Dim Response As Object
        Dim myDocuments As String

        If configChange = True Then
            Msg = "Do you want to save changes to configuration?"
            Style = MsgBoxStyle.YesNo
            Title = "Convergence Configuration Software"
            'Interact the user by the Message Box
            Response = MsgBox(Msg, Style, Title)
            If Response = MsgBoxResult.Yes Then
                myDocuments = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                ' Any other file is saved as Save saves it.
                If fileName <> Application.StartupPath & "\Default.ssc" And fileName <> "" Then SaveToolStripMenuItem_Click(sender, e)
                ' A Default.ssc path in the start-up folder gets a warning and then a Save dialog,
                ' whose chosen name is written with saveData and XMLControl.XMLWrite. A Critical
                ' message box shows only an OK button, so the dialog always follows the warning.
                If fileName = Application.StartupPath & "\Default.ssc" Then
                    Msg = "Trying to overwrite protected default configuration"
                    Style = MsgBoxStyle.Critical
                    Title = "Overwriting The Default Configuration"
                    Response = MsgBox(Msg, Style, Title)
                    If Response = MsgBoxResult.Ok Then
                        SaveFileDialog1.InitialDirectory = myDocuments
                        SaveFileDialog1.Filter = "SSC files (*.ssc)|*.ssc"
                        SaveFileDialog1.FileName = ""
                        SaveFileDialog1.ShowDialog()

                        ' A cancelled dialog leaves the cleared name empty and returns without
                        ' closing the window.
                        If SaveFileDialog1.FileName = "" Then Exit Sub
                        fileName = SaveFileDialog1.FileName
                        saveData()
                        XMLControl.XMLWrite()
                    End If
                End If
                ' Handles the cases the steps above did not save: a fileName that was empty from
                ' the start, where neither earlier branch runs, and a default path still
                ' unchanged. Both go to the Save menu handler.
                If fileName = Application.StartupPath & "\Default.ssc" Or fileName = "" Then
                    SaveToolStripMenuItem_Click(sender, e)
                End If
            End If
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Maps the list index to LightBarType and to which of twelve function check boxes are visible.
    ''' Every case sets all twelve, so nothing from the previous selection stays shown. An index of
    ''' -1 or above 7 matches no case: the group is enabled and the error cleared, but LightBarType
    ''' and visibility keep their old values.
    ''' </summary>
    Private Sub cmbLBControl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLBControl.SelectedIndexChanged

        Dim nLights As Integer
        gbAuxLBFunct.Enabled = True
        lbErrorProvider.Clear()
        lblLightBar.ForeColor = Color.Black
        lblLightBar.Text = "Selected Lightbar"

        ' Index 0 hides every box, disables the group and sets an error, and it is the only case
        ' that skips FixPatternRange. Legend and Legend LPX show only the cruise light. Integrity
        ' and Valor show the same nine boxes. Only Vision shows the jog boxes, and only Navigator
        ' shows the rear scene.
        Select Case (cmbLBControl.SelectedIndex)
            Case 0
                LightBarType = "None"
                Me.cbSceneR.Visible = False
                Me.cbSceneL.Visible = False
                Me.cbSceneLight.Visible = False
                Me.cbJogLeft.Visible = False
                Me.cbJogRight.Visible = False
                Me.cbDSCutoff.Visible = False
                Me.cbPSCutoff.Visible = False
                Me.cbCruiseLight.Visible = False
                Me.cbCruiseLightII.Visible = False
                Me.cbWorkLight.Visible = False
                Me.cbAutoDim.Visible = False
                Me.cbRearScene.Visible = False
                gbAuxLBFunct.Enabled = False
                lbErrorProvider.SetError(Me.cmbLBControl, "Select lightbar")

            Case 1
                LightBarType = "Arjent"
                Me.cbSceneR.Visible = False
                Me.cbSceneL.Visible = False
                Me.cbSceneLight.Visible = False
                Me.cbJogLeft.Visible = False
                Me.cbJogRight.Visible = False
                Me.cbDSCutoff.Visible = False
                Me.cbPSCutoff.Visible = False
                Me.cbCruiseLight.Visible = False
                Me.cbCruiseLightII.Visible = False
                Me.cbWorkLight.Visible = False
                Me.cbAutoDim.Visible = False
                Me.cbRearScene.Visible = False
                FixPatternRange()

            Case 2
                LightBarType = "Legend"
                Me.cbSceneR.Visible = False
                Me.cbSceneL.Visible = False
                Me.cbSceneLight.Visible = False
                Me.cbJogLeft.Visible = False
                Me.cbJogRight.Visible = False
                Me.cbDSCutoff.Visible = False
                Me.cbPSCutoff.Visible = False
                Me.cbCruiseLight.Visible = True
                Me.cbCruiseLightII.Visible = False
                Me.cbWorkLight.Visible = False
                Me.cbAutoDim.Visible = False
                Me.cbRearScene.Visible = False
                FixPatternRange()

            Case 3
                LightBarType = "Legend LPX"
                Me.cbSceneR.Visible = False
                Me.cbSceneL.Visible = False
                Me.cbSceneLight.Visible = False
                Me.cbJogLeft.Visible = False
                Me.cbJogRight.Visible = False
                Me.cbDSCutoff.Visible = False
                Me.cbPSCutoff.Visible = False
                Me.cbCruiseLight.Visible = True
                Me.cbCruiseLightII.Visible = False
                Me.cbWorkLight.Visible = False
                Me.cbAutoDim.Visible = False
                Me.cbRearScene.Visible = False
                FixPatternRange()

            Case 4
                LightBarType = "Integrity"
                Me.cbSceneR.Visible = True
                Me.cbSceneL.Visible = True
                Me.cbSceneLight.Visible = True
                Me.cbJogLeft.Visible = False
                Me.cbJogRight.Visible = False
                Me.cbDSCutoff.Visible = True
                Me.cbPSCutoff.Visible = True
                Me.cbCruiseLight.Visible = True
                Me.cbCruiseLightII.Visible = True
                Me.cbWorkLight.Visible = True
                Me.cbAutoDim.Visible = True
                Me.cbRearScene.Visible = False
                FixPatternRange()

            Case 5
                LightBarType = "Valor"
                Me.cbSceneR.Visible = True
                Me.cbSceneL.Visible = True
                Me.cbSceneLight.Visible = True
                Me.cbJogLeft.Visible = False
                Me.cbJogRight.Visible = False
                Me.cbDSCutoff.Visible = True
                Me.cbPSCutoff.Visible = True
                Me.cbCruiseLight.Visible = True
                Me.cbCruiseLightII.Visible = True
                Me.cbWorkLight.Visible = True
                Me.cbAutoDim.Visible = True
                Me.cbRearScene.Visible = False
                FixPatternRange()

            Case 6
                LightBarType = "Vision"
                Me.cbSceneR.Visible = True
                Me.cbSceneL.Visible = True
                Me.cbSceneLight.Visible = True
                Me.cbJogLeft.Visible = True
                Me.cbJogRight.Visible = True
                Me.cbDSCutoff.Visible = False
                Me.cbPSCutoff.Visible = False
                ' Hide sets Visible to False, so this case behaves like the others.
                Me.cbCruiseLight.Hide()
                Me.cbCruiseLightII.Hide()
                Me.cbWorkLight.Visible = True
                Me.cbAutoDim.Visible = False
                Me.cbRearScene.Visible = False
                FixPatternRange()

            Case 7
                LightBarType = "Navigator"
                Me.cbSceneR.Visible = True
                Me.cbSceneL.Visible = True
                Me.cbSceneLight.Visible = True
                Me.cbJogLeft.Visible = False
                Me.cbJogRight.Visible = False
                Me.cbDSCutoff.Visible = True
                Me.cbPSCutoff.Visible = True
                Me.cbCruiseLight.Visible = True
                Me.cbCruiseLightII.Visible = True
                Me.cbWorkLight.Visible = True
                Me.cbAutoDim.Visible = True
                Me.cbRearScene.Visible = True
                FixPatternRange()

        End Select

    End Sub

    ''' <summary>
    ''' Moves the two buttons to fixed spots, both 20 by 18 pixels and 12 pixels from the top.
    ''' Minimize spans x 974 to 994, leaving a 6-pixel gap before the close button at x 1000.
    ''' </summary>
    Private Sub cmdMinimize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMinimize.Click

        Me.WindowState = FormWindowState.Minimized
        MinimizeFlag = True
        cmdClose.Location = New Point(1000, 12)
        cmdClose.Size = New Size(20, 18)
        cmdMinimize.Location = New Point(974, 12)
        cmdMinimize.Size = New Size(20, 18)

    End Sub


    ''' <summary>
    ''' Handles both ExitToolStripMenuItem and ToolStripMenuItem8 and repeats the save-before-close
    ''' steps of cmdClose_Click line for line, so a change to either sequence must be made in both.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click, ToolStripMenuItem8.Click

        Dim Msg As Object
        Dim Style As Object
        Dim Title As Object
        Dim Response As Object
        Dim myDocuments As String

        If configChange = True Then
            Msg = "Do you want to save changes to configuration?"
            Style = MsgBoxStyle.YesNo
            Title = "Convergence Configuration Software"
            'Interact the user by the Message Box
            Response = MsgBox(Msg, Style, Title)
            If Response = MsgBoxResult.Yes Then
                myDocuments = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                ' Any other file is saved as Save saves it.
                If fileName <> Application.StartupPath & "\Default.ssc" And fileName <> "" Then SaveToolStripMenuItem_Click(sender, e)
                If fileName = Application.StartupPath & "\Default.ssc" Then
                    Msg = "Trying to overwrite protected default configuration"
                    Style = MsgBoxStyle.Critical
                    Title = "Overwriting The Default Configuration"
                    Response = MsgBox(Msg, Style, Title)
                    If Response = MsgBoxResult.Ok Then
                        SaveFileDialog1.InitialDirectory = myDocuments
                        SaveFileDialog1.Filter = "SSC files (*.ssc)|*.ssc"
                        SaveFileDialog1.FileName = ""
                        SaveFileDialog1.ShowDialog()

                        ' As in cmdClose_Click, the name was cleared before ShowDialog, so an
                        ' empty name means the dialog was cancelled and the form stays open.
                        If SaveFileDialog1.FileName = "" Then Exit Sub
                        fileName = SaveFileDialog1.FileName
                        saveData()
                        XMLControl.XMLWrite()
                    End If
                End If
                If fileName = Application.StartupPath & "\Default.ssc" Or fileName = "" Then
                    SaveToolStripMenuItem_Click(sender, e)
                End If

            End If
        End If
        Me.Close()

    End Sub

    ''' <summary>
    ''' Unchecks twelve radio buttons without the SSP2000 prefix and the twelve matching SSP2000
    ''' ones: steady-on, the flash rates, active high or low, phase A or B, open-off and inverse.
    ''' Each SSP2000 relay branch above calls it first, so a relay being edited or added starts with
    ''' no function chosen.
    ''' </summary>
    Public Sub RelayClear()
        rbSteadyOn.Checked = False
        rb75FPM.Checked = False
        rb120FPM.Checked = False
        rb200FPM.Checked = False
        rb300FPM.Checked = False
        rb90FPM.Checked = False
        rbActiveHi.Checked = False
        rbActiveLow.Checked = False
        rbPhaseA.Checked = False
        rbPhaseB.Checked = False
        rbOpenOff.Checked = False
        rbInverse.Checked = False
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
    End Sub

End Class
