' Event handlers on the main form turn the ILS rear lower and rear upper controls, the front SIFZ
' cruise-light combo and the CN SignalMaster front and rear controls into nodes of BtnCfgView and
' calls to FunctArrayIndex. A group check box adds a parent node under the CBILS_System or
' CBSpectraLux root and enables its group box. Child check boxes and combo boxes then pass named
' entries under that parent to FunctArrayIndex, and pass the same names to SearchTree when the
' selection changes away. The handlers hand data to the shared helpers only through form fields
' (treePos, ILSParent, treeChildData, SearchSet, findString, node), so each field is set just
' before the call that reads it. Handlers that call FunctArrayIndex test overLoadBTN right after
' it and skip their remaining bookkeeping when it is set.
Imports System
Imports Microsoft.Win32
Imports System.Drawing.Imaging

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each index from 1 to 4 runs clearcbILSCruise, passes "Cruise Light N" under "Front SIFZ" to
    ''' FunctArrayIndex and checks cbILSFCruise, while index 0 only clears. Any other index, such as
    ''' -1 when the selection is emptied, matches no case and changes nothing.
    ''' </summary>
    Private Sub cmbSIFZCruiseLight_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSIFZCruiseLight.SelectedIndexChanged
        ' These two fields are set before the Select, so every case that calls FunctArrayIndex
        ' adds under the "Front SIFZ" parent at the CBILS_System root, even though index 0 adds
        ' nothing.
        treePos = CBILS_System
        ILSParent = "Front SIFZ"
        Select Case cmbSIFZCruiseLight.SelectedIndex

            Case 0
                ' cbILSFCruise presets index 0 before it checks the box, so a checked box means a
                ' cruise light was chosen here.
                If cbILSFCruise.CheckState = CheckState.Checked Then
                    CheckBoxEnable("SIFZ drop down")
                    ' Case 0 clears in both branches. Only after a chosen cruise light does it
                    ' also run CheckBoxEnable and uncheck cbILSFCruise.
                    clearcbILSCruise()
                    cbILSFCruise.CheckState = CheckState.Unchecked
                Else
                    clearcbILSCruise()
                End If

            Case 1
                ' The clear always runs before the add. Going from index 2 to index 4 runs
                ' clearcbILSCruise and then adds "Cruise Light 4".
                clearcbILSCruise()
                treeChildData = "Cruise Light 1"
                FunctArrayIndex(treePos, ILSParent, treeChildData)
                ' The box is checked before overLoadBTN is tested, so it reads Checked even when
                ' overLoadBTN is set, and a later index 0 then takes the checked branch.
                cbILSFCruise.CheckState = CheckState.Checked
                If Not overLoadBTN Then
                    CheckBoxEnable("SIFZ drop down")
                End If

            ' Cases 2, 3 and 4 differ from case 1 only in the number in the entry name.
            Case 2
                clearcbILSCruise()
                treeChildData = "Cruise Light 2"
                FunctArrayIndex(treePos, ILSParent, treeChildData)
                cbILSFCruise.CheckState = CheckState.Checked
                If Not overLoadBTN Then
                    CheckBoxEnable("SIFZ drop down")
                End If

            Case 3
                clearcbILSCruise()
                treeChildData = "Cruise Light 3"
                FunctArrayIndex(treePos, ILSParent, treeChildData)
                cbILSFCruise.CheckState = CheckState.Checked
                If Not overLoadBTN Then
                    CheckBoxEnable("SIFZ drop down")
                End If

            Case 4
                clearcbILSCruise()
                treeChildData = "Cruise Light 4"
                FunctArrayIndex(treePos, ILSParent, treeChildData)
                cbILSFCruise.CheckState = CheckState.Checked
                If Not overLoadBTN Then
                    CheckBoxEnable("SIFZ drop down")
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Checked enables gbILSRearL and adds a "Rear Lower ILS" node under the CBILS_System root.
    ''' Unchecked disables the group and runs CheckBoxEnable, SearchTree and ButtonFuctionScan on
    ''' the same name. Indeterminate matches neither If and leaves everything as it is.
    ''' </summary>
    Private Sub cbRLowerILS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbRLowerILS.Click
        If cbRLowerILS.CheckState = CheckState.Checked Then
            ' The child handlers below pass "Rear Lower ILS" as ILSParent, the text given to this
            ' node, so the two strings must stay the same.
            gbILSRearL.Enabled = True
            ' node is a form field shared by every group handler. It holds the new node only until
            ' the Add below.
            node = New TreeNode("Rear Lower ILS")
            ' The root is looked up by index, so CBILS_System must be a valid index into the
            ' top-level nodes, or the Nodes indexer throws ArgumentOutOfRangeException.
            BtnCfgView.Nodes(CBILS_System).Nodes.Add(node)
            BtnCfgView.ExpandAll()
        End If

        ' This is a second If rather than an Else, so a state that is neither Checked nor
        ' Unchecked runs no branch.
        If cbRLowerILS.CheckState = CheckState.Unchecked Then
            gbILSRearL.Enabled = False
            CheckBoxEnable("Rear Lower ILS")

            ' SearchTree takes its input from SearchSet and findString, so both are set right
            ' before the call. findString repeats the exact node text used when the node was
            ' added.
            SearchSet = True
            findString = "Rear Lower ILS"
            SearchTree()

            ' ButtonFuctionScan runs only after CheckBoxEnable and the tree search for this name
            ' have both finished.
            ButtonFuctionScan()

        End If

    End Sub

    ''' <summary>
    ''' The name of the entry this combo last added goes to SearchTree first. Then, unless the new
    ''' index is 0, a new entry for that index is built and passed to FunctArrayIndex under "Rear
    ''' Lower ILS".
    ''' </summary>
    Private Sub cbILSRLPattern_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbILSRLPattern.SelectedIndexChanged
        Dim patPosition As String
        Dim patPos As Integer


        ' The rear lower pattern combo keeps ilsRLFlag and ilsRLPosition, the intersection combo
        ' its own pair, so the search below finds the entry this combo added.
        ilsRLPrePosition = ilsRLPosition
        ' ilsRLFlag is -1 after an entry from this combo was added without overLoadBTN, and 0
        ' otherwise. Example: going from index 1 to index 3 searches for "ILS Rear Lower Pattern
        ' 1", then adds "ILS Rear Lower Pattern 3" and sets the flag back to -1.
        If ilsRLFlag = -1 Then

            SearchSet = True
            findString = "ILS Rear Lower Pattern " & ilsRLPrePosition
            SearchTree()
            ' The flag drops to 0 right after the search, so the add below can run on the same
            ' change. Only index 0 or a set overLoadBTN leaves it at 0 once the handler ends.
            ilsRLFlag = 0
        End If

        ' Index 0 adds nothing. Picking it after index 2 searches for "ILS Rear Lower Pattern 2"
        ' above and leaves the flag at 0, so the next change runs no search.
        If cmbILSRLPattern.SelectedIndex = 0 Then
        Else
            ' This test passes whenever the flag held -1 or 0 on entry. This handler only ever
            ' stores those two values in it.
            If ilsRLFlag = 0 Then
                ILSParent = "Rear Lower ILS"
                patPos = CBILS_System
                ' The position is stored before FunctArrayIndex and before the overLoadBTN test,
                ' so it holds the new index even when the handler exits early. With the flag still
                ' 0, the next change skips the search for it.
                ilsRLPosition = cmbILSRLPattern.SelectedIndex
                patPosition = "ILS Rear Lower Pattern " & ilsRLPosition
                FunctArrayIndex(patPos, ILSParent, patPosition)
                If overLoadBTN Then
                    ' Leaving here keeps ilsRLFlag at 0, so the name just passed to
                    ' FunctArrayIndex is not searched for on the next change.
                    Exit Sub
                End If
                ilsRLFlag = -1
            End If
        End If

    End Sub

    ''' <summary>
    ''' This has the same steps as the rear lower pattern combo with the "Intersection" prefix, and
    ''' it uses its own ilsRLInterFlag and ilsRLInterPosition.
    ''' </summary>
    Private Sub cbILSRLIntersection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbILSRLIntersection.SelectedIndexChanged
        Dim patPosition As String
        Dim patPos As Integer

        ' ilsRLPrePosition is shared with the pattern combo, but each handler sets it and reads it
        ' within the same call, so neither combo sees the other's value.
        ilsRLPrePosition = ilsRLInterPosition
        If ilsRLInterFlag = -1 Then

            SearchSet = True
            ' With ilsRLInterPosition 2 and the flag at -1, any change first searches for "ILS
            ' Rear Lower Intersection 2".
            findString = "ILS Rear Lower Intersection " & ilsRLPrePosition
            SearchTree()
            ilsRLInterFlag = 0
        End If

        If cmbILSRLIntersection.SelectedIndex = 0 Then
        Else
            If ilsRLInterFlag = 0 Then
                ILSParent = "Rear Lower ILS"
                patPos = CBILS_System
                ' As in the pattern combo, the new index is recorded even if overLoadBTN cuts the
                ' handler short.
                ilsRLInterPosition = cmbILSRLIntersection.SelectedIndex
                patPosition = "ILS Rear Lower Intersection " & ilsRLInterPosition
                FunctArrayIndex(patPos, ILSParent, patPosition)
                If overLoadBTN Then
                    Exit Sub
                End If
                ilsRLInterFlag = -1
            End If
        End If

    End Sub

    ''' <summary>
    ''' The handler sets the box state itself. A box that reads Checked on entry has its name passed
    ''' to SearchTree and ends Unchecked. A box that reads Unchecked has the entry passed to
    ''' FunctArrayIndex under "Rear Lower ILS" and ends Checked.
    ''' </summary>
    Private Sub cbILSRLDimming_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbILSRLDimming.Click
        If cbILSRLDimming.CheckState = CheckState.Checked Then
            SearchSet = True
            findString = "ILS RearL Dimming"
            SearchTree()
        End If

        ' Both Ifs read the state before this handler changes it. The Else also catches
        ' Indeterminate, which is set to Unchecked without a search.
        If cbILSRLDimming.CheckState = CheckState.Unchecked Then
            treePos = CBILS_System
            ILSParent = "Rear Lower ILS"
            treeChildData = "ILS RearL Dimming"
            FunctArrayIndex(treePos, ILSParent, treeChildData)
            ' When overLoadBTN is set after the add, the box keeps reading Unchecked, so the next
            ' click takes the add path again.
            If overLoadBTN Then
                Exit Sub
            End If
            ' Setting CheckState from code raises no Click, so this assignment does not run the
            ' handler again.
            cbILSRLDimming.CheckState = CheckState.Checked
        Else
            cbILSRLDimming.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' This is the same toggle as the dimming box, for "ILS RearL Light Cutoff". The search text
    ''' and the added text must stay identical, or the search would not match what was added.
    ''' </summary>
    Private Sub cbILSRLCutOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbILSRLCutOff.Click
        If cbILSRLCutOff.CheckState = CheckState.Checked Then
            SearchSet = True
            findString = "ILS RearL Light Cutoff"
            SearchTree()
        End If

        If cbILSRLCutOff.CheckState = CheckState.Unchecked Then
            treePos = CBILS_System
            ILSParent = "Rear Lower ILS"
            treeChildData = "ILS RearL Light Cutoff"
            FunctArrayIndex(treePos, ILSParent, treeChildData)
            If overLoadBTN Then
                Exit Sub
            End If
            cbILSRLCutOff.CheckState = CheckState.Checked
        Else
            cbILSRLCutOff.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' This is the same toggle, for "ILS RearL Work Light" under "Rear Lower ILS".
    ''' </summary>
    Private Sub cbILSRLWorkLight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbILSRLWorkLight.Click
        If cbILSRLWorkLight.CheckState = CheckState.Checked Then
            SearchSet = True
            findString = "ILS RearL Work Light"
            SearchTree()
        End If

        If cbILSRLWorkLight.CheckState = CheckState.Unchecked Then
            ' treePos, ILSParent and treeChildData are set only on the add path. The search path
            ' sets SearchSet and findString instead.
            treePos = CBILS_System
            ILSParent = "Rear Lower ILS"
            treeChildData = "ILS RearL Work Light"
            FunctArrayIndex(treePos, ILSParent, treeChildData)
            If overLoadBTN Then
                Exit Sub
            End If
            cbILSRLWorkLight.CheckState = CheckState.Checked
        Else
            cbILSRLWorkLight.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' This is the same toggle, for "ILS RearL Cruise Light". Unlike the front SIFZ combo, this
    ''' handler does not call clearcbILSCruise.
    ''' </summary>
    Private Sub cbILSRLCruiseLight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbILSRLCruiseLight.Click
        If cbILSRLCruiseLight.CheckState = CheckState.Checked Then
            SearchSet = True
            findString = "ILS RearL Cruise Light"
            SearchTree()
        End If

        If cbILSRLCruiseLight.CheckState = CheckState.Unchecked Then
            treePos = CBILS_System
            ILSParent = "Rear Lower ILS"
            treeChildData = "ILS RearL Cruise Light"
            FunctArrayIndex(treePos, ILSParent, treeChildData)
            If overLoadBTN Then
                Exit Sub
            End If
            cbILSRLCruiseLight.CheckState = CheckState.Checked
        Else
            cbILSRLCruiseLight.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' This mirrors the rear lower group box, for gbILSRearU and a "Rear Upper ILS" node under the
    ''' CBILS_System root.
    ''' </summary>
    Private Sub cbRUpperILS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbRUpperILS.Click
        If cbRUpperILS.CheckState = CheckState.Checked Then
            gbILSRearU.Enabled = True
            ' The rear upper child handlers pass "Rear Upper ILS" as ILSParent, so this text must
            ' match theirs.
            node = New TreeNode("Rear Upper ILS")
            BtnCfgView.Nodes(CBILS_System).Nodes.Add(node)
            BtnCfgView.ExpandAll()
        End If

        If cbRUpperILS.CheckState = CheckState.Unchecked Then
            gbILSRearU.Enabled = False
            CheckBoxEnable("Rear Upper ILS")

            SearchSet = True
            findString = "Rear Upper ILS"
            SearchTree()

            ' As with the rear lower group, ButtonFuctionScan runs after the search for the group
            ' name.
            ButtonFuctionScan()
        End If
    End Sub

    Private Sub cbILSRUIntersection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbILSRUIntersection.SelectedIndexChanged
        Dim patPosition As String
        Dim patPos As Integer

        ' The rear upper intersection combo keeps its own ilsRUInterFlag and ilsRUInterPosition,
        ' as the rear lower pair does.
        ilsRUPrePosition = ilsRUInterPosition
        If ilsRUInterFlag = -1 Then

            SearchSet = True
            ' With ilsRUInterPosition 1 and the flag at -1, choosing index 2 searches for "ILS
            ' Rear Upper Intersection 1", then adds "ILS Rear Upper Intersection 2".
            findString = "ILS Rear Upper Intersection " & ilsRUPrePosition
            SearchTree()
            ilsRUInterFlag = 0
        End If

        If cmbILSRUIntersection.SelectedIndex = 0 Then
        Else
            If ilsRUInterFlag = 0 Then
                ILSParent = "Rear Upper ILS"
                patPos = CBILS_System
                ' The index is stored before the overLoadBTN test, so it changes even when the
                ' flag stays 0.
                ilsRUInterPosition = cmbILSRUIntersection.SelectedIndex
                patPosition = "ILS Rear Upper Intersection " & ilsRUInterPosition
                FunctArrayIndex(patPos, ILSParent, patPosition)
                If overLoadBTN Then
                    Exit Sub
                End If
                ilsRUInterFlag = -1
            End If
        End If
    End Sub

    Private Sub cbILSRUPattern_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbILSRUPattern.SelectedIndexChanged
        Dim patPosition As String
        Dim patPos As Integer

        ' ilsRUPrePosition is shared with the intersection combo, but it is set and read within
        ' this one call.
        ilsRUPrePosition = ilsRUPosition
        If ilsRUFlag = -1 Then

            SearchSet = True
            ' With ilsRUPosition 1 and the flag at -1, choosing index 3 searches for "ILS Rear
            ' Upper Pattern 1", adds "ILS Rear Upper Pattern 3", records 3 and sets the flag back
            ' to -1.
            findString = "ILS Rear Upper Pattern " & ilsRUPrePosition
            SearchTree()
            ilsRUFlag = 0
        End If

        ' Index 0 ends the change after the search and adds no entry.
        If cmbILSRUPattern.SelectedIndex = 0 Then
        Else
            If ilsRUFlag = 0 Then
                ILSParent = "Rear Upper ILS"
                patPos = CBILS_System
                ilsRUPosition = cmbILSRUPattern.SelectedIndex
                patPosition = "ILS Rear Upper Pattern " & ilsRUPosition
                FunctArrayIndex(patPos, ILSParent, patPosition)
                If overLoadBTN Then
                    Exit Sub
                End If
                ilsRUFlag = -1
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the checkbox toggle, for "ILS RearU Dimming" under "Rear Upper ILS".
    ''' </summary>
    Private Sub cbILSRUDimming_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbILSRUDimming.Click
        If cbILSRUDimming.CheckState = CheckState.Checked Then
            SearchSet = True
            findString = "ILS RearU Dimming"
            SearchTree()
        End If

        If cbILSRUDimming.CheckState = CheckState.Unchecked Then
            treePos = CBILS_System
            ILSParent = "Rear Upper ILS"
            treeChildData = "ILS RearU Dimming"
            FunctArrayIndex(treePos, ILSParent, treeChildData)
            If overLoadBTN Then
                Exit Sub
            End If
            cbILSRUDimming.CheckState = CheckState.Checked
        Else
            cbILSRUDimming.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' The entry text here is "ILS URear Light Cutoff", not the "RearU" form used by the other rear
    ''' upper boxes. Both the search and the add use it, so any lookup by name must use this
    ''' spelling.
    ''' </summary>
    Private Sub cbILSRUCutOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbILSRUCutOff.Click
        If cbILSRUCutOff.CheckState = CheckState.Checked Then
            SearchSet = True
            findString = "ILS URear Light Cutoff"
            SearchTree()
        End If

        If cbILSRUCutOff.CheckState = CheckState.Unchecked Then
            treePos = CBILS_System
            ILSParent = "Rear Upper ILS"
            treeChildData = "ILS URear Light Cutoff"
            FunctArrayIndex(treePos, ILSParent, treeChildData)
            If overLoadBTN Then
                Exit Sub
            End If
            cbILSRUCutOff.CheckState = CheckState.Checked
        Else
            cbILSRUCutOff.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' This is the same toggle, for "ILS RearU Work Light" under "Rear Upper ILS".
    ''' </summary>
    Private Sub cbILSRUWorkLight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbILSRUWorkLight.Click
        If cbILSRUWorkLight.CheckState = CheckState.Checked Then
            SearchSet = True
            findString = "ILS RearU Work Light"
            SearchTree()
        End If

        If cbILSRUWorkLight.CheckState = CheckState.Unchecked Then
            treePos = CBILS_System
            ILSParent = "Rear Upper ILS"
            treeChildData = "ILS RearU Work Light"
            FunctArrayIndex(treePos, ILSParent, treeChildData)
            If overLoadBTN Then
                Exit Sub
            End If
            cbILSRUWorkLight.CheckState = CheckState.Checked
        Else
            cbILSRUWorkLight.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' This is the same toggle, for "ILS RearU Cruise Light". It is separate from the rear lower
    ''' cruise-light box and its entry.
    ''' </summary>
    Private Sub cbILSRUCruiseLight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbILSRUCruiseLight.Click
        If cbILSRUCruiseLight.CheckState = CheckState.Checked Then
            SearchSet = True
            findString = "ILS RearU Cruise Light"
            SearchTree()
        End If

        If cbILSRUCruiseLight.CheckState = CheckState.Unchecked Then
            treePos = CBILS_System
            ILSParent = "Rear Upper ILS"
            treeChildData = "ILS RearU Cruise Light"
            FunctArrayIndex(treePos, ILSParent, treeChildData)
            If overLoadBTN Then
                Exit Sub
            End If
            cbILSRUCruiseLight.CheckState = CheckState.Checked
        Else
            cbILSRUCruiseLight.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' This works like the ILS group boxes but adds "CN SignalMaster Front" under the CBSpectraLux
    ''' root and enables gbSpecSMFront.
    ''' </summary>
    Private Sub cbspecFSM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbspecFSM.Click
        If cbspecFSM.CheckState = CheckState.Checked Then
            gbSpecSMFront.Enabled = True
            node = New TreeNode("CN SignalMaster Front")
            ' CBSpectraLux must be a valid top-level index in BtnCfgView, as CBILS_System must be
            ' for the ILS groups.
            BtnCfgView.Nodes(CBSpectraLux).Nodes.Add(node)
            BtnCfgView.ExpandAll()
        End If

        If cbspecFSM.CheckState = CheckState.Unchecked Then
            gbSpecSMFront.Enabled = False
            CheckBoxEnable("CN SignalMaster Front")

            SearchSet = True
            findString = "CN SignalMaster Front"
            SearchTree()

            ButtonFuctionScan()
        End If
    End Sub

    ''' <summary>
    ''' The front SignalMaster pattern combo keeps specFFlag and specFPosition.
    ''' The flag is -1 after a successful add and 0 otherwise.
    ''' </summary>
    Private Sub cbSpecFSMPattern_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSpecFSMPattern.SelectedIndexChanged
        Dim patPosition As String
        Dim patPos As Integer

        ' specFPrePosition is shared with the front intersection combo, but it is set and read
        ' only within this call.
        specFPrePosition = specFPosition
        If specFFlag = -1 Then

            SearchSet = True
            ' With specFPosition 2 and the flag at -1, choosing index 1 searches for "CN SM Front
            ' Pattern 2", then adds "CN SM Front Pattern 1".
            findString = "CN SM Front Pattern " & specFPrePosition
            SearchTree()
            specFFlag = 0
        End If

        If cmbSpecFSMPattern.SelectedIndex = 0 Then
        Else
            If specFFlag = 0 Then
                ILSParent = "CN SignalMaster Front"
                ' patPos selects the CBSpectraLux root, and ILSParent names the node added by
                ' cbspecFSM.
                patPos = CBSpectraLux
                specFPosition = cmbSpecFSMPattern.SelectedIndex
                patPosition = "CN SM Front Pattern " & specFPosition
                FunctArrayIndex(patPos, ILSParent, patPosition)
                If overLoadBTN Then
                    Exit Sub
                End If
                ' The flag is set to -1 only after FunctArrayIndex returns with overLoadBTN clear.
                specFFlag = -1
            End If
        End If
    End Sub

    ''' <summary>
    ''' The rear pattern combo keeps specRFlag and specRPosition. ILSParent must match the "CN
    ''' SignalMaster Rear" node that cbspecRSM adds.
    ''' </summary>
    Private Sub cbSpecRSMPattern_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSpecRSMPattern.SelectedIndexChanged
        Dim patPosition As String
        Dim patPos As Integer

        specRPrePosition = specRPosition
        If specRFlag = -1 Then

            SearchSet = True
            ' With specRPosition 3 and the flag at -1, choosing index 0 searches for "CN SM Rear
            ' Pattern 3", adds nothing and leaves the flag at 0.
            findString = "CN SM Rear Pattern " & specRPrePosition
            SearchTree()
            specRFlag = 0
        End If

        If cmbSpecRSMPattern.SelectedIndex = 0 Then
        Else
            If specRFlag = 0 Then
                ILSParent = "CN SignalMaster Rear"
                patPos = CBSpectraLux
                ' specRPosition is recorded before the overLoadBTN test, so an early exit still
                ' updates it.
                specRPosition = cmbSpecRSMPattern.SelectedIndex
                patPosition = "CN SM Rear Pattern " & specRPosition
                FunctArrayIndex(patPos, ILSParent, patPosition)
                If overLoadBTN Then
                    Exit Sub
                End If
                specRFlag = -1
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the front intersection combo. It keeps its own specFInterFlag and
    ''' specFInterPosition, so a change here searches for the entry this combo added.
    ''' </summary>
    Private Sub specFSMIntersection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSpecFSMIntersection.SelectedIndexChanged
        Dim patPosition As String
        Dim patPos As Integer

        ' The front pattern and intersection combos share specFPrePosition. Each handler
        ' overwrites it before reading it.
        specFPrePosition = specFInterPosition
        If specFInterFlag = -1 Then

            SearchSet = True
            findString = "CN SM Front Intersection " & specFPrePosition
            SearchTree()
            specFInterFlag = 0
        End If

        If cmbSpecFSMIntersection.SelectedIndex = 0 Then
        Else
            If specFInterFlag = 0 Then
                ILSParent = "CN SignalMaster Front"
                patPos = CBSpectraLux
                ' The new index is stored even when overLoadBTN stops the handler, but the flag
                ' then stays 0, so it is not searched for later.
                specFInterPosition = cmbSpecFSMIntersection.SelectedIndex
                patPosition = "CN SM Front Intersection " & specFInterPosition
                FunctArrayIndex(patPos, ILSParent, patPosition)
                If overLoadBTN Then
                    Exit Sub
                End If
                specFInterFlag = -1
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the rear intersection combo. It keeps its own specRInterFlag and specRInterPosition,
    ''' apart from the rear pattern combo's.
    ''' </summary>
    Private Sub cbSpecRSMIntersection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSpecRSMIntersection.SelectedIndexChanged
        Dim patPosition As String
        Dim patPos As Integer

        specRPrePosition = specRInterPosition
        If specRInterFlag = -1 Then

            SearchSet = True
            ' With specRInterPosition 1 and the flag at -1, any change first searches for "CN SM
            ' Rear Intersection 1".
            findString = "CN SM Rear Intersection " & specRPrePosition
            SearchTree()
            specRInterFlag = 0
        End If

        If cmbSpecRSMIntersection.SelectedIndex = 0 Then
        Else
            If specRInterFlag = 0 Then
                ILSParent = "CN SignalMaster Rear"
                patPos = CBSpectraLux
                specRInterPosition = cmbSpecRSMIntersection.SelectedIndex
                patPosition = "CN SM Rear Intersection " & specRInterPosition
                FunctArrayIndex(patPos, ILSParent, patPosition)
                If overLoadBTN Then
                    Exit Sub
                End If
                ' The rear intersection flag is set to -1 only on an add that did not set
                ' overLoadBTN.
                specRInterFlag = -1
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the checkbox toggle, under "CN SignalMaster Front" at the CBSpectraLux root, for "CN
    ''' SignalMaster White Cutoff".
    ''' </summary>
    Private Sub cbSpecFSMWLCutoff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSpecFSMWLCutoff.Click
        If cbSpecFSMWLCutoff.CheckState = CheckState.Checked Then
            SearchSet = True
            findString = "CN SignalMaster White Cutoff"
            SearchTree()
        End If

        If cbSpecFSMWLCutoff.CheckState = CheckState.Unchecked Then
            treePos = CBSpectraLux
            ILSParent = "CN SignalMaster Front"
            treeChildData = "CN SignalMaster White Cutoff"
            FunctArrayIndex(treePos, ILSParent, treeChildData)
            If overLoadBTN Then
                Exit Sub
            End If
            cbSpecFSMWLCutoff.CheckState = CheckState.Checked
        Else
            cbSpecFSMWLCutoff.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' This is the same toggle, for "CN SignalMaster Scene Light".
    ''' </summary>
    Private Sub cbSpecFSMSceneLight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSpecFSMSceneLight.Click
        If cbSpecFSMSceneLight.CheckState = CheckState.Checked Then
            SearchSet = True
            findString = "CN SignalMaster Scene Light"
            SearchTree()
        End If

        If cbSpecFSMSceneLight.CheckState = CheckState.Unchecked Then
            treePos = CBSpectraLux
            ILSParent = "CN SignalMaster Front"
            treeChildData = "CN SignalMaster Scene Light"
            FunctArrayIndex(treePos, ILSParent, treeChildData)
            If overLoadBTN Then
                Exit Sub
            End If
            cbSpecFSMSceneLight.CheckState = CheckState.Checked

        Else
            cbSpecFSMSceneLight.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' This is the same toggle, for "CN SignalMaster Front Dimming".
    ''' </summary>
    Private Sub cbSpecFSMDimming_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSpecFSMDimming.Click
        If cbSpecFSMDimming.CheckState = CheckState.Checked Then
            SearchSet = True
            findString = "CN SignalMaster Front Dimming"
            SearchTree()
        End If

        If cbSpecFSMDimming.CheckState = CheckState.Unchecked Then
            treePos = CBSpectraLux
            ILSParent = "CN SignalMaster Front"
            treeChildData = "CN SignalMaster Front Dimming"
            FunctArrayIndex(treePos, ILSParent, treeChildData)
            If overLoadBTN Then
                Exit Sub
            End If
            cbSpecFSMDimming.CheckState = CheckState.Checked
        Else
            cbSpecFSMDimming.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' This is the same toggle, for "CN SignalMaster Takedown". This handler does not touch the
    ''' flashing takedown box, and that box's handler does not touch this one.
    ''' </summary>
    Private Sub cbSpecFSMTakedown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSpecFSMTakedown.Click
        If cbSpecFSMTakedown.CheckState = CheckState.Checked Then
            SearchSet = True
            findString = "CN SignalMaster Takedown"
            SearchTree()
        End If

        If cbSpecFSMTakedown.CheckState = CheckState.Unchecked Then
            treePos = CBSpectraLux
            ILSParent = "CN SignalMaster Front"
            treeChildData = "CN SignalMaster Takedown"
            FunctArrayIndex(treePos, ILSParent, treeChildData)
            If overLoadBTN Then
                Exit Sub
            End If
            cbSpecFSMTakedown.CheckState = CheckState.Checked
        Else
            cbSpecFSMTakedown.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' This is the same toggle, for "CN SignalMaster Flashing Takedown".
    ''' </summary>
    Private Sub cbSpecFSMFlashTD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSpecFSMFlashTD.Click
        If cbSpecFSMFlashTD.CheckState = CheckState.Checked Then
            SearchSet = True
            findString = "CN SignalMaster Flashing Takedown"
            SearchTree()
        End If

        If cbSpecFSMFlashTD.CheckState = CheckState.Unchecked Then
            treePos = CBSpectraLux
            ILSParent = "CN SignalMaster Front"
            treeChildData = "CN SignalMaster Flashing Takedown"
            FunctArrayIndex(treePos, ILSParent, treeChildData)
            If overLoadBTN Then
                Exit Sub
            End If
            cbSpecFSMFlashTD.CheckState = CheckState.Checked
        Else
            cbSpecFSMFlashTD.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' "CN SignalMaster Front Cutoff" is a separate entry from the white cutoff box's "CN
    ''' SignalMaster White Cutoff", and each box searches only for its own text.
    ''' </summary>
    Private Sub cbSpecFSMFLCutoff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSpecFSMFLCutoff.Click
        If cbSpecFSMFLCutoff.CheckState = CheckState.Checked Then
            SearchSet = True
            findString = "CN SignalMaster Front Cutoff"
            SearchTree()
        End If

        If cbSpecFSMFLCutoff.CheckState = CheckState.Unchecked Then
            treePos = CBSpectraLux
            ILSParent = "CN SignalMaster Front"
            treeChildData = "CN SignalMaster Front Cutoff"
            FunctArrayIndex(treePos, ILSParent, treeChildData)
            If overLoadBTN Then
                Exit Sub
            End If
            cbSpecFSMFLCutoff.CheckState = CheckState.Checked
        Else
            cbSpecFSMFLCutoff.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' This is the same toggle, for "CN SignalMaster Scene Left".
    ''' </summary>
    Private Sub cbSpecFSMSceneLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSpecFSMSceneLeft.Click
        If cbSpecFSMSceneLeft.CheckState = CheckState.Checked Then
            SearchSet = True
            findString = "CN SignalMaster Scene Left"
            SearchTree()
        End If

        If cbSpecFSMSceneLeft.CheckState = CheckState.Unchecked Then
            treePos = CBSpectraLux
            ILSParent = "CN SignalMaster Front"
            treeChildData = "CN SignalMaster Scene Left"
            FunctArrayIndex(treePos, ILSParent, treeChildData)
            If overLoadBTN Then
                Exit Sub
            End If
            cbSpecFSMSceneLeft.CheckState = CheckState.Checked
        Else
            cbSpecFSMSceneLeft.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' This is the same toggle, for "CN SignalMaster Scene Right". The left and right scene boxes
    ''' are handled independently.
    ''' </summary>
    Private Sub cbSpecFSMSceneRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSpecFSMSceneRight.Click
        If cbSpecFSMSceneRight.CheckState = CheckState.Checked Then
            SearchSet = True
            findString = "CN SignalMaster Scene Right"
            SearchTree()
        End If

        If cbSpecFSMSceneRight.CheckState = CheckState.Unchecked Then
            treePos = CBSpectraLux
            ILSParent = "CN SignalMaster Front"
            treeChildData = "CN SignalMaster Scene Right"
            FunctArrayIndex(treePos, ILSParent, treeChildData)
            If overLoadBTN Then
                Exit Sub
            End If
            cbSpecFSMSceneRight.CheckState = CheckState.Checked
        Else
            cbSpecFSMSceneRight.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' This is the same toggle, for "CN SignalMaster Steady Burn".
    ''' </summary>
    Private Sub cbSpecFSMSteadyBurn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSpecFSMSteadyBurn.Click
        If cbSpecFSMSteadyBurn.CheckState = CheckState.Checked Then
            SearchSet = True
            findString = "CN SignalMaster Steady Burn"
            SearchTree()
        End If

        If cbSpecFSMSteadyBurn.CheckState = CheckState.Unchecked Then
            treePos = CBSpectraLux
            ILSParent = "CN SignalMaster Front"
            treeChildData = "CN SignalMaster Steady Burn"
            FunctArrayIndex(treePos, ILSParent, treeChildData)
            If overLoadBTN Then
                Exit Sub
            End If
            cbSpecFSMSteadyBurn.CheckState = CheckState.Checked
        Else
            cbSpecFSMSteadyBurn.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' This is the same toggle, for "CN SignalMaster Front Cruise". Its entry text differs from the
    ''' ILS cruise-light names.
    ''' </summary>
    Private Sub cbSpecFSMCruiseLight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSpecFSMCruiseLight.Click
        If cbSpecFSMCruiseLight.CheckState = CheckState.Checked Then
            SearchSet = True
            findString = "CN SignalMaster Front Cruise"
            SearchTree()
        End If

        If cbSpecFSMCruiseLight.CheckState = CheckState.Unchecked Then
            treePos = CBSpectraLux
            ILSParent = "CN SignalMaster Front"
            treeChildData = "CN SignalMaster Front Cruise"
            FunctArrayIndex(treePos, ILSParent, treeChildData)
            If overLoadBTN Then
                Exit Sub
            End If
            cbSpecFSMCruiseLight.CheckState = CheckState.Checked
        Else
            cbSpecFSMCruiseLight.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' This mirrors the front SignalMaster group box, for gbSpecSMRear. The rear pattern and
    ''' intersection combos use "CN SignalMaster Rear", the text given to this node, as ILSParent.
    ''' </summary>
    Private Sub cbspecRSM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbspecRSM.Click
        If cbspecRSM.CheckState = CheckState.Checked Then
            gbSpecSMRear.Enabled = True
            node = New TreeNode("CN SignalMaster Rear")
            BtnCfgView.Nodes(CBSpectraLux).Nodes.Add(node)
            BtnCfgView.ExpandAll()
        End If

        ' Unchecking runs CheckBoxEnable, SearchTree and then ButtonFuctionScan on "CN
        ' SignalMaster Rear", the same order as the other group boxes.
        If cbspecRSM.CheckState = CheckState.Unchecked Then
            gbSpecSMRear.Enabled = False
            CheckBoxEnable("CN SignalMaster Rear")

            SearchSet = True
            findString = "CN SignalMaster Rear"
            SearchTree()

            ButtonFuctionScan()
        End If
    End Sub

End Class
