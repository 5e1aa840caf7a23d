' Handles the form's relay-option, button-mode and file-menu events for a configuration editor
' whose state is shown in the tree view BtnCfgView. Each relay option click sets a completion flag
' and calls RelayNodeTree to drop the earlier choice of that category from the selected relay's
' node. It then adds the new label as a child and calls CheckRelayComplete. Button-mode clicks
' pass a mode string and the index CBButton_Control to ButonControl, filling cmbTimer first for
' timed modes. Save, Save As and Open move the configuration between the form and .ssc files
' through CommitButtonTree, XMLControl.XMLWrite and XMLControl.XMLRead, with shared fields such as
' RelayPos, CBRelay, fileName and the relay flags carrying state between handlers.
Imports System.IO
Imports Microsoft.Win32
Imports System.Threading
Partial Public Class Main
    Inherits System.Windows.Forms.Form
#Region "SSP Module Config Events"

    ''' <summary>
    ''' Removes at most one earlier option from the selected relay's tree node. Each non-empty
    ''' argument names a category to clear, and the first child whose text equals a label of such a
    ''' category is removed before the method returns. Before that, it enables the light bar relay
    ''' check boxes once the flags show the relay's required choices are made. Callers add the new
    ''' label right after this call, so the new choice replaces the old one.
    ''' </summary>
    Private Sub RelayNodeTree(ByVal RelayStr As String, ByVal PhaseStr As String, ByVal ActiveStr As String, ByVal OffStr As String)
        Dim ParentNode As TreeNode
        ' Index 0 is unused. Entries 1 to 6 are relay modes, 7 and 8 phases, 9 and 10 active
        ' levels, and 11 and 12 off states, matching the four loops below.
        Dim FirstStr(12) As String
        Dim ChildNodeCount As Integer
        Dim ChildNode As TreeNode
        Dim i, j, k, l, m As Integer

        ' Use this rather than arrays of setup bools
        Dim isMatch As Boolean

        FirstStr(1) = "Steady On"
        FirstStr(2) = "Flashing (75 FPM)"
        FirstStr(3) = "Flashing (90 FPM)"
        FirstStr(4) = "Flashing (120 FPM)"
        FirstStr(5) = "Flashing (200 FPM)"
        FirstStr(6) = "Flashing (300 FPM)"
        FirstStr(7) = "Phase A"
        FirstStr(8) = "Phase B"
        FirstStr(9) = "Active High"
        FirstStr(10) = "Active Low"
        FirstStr(11) = "Open Off"
        FirstStr(12) = "Inverse Off"

        ' Exits before any enabling or tree work when no relay is selected; RelayPos is one-based.
        If RelayPos < 1 Then
            ' Relay not selected
            Exit Sub
        End If

        ' Only one hardware family's check boxes are handled, tested with ctrlHDVerSSP3000Flag
        ' first. A relay counts as set when its mode is chosen and either a phase is chosen or the
        ' phase group is disabled, which is the case after Steady On.
        If ctrlHDVerSSP3000Flag = True Then
            ' The LBHL test also needs activeFlag and offStateFlag, while the LBH test in the next
            ' If does not. Either passing enables the same boxes. The check boxes are only ever
            ' enabled here, never disabled.
            If relayFlag And (phaseFlag Or gbPhaseAB.Enabled = False) And activeFlag And offStateFlag And LBHLRelayFlag = True Then
                cbLBHLRelay.Enabled = True
                cbLBHRelay.Enabled = True
            End If
            If relayFlag And (phaseFlag Or gbPhaseAB.Enabled = False) And LBHRelayFlag = True Then
                cbLBHRelay.Enabled = True
                cbLBHLRelay.Enabled = True
            End If
        ElseIf ctrlHDVerSSP2000Flag = True Then
            ' Same two tests as above, applied to the SSP2000 phase group; here three check boxes
            ' are enabled.
            If relayFlag And (phaseFlag Or gbSSP2000PhaseAB.Enabled = False) And activeFlag And offStateFlag And LBHLRelayFlag = True Then
                cbSSP2000LBHLRelay.Enabled = True
                cbSSP2000LBHRelay.Enabled = True
                cbSSP2000LBH2Relay.Enabled = True
            End If
            If relayFlag And (phaseFlag Or gbSSP2000PhaseAB.Enabled = False) And LBHRelayFlag = True Then
                cbSSP2000LBH2Relay.Enabled = True
                cbSSP2000LBHRelay.Enabled = True
                cbSSP2000LBHLRelay.Enabled = True
            End If
        End If

        'hold tree view as 'btnCfgView'
        ParentNode = BtnCfgView.Nodes.Item(CBRelay).Nodes.Item(RelayPos - 1)
        ' With RelayPos 3, the parent is index 2 among the children of the CBRelay node.
        ChildNodeCount = ParentNode.Nodes.Count
        If ParentNode.Nodes.Count < 1 Then
            ' No child nodes
            Exit Sub
        End If

        ' The For bound is fixed when the loop starts, so lowering ChildNodeCount does not shorten
        ' it. It is the zero test that ends the scan: with three children, ChildNodeCount falls 3,
        ' 2, 1, 0 as k runs 0, 1, 2, so at k = 3 the method exits before reading past the last
        ' child.
        For k = 0 To ChildNodeCount
            If ChildNodeCount = 0 Then Exit Sub
            If BtnCfgView.Nodes.Item(CBRelay).Nodes.Item(RelayPos - 1).Nodes.Item(k) Is Nothing = False Then
                ChildNode = BtnCfgView.Nodes.Item(CBRelay).Nodes.Item(RelayPos - 1).Nodes.Item(k)

                For i = 1 To 6
                    ' Comparison binds tighter than And, so this reads isMatch = (ChildNode.Text =
                    ' FirstStr(i)) And (RelayStr IsNot ""). A category is cleared only when the
                    ' caller passes a non-empty string for it.
                    isMatch = ChildNode.Text = FirstStr(i) And RelayStr IsNot ""
                    If isMatch Then
                        ' Removing and returning at once keeps k valid and limits each call to one
                        ' removal. A caller that must clear two categories therefore calls this
                        ' twice.
                        BtnCfgView.Nodes.Item(CBRelay).Nodes.Item(RelayPos - 1).Nodes.Remove(ChildNode)
                        Return
                    End If
                Next
                ' Same test for the phase labels, gated by PhaseStr. A caller can pass a single
                ' space just to clear a phase without naming one.
                For j = 7 To 8
                    isMatch = ChildNode.Text = FirstStr(j) And PhaseStr IsNot ""
                    If isMatch Then
                        BtnCfgView.Nodes.Item(CBRelay).Nodes.Item(RelayPos - 1).Nodes.Remove(ChildNode)
                        Return
                    End If
                Next
                ' Active High and Active Low are cleared only when ActiveStr is non-empty.
                For m = 9 To 10
                    isMatch = ChildNode.Text = FirstStr(m) And ActiveStr IsNot ""
                    If isMatch Then
                        BtnCfgView.Nodes.Item(CBRelay).Nodes.Item(RelayPos - 1).Nodes.Remove(ChildNode)
                        Return
                    End If
                Next
                ' Open Off and Inverse Off are cleared only when OffStr is non-empty. This is the
                ' last category tried for each child.
                For l = 11 To 12
                    isMatch = ChildNode.Text = FirstStr(l) And OffStr IsNot ""
                    If isMatch Then
                        BtnCfgView.Nodes.Item(CBRelay).Nodes.Item(RelayPos - 1).Nodes.Remove(ChildNode)
                        Return
                    End If
                Next
            End If
            ' Runs only for a child that matched nothing, after which the next child is tested.
            BtnCfgView.ExpandAll()
            ChildNodeCount = ChildNodeCount - 1
        Next


    End Sub
    ''' <summary>
    ''' Non-timed modes clear and disable cmbTimer, then hand the mode string and the button index
    ''' CBButton_Control to ButonControl.
    ''' </summary>
    Private Sub rbMomentary_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbMomentary.Click
        Dim btnNum As Integer
        Dim btnID As String

        btnNum = CBButton_Control
        cmbTimer.Enabled = False
        btnID = "Momentary"
        cmbTimer.Text = ""
        ButonControl(btnNum, btnID)
    End Sub

    ''' <summary>
    ''' Same steps as Momentary, with the mode string "Push On/Off".
    ''' </summary>
    Private Sub rbPushOffOn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbPushOffOn.Click
        Dim btnNum As Integer
        Dim btnID As String

        cmbTimer.Enabled = False
        btnNum = CBButton_Control
        btnID = "Push On/Off"
        cmbTimer.Text = ""
        ButonControl(btnNum, btnID)

    End Sub

    ''' <summary>
    ''' Same steps as Momentary, with the mode string "Exclusive".
    ''' </summary>
    Private Sub rbExclusive_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbExclusive.Click
        Dim btnNum As Integer
        Dim btnID As String

        cmbTimer.Enabled = False
        btnNum = CBButton_Control
        btnID = "Exclusive"
        cmbTimer.Text = ""
        ButonControl(btnNum, btnID)
    End Sub

    ''' <summary>
    ''' Timed modes rebuild cmbTimer on every click, because the Ignition Timer handler fills it
    ''' with an hour list instead of seconds. ButonControl is called before the box gets focus and
    ''' its first entry, "4   Seconds", is selected.
    ''' </summary>
    Private Sub rbTimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbTimer.Click
        Dim btnNum As Integer
        Dim btnID As String

        ' Clearing first keeps a repeated click from appending a second copy of the five entries.
        cmbTimer.Items.Clear()
        cmbTimer.Items.Add("4   Seconds")
        cmbTimer.Items.Add("8   Seconds")
        cmbTimer.Items.Add("12 Seconds")
        cmbTimer.Items.Add("16 Seconds")
        cmbTimer.Items.Add("20 Seconds")
        cmbTimer.Enabled = True

        btnNum = CBButton_Control
        btnID = "Timer"
        ButonControl(btnNum, btnID)
        cmbTimer.Select()
        cmbTimer.SelectedIndex = 0
    End Sub


    ''' <summary>
    ''' Same list and steps as the Timer handler; only the mode string "Security Timer" differs.
    ''' </summary>
    Private Sub rbSecurityTimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbSecurityTimer.Click
        Dim btnNum As Integer
        Dim btnID As String

        cmbTimer.Items.Clear()
        cmbTimer.Items.Add("4   Seconds")
        cmbTimer.Items.Add("8   Seconds")
        cmbTimer.Items.Add("12 Seconds")
        cmbTimer.Items.Add("16 Seconds")
        cmbTimer.Items.Add("20 Seconds")
        cmbTimer.Enabled = True

        btnNum = CBButton_Control
        btnID = "Security Timer"
        ButonControl(btnNum, btnID)
        cmbTimer.Select()
        cmbTimer.SelectedIndex = 0
    End Sub


    ''' <summary>
    ''' Its default, selected at the end, is "Off W/Ignition" rather than a duration.
    ''' </summary>
    Private Sub rbIgnTimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbIgnTimer.Click
        Dim btnNum As Integer
        Dim btnID As String

        cmbTimer.Items.Clear()
        cmbTimer.Items.Add("Off W/Ignition")
        cmbTimer.Items.Add("0.5  Hours")
        cmbTimer.Items.Add("1.0  Hours")
        cmbTimer.Items.Add("1.5  Hours")
        cmbTimer.Items.Add("2.0  Hours")
        cmbTimer.Items.Add("2.5  Hours")
        cmbTimer.Items.Add("3.0  Hours")
        cmbTimer.Items.Add("4.0  Hours")
        cmbTimer.Enabled = True

        btnNum = CBButton_Control
        btnID = "Ignition Timer"
        ButonControl(btnNum, btnID)
        cmbTimer.Select()
        cmbTimer.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Steady On needs no phase. The phase group is disabled, both phase buttons are cleared and
    ''' phaseFlag is reset. RelayNodeTree's enabling test accepts this because it treats a disabled
    ''' phase group as satisfied.
    ''' </summary>
    Private Sub rbSteadyOn_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rbSteadyOn.MouseClick
        Dim ChildStr As String

        If rbSteadyOn.Checked = False Then Exit Sub
        relayFlag = True
        ' RelayHiLowEnable decides whether the active-level and off-state groups can be set for
        ' this relay. The two Ifs leave them disabled when it is True and enabled when it is
        ' False.
        If RelayHiLowEnable = True Then
            gbActiveHiLo.Enabled = False
            gbOffState.Enabled = False
        End If
        If RelayHiLowEnable = False Then
            gbActiveHiLo.Enabled = True
            gbOffState.Enabled = True
        End If

        gbPhaseAB.Enabled = False
        rbPhaseA.Checked = False
        rbPhaseB.Checked = False

        ChildStr = "Steady On"
        If RelayPos < 1 Then
            Exit Sub
        End If

        ' Two calls are needed because each removes at most one node. The first clears an earlier
        ' relay mode. The second passes a space as PhaseStr so that a Phase A or Phase B child
        ' left from a flashing mode is removed too.
        RelayNodeTree(ChildStr, "", "", "")
        RelayNodeTree("", " ", "", "")

        If rbSteadyOn.Checked = True Then
            ' Adds the new label under the relay chosen by RelayPos, in place of the one just
            ' removed.
            BtnCfgView.Nodes.Item(CBRelay).Nodes.Item(RelayPos - 1).Nodes.Add(ChildStr)
            BtnCfgView.ExpandAll()
            rbSteadyOn.Checked = True

            phaseFlag = False
            ' relayState holds only "Steady On" or "Flashing"; the flash rate survives only as the
            ' tree label.
            relayState = "Steady On"
            CheckRelayComplete()
        Else
        End If
    End Sub

    ''' <summary>
    ''' Flashing modes enable the phase group instead of clearing it. A phase chosen earlier stays
    ''' in the tree and phaseFlag keeps its value; only the earlier relay mode is replaced.
    ''' </summary>
    Private Sub rb75FPM_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rb75FPM.MouseClick
        Dim ChildStr As String

        If rb75FPM.Checked = False Then Exit Sub
        relayFlag = True
        If RelayHiLowEnable = True Then
            gbActiveHiLo.Enabled = False
            gbOffState.Enabled = False
        End If
        If RelayHiLowEnable = False Then
            gbActiveHiLo.Enabled = True
            gbOffState.Enabled = True
        End If
        gbPhaseAB.Enabled = True

        ChildStr = "Flashing (75 FPM)"
        If RelayPos < 1 Then
            Exit Sub
        End If
        ' Only the relay-mode category is cleared. For example, switching from 90 to 75 FPM
        ' removes "Flashing (90 FPM)" and leaves "Phase A" in place.
        RelayNodeTree(ChildStr, "", "", "")


        If rb75FPM.Checked = True Then
            'hold tree view as 'btnCfgView'
            BtnCfgView.Nodes.Item(CBRelay).Nodes.Item(RelayPos - 1).Nodes.Add(ChildStr)
            BtnCfgView.ExpandAll()
            rb75FPM.Checked = True

            relayState = "Flashing"
            CheckRelayComplete()
        Else
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the 75 FPM handler, with the label "Flashing (90 FPM)".
    ''' </summary>
    Private Sub rb90FPM_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rb90FPM.MouseClick
        Dim ChildStr As String

        If rb90FPM.Checked = False Then Exit Sub
        relayFlag = True
        If RelayHiLowEnable = True Then
            gbActiveHiLo.Enabled = False
            gbOffState.Enabled = False
        End If
        If RelayHiLowEnable = False Then
            gbActiveHiLo.Enabled = True
            gbOffState.Enabled = True
        End If
        gbPhaseAB.Enabled = True

        ChildStr = "Flashing (90 FPM)"
        If RelayPos < 1 Then
            Exit Sub
        End If
        RelayNodeTree(ChildStr, "", "", "")

        If rb90FPM.Checked = True Then
            'hold tree view as 'btnCfgView'
            BtnCfgView.Nodes.Item(CBRelay).Nodes.Item(RelayPos - 1).Nodes.Add(ChildStr)
            BtnCfgView.ExpandAll()
            rb90FPM.Checked = True

            relayState = "Flashing"
            CheckRelayComplete()
        Else
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the 75 FPM handler, with the label "Flashing (120 FPM)".
    ''' </summary>
    Private Sub rb120FPM_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rb120FPM.MouseClick
        Dim ChildStr As String

        If rb120FPM.Checked = False Then Exit Sub
        relayFlag = True
        If RelayHiLowEnable = True Then
            gbActiveHiLo.Enabled = False
            gbOffState.Enabled = False
        End If
        If RelayHiLowEnable = False Then
            gbActiveHiLo.Enabled = True
            gbOffState.Enabled = True
        End If
        gbPhaseAB.Enabled = True

        ChildStr = "Flashing (120 FPM)"
        If RelayPos < 1 Then
            Exit Sub
        End If
        RelayNodeTree(ChildStr, "", "", "")

        If rb120FPM.Checked = True Then
            'hold tree view as 'btnCfgView'
            BtnCfgView.Nodes.Item(CBRelay).Nodes.Item(RelayPos - 1).Nodes.Add(ChildStr)
            BtnCfgView.ExpandAll()
            rb120FPM.Checked = True

            relayState = "Flashing"
            CheckRelayComplete()
        Else
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the 75 FPM handler, with the label "Flashing (200 FPM)".
    ''' </summary>
    Private Sub rb200FPM_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rb200FPM.MouseClick
        Dim ChildStr As String

        If rb200FPM.Checked = False Then Exit Sub
        relayFlag = True
        If RelayHiLowEnable = True Then
            gbActiveHiLo.Enabled = False
            gbOffState.Enabled = False
        End If
        If RelayHiLowEnable = False Then
            gbActiveHiLo.Enabled = True
            gbOffState.Enabled = True
        End If
        gbPhaseAB.Enabled = True

        ChildStr = "Flashing (200 FPM)"
        If RelayPos < 1 Then
            Exit Sub
        End If
        RelayNodeTree(ChildStr, "", "", "")

        If rb200FPM.Checked = True Then
            'hold tree view as 'btnCfgView'
            BtnCfgView.Nodes.Item(CBRelay).Nodes.Item(RelayPos - 1).Nodes.Add(ChildStr)
            BtnCfgView.ExpandAll()
            rb200FPM.Checked = True

            relayState = "Flashing"
            CheckRelayComplete()
        Else
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the 75 FPM handler, with the label "Flashing (300 FPM)".
    ''' </summary>
    Private Sub rb300FPM_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rb300FPM.MouseClick
        Dim ChildStr As String

        If rb300FPM.Checked = False Then Exit Sub
        relayFlag = True
        If RelayHiLowEnable = True Then
            gbActiveHiLo.Enabled = False
            gbOffState.Enabled = False
        End If
        If RelayHiLowEnable = False Then
            gbActiveHiLo.Enabled = True
            gbOffState.Enabled = True
        End If
        gbPhaseAB.Enabled = True

        ChildStr = "Flashing (300 FPM)"
        If RelayPos < 1 Then
            Exit Sub
        End If
        RelayNodeTree(ChildStr, "", "", "")

        If rb300FPM.Checked = True Then
            'hold tree view as 'btnCfgView'
            BtnCfgView.Nodes.Item(CBRelay).Nodes.Item(RelayPos - 1).Nodes.Add(ChildStr)
            BtnCfgView.ExpandAll()
            rb300FPM.Checked = True

            relayState = "Flashing"
            CheckRelayComplete()
        Else
        End If
    End Sub

    ''' <summary>
    ''' phaseFlag is set before the RelayPos test, so it changes even when no relay is selected. The
    ''' handler then swaps the phase label, clears the phase error mark and rechecks completion.
    ''' </summary>
    Private Sub rbPhaseA_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rbPhaseA.MouseClick
        Dim ChildStr As String

        If rbPhaseA.Checked = False Then Exit Sub
        phaseFlag = True
        ChildStr = "Phase A"
        If RelayPos < 1 Then
            Exit Sub
        End If
        RelayNodeTree("", ChildStr, "", "")

        If rbPhaseA.Checked = True Then
            'hold tree view as 'btnCfgView'
            BtnCfgView.Nodes.Item(CBRelay).Nodes.Item(RelayPos - 1).Nodes.Add(ChildStr)
            BtnCfgView.ExpandAll()
            rbPhaseA.Checked = True
            PhaseErrorProvider.Clear()
            CheckRelayComplete()
        Else
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the Phase A handler. RelayNodeTree removes "Phase A", or an older "Phase B", before
    ''' "Phase B" is added.
    ''' </summary>
    Private Sub rbPhaseB_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rbPhaseB.MouseClick
        Dim ChildStr As String

        If rbPhaseB.Checked = False Then Exit Sub

        phaseFlag = True
        ChildStr = "Phase B"
        If RelayPos < 1 Then
            Exit Sub
        End If
        RelayNodeTree("", ChildStr, "", "")

        If rbPhaseB.Checked = True Then
            'hold tree view as 'btnCfgView'
            BtnCfgView.Nodes.Item(CBRelay).Nodes.Item(RelayPos - 1).Nodes.Add(ChildStr)
            BtnCfgView.ExpandAll()
            rbPhaseB.Checked = True
            PhaseErrorProvider.Clear()
            CheckRelayComplete()
        Else
        End If

    End Sub

    ''' <summary>
    ''' Clears any "Active High" or "Active Low" child, adds this one and removes the
    ''' ActiveErrorProvider mark. activeFlag is set even without a selected relay.
    ''' </summary>
    Private Sub rbActiveHi_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rbActiveHi.MouseClick
        Dim ChildStr As String

        If rbActiveHi.Checked = False Then Exit Sub

        activeFlag = True
        ChildStr = "Active High"
        If RelayPos < 1 Then
            Exit Sub
        End If
        RelayNodeTree("", "", ChildStr, "")

        If rbActiveHi.Checked = True Then
            'hold tree view as 'btnCfgView'
            BtnCfgView.Nodes.Item(CBRelay).Nodes.Item(RelayPos - 1).Nodes.Add(ChildStr)
            BtnCfgView.ExpandAll()
            rbActiveHi.Checked = True
            ActiveErrorProvider.Clear()
            CheckRelayComplete()
        Else
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the Active High handler, with the label "Active Low".
    ''' </summary>
    Private Sub rbActiveLow_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rbActiveLow.MouseClick
        Dim ChildStr As String

        If rbActiveLow.Checked = False Then Exit Sub

        activeFlag = True
        ChildStr = "Active Low"
        If RelayPos < 1 Then
            Exit Sub
        End If
        RelayNodeTree("", "", ChildStr, "")


        If rbActiveLow.Checked = True Then
            'hold tree view as 'btnCfgView'
            BtnCfgView.Nodes.Item(CBRelay).Nodes.Item(RelayPos - 1).Nodes.Add(ChildStr)
            BtnCfgView.ExpandAll()
            rbActiveLow.Checked = True
            ActiveErrorProvider.Clear()
            CheckRelayComplete()
        Else
        End If
    End Sub
#End Region
#Region "Toolstrip Menu Click Events"
    ''' <summary>
    ''' Saves over the current file. The default configuration at
    ''' StartupPath\Default_&lt;controlHeadType&gt;.ssc, and an empty fileName such as the one a
    ''' cancelled Open leaves, are sent through a warning and a Save dialog instead.
    ''' </summary>
    Public Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click, ToolStripMenuItem3.Click

        Dim strDefaultPath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        Dim Response As Object
        Dim Message As Object
        Dim Style As Object
        Dim Title As Object

        ' With a controlHeadType of "A", the protected path is the startup folder followed by
        ' "\Default_A.ssc". This is an exact string comparison.
        If fileName = Application.StartupPath + "\Default_" + controlHeadType + ".ssc" Or fileName = "" Then
            Message = "Trying to overwrite protected default configuration"
            Style = MsgBoxStyle.Critical
            Title = "Overwriting The Default Configuration"
            Response = MsgBox(Message, Style, Title)
            ' Only an Ok response leads to the dialog. Any other result falls through to the
            ' ordinary save below.
            If Response = MsgBoxResult.Ok Then
                SaveFileDialog1.InitialDirectory = strDefaultPath
                SaveFileDialog1.Filter = "SSC files (*.ssc)|*.ssc"
                ' The name is cleared first so that a cancelled dialog leaves it empty and the
                ' check below exits before the file name changes.
                SaveFileDialog1.FileName = ""
                SaveFileDialog1.ShowDialog()
                If SaveFileDialog1.FileName = "" Then Exit Sub
                fileName = SaveFileDialog1.FileName

                displayName = Path.GetFileName(fileName)
                btnFSLogo.TextDescrCB.Text = displayName

                ' Keep this order: the shown button's tree, then XMLWrite. The write follows the
                ' checksum step.
                CommitButtonTree()
                XMLControl.XMLWrite()
                ' This branch leaves without the "File Saved" message and without resetting
                ' configChange.
                Exit Sub
            End If
        End If

        Try
            ' fileName is still empty here only when the warning was not answered Ok. In that case
            ' the last Save dialog name is used.
            If fileName = "" Then
                fileName = SaveFileDialog1.FileName
            End If
            SaveFileDialog1.FileName = fileName
            displayName = Path.GetFileName(fileName)
            btnFSLogo.TextDescrCB.Text = displayName
            CommitButtonTree()
            ' A plain save sets FunctPosition to 0 before XMLWrite; the conversion path in the
            ' Open handler sets it to 1.
            FunctPosition = 0
            ' A False result from XMLWrite ends the save with configChange still set.
            If Not XMLControl.XMLWrite() Then Exit Sub

            ' Shows "File Saved" while pumping messages. The loop spins until timerPop, which
            ' starts at 25, is lowered to 4 or less by code that runs during DoEvents while Timer2
            ' is enabled. The text is then cleared and configChange reset to mark the form as
            ' saved.
            timerPop = 25
            Timer2.Enabled = True

            Do While timerPop > 4
                txtConnection.Text = "File Saved"
                Application.DoEvents()
            Loop
            txtConnection.Text = ""
            Timer2.Enabled = False
            configChange = False
        Catch ex As DirectoryNotFoundException
            Trace.TraceError(ex.ToString)
            MsgBox("Directory not found: " + ex.Message, , "Directory Error")
        End Try
    End Sub
    ''' <summary>
    ''' Always asks for a name, then saves the same way as the plain Save path, with the same status
    ''' wait.
    ''' </summary>
    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click, ToolStripMenuItem4.Click
        Dim strDefaultPath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        SaveFileDialog1.InitialDirectory = strDefaultPath
        SaveFileDialog1.Filter = "SSC files (*.ssc)|*.ssc"
        ' Cleared first, as in the Open handler, so that a cancel leaves the file name as it is.
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName = "" Then Exit Sub
        fileName = SaveFileDialog1.FileName

        displayName = Path.GetFileName(fileName)

        ' Names of 60 characters or more are refused. The recursive call reopens the dialog for
        ' another name and saves under it.
        If displayName.Length > 60 Then
            MsgBox("File Name Length Must Be Under 60 Characters, Please Rename File", , "File Name Length")
            SaveAsToolStripMenuItem_Click(sender, e)
            Exit Sub
        End If

        If SaveFileDialog1.FileName = "" Then Exit Sub

        displayName = Path.GetFileName(fileName)
        btnFSLogo.TextDescrCB.Text = displayName

        CommitButtonTree()
        FunctPosition = 0
        If Not XMLControl.XMLWrite() Then Exit Sub

        timerPop = 25
        Timer2.Enabled = True

        Do While timerPop > 4
            txtConnection.Text = "File Saved"
            Application.DoEvents()
        Loop
        txtConnection.Text = ""
        Timer2.Enabled = False
        configChange = False
    End Sub
    ''' <summary>
    ''' Loads a chosen .ssc file into the form. fileName is taken from the dialog even on a cancel,
    ''' so a cancel leaves it empty before the exit below, and the next Save then goes through the
    ''' protected-default warning.
    ''' </summary>
    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click, ToolStripMenuItem2.Click
        OpenFileDialog1.FileName = ""
        Dim strDefaultPath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        OpenFileDialog1.Filter = "SSC files (*.ssc)|*.ssc"
        OpenFileDialog1.ShowDialog()
        fileName = OpenFileDialog1.FileName
        displayName = Path.GetFileName(fileName)

        If fileName = "" Then Exit Sub
        ' The head, light bar and ILS types are emptied before the read, so values from the
        ' previous file are not carried into it.
        controlHeadType = ""
        LightBarType = ""
        ILSType = ""

        btnFSLogo.TextDescrCB.Text = displayName
        ' openFlag is raised and saveData runs before XMLRead; keep this order when changing the
        ' load.
        openFlag = True
        saveData()
        XMLControl.XMLRead()

        ' When msgResponseFlag is set after the read, only the shown name is refreshed and the
        ' flag reset. The siren state load and the UI resets in the Else branch are skipped.
        If msgResponseFlag = True Then
            displayName = Path.GetFileName(fileName)
            btnFSLogo.TextDescrCB.Text = displayName
            msgResponseFlag = False
        Else
            DataTree.LoadSirenState()
            gbButtonConfig.Text = "Button Configuration"
            TextBox2.Text = ""
            configChange = False
            ' A file flagged by VersionOneFlag is announced as converted and must be saved under a
            ' name chosen now. The tree is searched and the full checksum recalculated before
            ' XMLWrite with FunctPosition 1. A cancel here leaves the converted data unsaved, with
            ' configChange already False.
            If VersionOneFlag = True Then
                VersionOneFlag = False

                MessageBox.Show("File Conversion Completed", "Updated Version: " + My.Application.Info.Version.ToString)
                SaveFileDialog1.Filter = "SSC files (*.ssc)|*.ssc"
                SaveFileDialog1.FileName = ""
                SaveFileDialog1.ShowDialog()
                If SaveFileDialog1.FileName = "" Then Exit Sub
                fileName = SaveFileDialog1.FileName

                displayName = Path.GetFileName(fileName)
                btnFSLogo.TextDescrCB.Text = displayName
                SearchSet = False
                SearchTree()
                DataControl.TotalCalcCkSum()
                FunctPosition = 1
                If Not XMLControl.XMLWrite() Then Exit Sub

                timerPop = 25
                Timer2.Enabled = True

                Do While timerPop > 4
                    txtConnection.Text = "File Saved"
                    Application.DoEvents()
                Loop
                txtConnection.Text = ""
                Timer2.Enabled = False
                configChange = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the PDF in the startup folder only when HKEY_CLASSES_ROOT has a ".pdf" key, meaning
    ''' the extension is registered. Process.Start then hands the file to the shell.
    ''' </summary>
    Private Sub ContentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContentsToolStripMenuItem.Click

        Dim objMainKey As Microsoft.Win32.RegistryKey = Registry.ClassesRoot
        Dim objreg As Microsoft.Win32.RegistryKey = objMainKey.OpenSubKey(".pdf")

        If objreg Is Nothing Then
            Dim Message As Object
            Dim Response As Object
            Dim Style As Object
            Dim Title As Object

            Message = "Adobe Reader is not installed"
            Style = MsgBoxStyle.Critical
            Title = "Adobe Reader Error"
            Response = MsgBox(Message, Style, Title)
        Else
            objreg.Close()
            Call Process.Start(Application.StartupPath + "\2562620A.pdf")
        End If
        ' objreg is closed only on the branch that opened it; the root key is closed on both
        ' branches.
        objMainKey.Close()
    End Sub
#End Region
#Region "SLP Module Config Events"
    ''' <summary>
    ''' Off-state choice for the SLP relay. It sets offStateFlag even with no relay selected,
    ''' replaces any "Open Off" or "Inverse Off" child and clears the off-state error mark.
    ''' </summary>
    Private Sub rbInverse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbInverse.Click
        Dim ChildStr As String

        If rbInverse.Checked = False Then Exit Sub

        offStateFlag = True
        ChildStr = "Inverse Off"
        If RelayPos < 1 Then
            Exit Sub
        End If
        RelayNodeTree("", "", "", ChildStr)

        If rbInverse.Checked = True Then
            'hold tree view as 'btnCfgView'
            BtnCfgView.Nodes.Item(CBRelay).Nodes.Item(RelayPos - 1).Nodes.Add(ChildStr)
            BtnCfgView.ExpandAll()
            rbInverse.Checked = True
            OffErrorProvider.Clear()
            CheckRelayComplete()
        Else
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the Inverse handler, with the label "Open Off".
    ''' </summary>
    Private Sub rbOpenOff_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbOpenOff.Click
        Dim ChildStr As String

        If rbOpenOff.Checked = False Then Exit Sub

        offStateFlag = True
        ChildStr = "Open Off"
        If RelayPos < 1 Then
            Exit Sub
        End If
        RelayNodeTree("", "", "", ChildStr)

        If rbOpenOff.Checked = True Then
            'hold tree view as 'btnCfgView'
            BtnCfgView.Nodes.Item(CBRelay).Nodes.Item(RelayPos - 1).Nodes.Add(ChildStr)
            BtnCfgView.ExpandAll()
            rbOpenOff.Checked = True
            OffErrorProvider.Clear()
            CheckRelayComplete()
        Else
        End If
    End Sub

    Private Sub rbExtFedPulse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbExtFedPulse.Click
        ' CBExternal_Relay picks which external relay gets this mode.
        ' Every external relay choice sets relayPIDFlag to 1 before the tree update.
        relayPIDFlag = 1
        ' The external labels are worded differently from RelayNodeTree's list, for example
        ' "Flashing 75 FPM" against "Flashing (75 FPM)", so that method's text matching does not
        ' treat them as relay modes.
        ExtRelayTree(CBExternal_Relay, "Fed Pulse")
    End Sub

    Private Sub rbExt75fpm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbExt75fpm.Click
        relayPIDFlag = 1
        ExtRelayTree(CBExternal_Relay, "Flashing 75 FPM")
    End Sub

    Private Sub rbExt90fpm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbExt90fpm.Click
        relayPIDFlag = 1
        ExtRelayTree(CBExternal_Relay, "Flashing 90 FPM")
    End Sub

    Private Sub rbExt120fpm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbExt120fpm.Click
        relayPIDFlag = 1
        ExtRelayTree(CBExternal_Relay, "Flashing 120 FPM")
    End Sub

    Private Sub rbExt200fpm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbExt200fpm.Click
        relayPIDFlag = 1
        ExtRelayTree(CBExternal_Relay, "Flashing 200 FPM")
    End Sub

    Private Sub rbExt300fpm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbExt300fpm.Click
        relayPIDFlag = 1
        ExtRelayTree(CBExternal_Relay, "Flashing 300 FPM")
    End Sub

    ''' <summary>
    ''' Same pattern as the other external choices, with the label "Action Flash".
    ''' </summary>
    Private Sub rbExtActionFlash_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbExtActionFlash.Click
        relayPIDFlag = 1
        ExtRelayTree(CBExternal_Relay, "Action Flash")
    End Sub

    ''' <summary>
    ''' The button's name and its label differ: it passes "Alternate Random" to ExtRelayTree.
    ''' </summary>
    Private Sub rbExtASRFlash_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbExtASRFlash.Click
        relayPIDFlag = 1
        ExtRelayTree(CBExternal_Relay, "Alternate Random")
    End Sub

#End Region

End Class
