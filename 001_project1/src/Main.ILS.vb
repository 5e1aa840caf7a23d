' Event handlers of the Main form that keep the configuration tree BtnCfgView in step with the ILS
' section of the form, adding or removing named child entries under the node at index
' CBILS_System. Entries are added through FunctArrayIndex with a parent name and a child text.
' They are removed by setting SearchSet and findString and then calling SearchTree, so those two
' form-level fields must be set just before each search. The front-type boxes cbSIFZ and cbFILS
' exclude each other and record the choice in ILSType, which decides whether a feature box toggles
' one fixed entry under "Front ILS" or opens a combo box whose numbered levels go under "Front
' SIFZ". After each FunctArrayIndex call the handlers test overLoadBTN and, when it is True, skip
' the state change that would normally follow.
Imports System.Xml.XPath
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.win32

Partial Public Class Main
    Inherits System.Windows.Forms.Form


    ' Flash or Pulse
    Private Sub rbExtDblFlash_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbExtDblFlash.Click

        ' Each of the five relay radio buttons runs these same two lines: it sets relayPIDFlag to
        ' 1 and passes ExtRelayTree the node index CBExternal_Relay with its own mode label. A new
        ' mode needs a new handler of this shape with a different label.
        relayPIDFlag = 1
        ExtRelayTree(CBExternal_Relay, "Double Flash")

    End Sub
    Private Sub rbExtQuadFlash_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbExtQuadFlash.Click

        relayPIDFlag = 1
        ExtRelayTree(CBExternal_Relay, "Quad Flash")

    End Sub
    Private Sub rbExtRandomFlash_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbExtRandomFlash.Click

        relayPIDFlag = 1
        ExtRelayTree(CBExternal_Relay, "Random Flash")

    End Sub
    Private Sub rbExtSteadyPulse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbExtSteadyPulse.Click

        relayPIDFlag = 1
        ExtRelayTree(CBExternal_Relay, "Steady Pulse")

    End Sub
    Private Sub rbExtVariFlash_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbExtVariFlash.Click

        relayPIDFlag = 1
        ExtRelayTree(CBExternal_Relay, "Variable Flash")

    End Sub

    ''' <summary>
    ''' This method has no Handles clause, so its declaration ties it to no control; it only clears
    ''' the form-level showPop flag.
    ''' </summary>
    Private Sub PBToolTip_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        showPop = False

    End Sub

    Private Sub cmbILSFPattern_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbILSFPattern.SelectedIndexChanged

        ' ilsfPosition still holds the index added by the previous call, so it is copied here
        ' before the lines below overwrite it. ilsfPrePosition is shared with cmbILSFIntersection,
        ' which is why each handler reloads it on entry.
        ilsfPrePosition = ilsfPosition

        ' ilsFFlag is -1 only while an entry added by this combo is in the tree, so every index
        ' change first removes that entry. Example: choosing 2 adds "ILS Front Pattern 2";
        ' choosing 3 next removes "ILS Front Pattern 2" here and then adds "ILS Front Pattern 3"
        ' below.
        If ilsFFlag = -1 Then
            SearchSet = True 'searchspecial function
            findString = "ILS Front Pattern " & ilsfPrePosition
            SearchTree()
            ilsFFlag = 0
        End If

        ' Index 0 adds nothing. Choosing it after the removal above leaves no pattern entry in the
        ' tree and ilsFFlag at 0, while ilsfPosition keeps the old index.
        If cmbILSFPattern.SelectedIndex = 0 Then

        Else
            If ilsFFlag = 0 Then

                ' This local treePos hides the form-level treePos that the other handlers set, so
                ' that field keeps whatever value it had before this call.
                Dim treePos As Integer = CBILS_System
                ' The position is stored before the add. If overLoadBTN stops the handler,
                ' ilsfPosition already holds the new index, so the flag, not the position, decides
                ' whether a later removal happens.
                ilsfPosition = cmbILSFPattern.SelectedIndex
                Dim childdatatext As String = "ILS Front Pattern " & ilsfPosition
                ' The parent comes from ILSType, so the pattern goes under "Front SIFZ" or "Front
                ' ILS", whichever front box was clicked last.
                ILSParent = ILSType

                FunctArrayIndex(treePos, ILSParent, childdatatext)

                ' Returning before the flag is set leaves ilsFFlag at 0, so the next index change
                ' does not try to remove an entry for this index.
                If overLoadBTN = True Then Exit Sub

                ' Marks that the entry for ilsfPosition is now in the tree, so the removal step at
                ' the top of the next call runs.
                ilsFFlag = -1

            End If

        End If

    End Sub

    Private Sub cmbILSFIntersection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbILSFIntersection.SelectedIndexChanged

        ' This follows the same scheme as cmbILSFPattern, with its own ilsFInterFlag and
        ' ilsfInterPosition, so each combo box removes only its own entry.
        ilsfPrePosition = ilsfInterPosition

        If ilsFInterFlag = -1 Then
            SearchSet = True 'searchspecial function
            findString = "ILS Front Intersection " & ilsfPrePosition
            SearchTree()
            ilsFInterFlag = 0
        End If

        If cmbILSFIntersection.SelectedIndex = 0 Then

        Else
            If ilsFInterFlag = 0 Then

                Dim treePos As Integer = CBILS_System
                ' As in cmbILSFPattern, the position is stored before the add, and ilsFInterFlag
                ' alone decides whether the next change removes anything.
                ilsfInterPosition = cmbILSFIntersection.SelectedIndex
                Dim childdatatext As String = "ILS Front Intersection " & ilsfInterPosition
                ILSParent = ILSType

                FunctArrayIndex(treePos, ILSParent, childdatatext)

                ' Returning here keeps ilsFInterFlag at 0, so no removal is tried for this index
                ' on the next change.
                If overLoadBTN = True Then Exit Sub

                ilsFInterFlag = -1

            End If

        End If

    End Sub

    Private Sub cbILSFDimming_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbILSFDimming.Click

        treePos = CBILS_System

        ' The state is read before this handler changes it. Checked means the item is on and is
        ' being removed, and Unchecked means it is being added. The handler sets the new state
        ' itself at the end.
        If cbILSFDimming.CheckState = CheckState.Checked Then
            SearchSet = True 'searchspecial function
            findString = "ILS Front Dimming"
            SearchTree()
        End If

        If cbILSFDimming.CheckState = CheckState.Unchecked Then
            ' The parent follows ILSType, so this box files its entry under whichever front type
            ' is active. Both front-type handlers set ILSType to "" when their box is unchecked,
            ' and the parent is then empty.
            ILSParent = ILSType
            treeChildData = "ILS Front Dimming"

            FunctArrayIndex(treePos, ILSParent, treeChildData)

            ' When overLoadBTN is True the handler returns with the box still unchecked, so the
            ' next click takes the add path again.
            If overLoadBTN = True Then
                Exit Sub
            Else
                cbILSFDimming.CheckState = CheckState.Checked
            End If
        Else
            ' This runs only on the removal path: the If on Unchecked above was false because the
            ' box was still Checked when it was tested.
            cbILSFDimming.CheckState = CheckState.Unchecked
        End If

    End Sub

    Private Sub cbILSFLCutOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbILSFLCutOff.Click

        treePos = CBILS_System

        ' This is the same add-or-remove toggle as cbILSFDimming. The text searched for on removal
        ' and the text added below are kept identical.
        If cbILSFLCutOff.CheckState = CheckState.Checked Then
            SearchSet = True 'searchspecial function
            findString = "ILS Front Light Cutoff"
            SearchTree()
        End If

        If cbILSFLCutOff.CheckState = CheckState.Unchecked Then
            ' As with dimming, the parent is read from ILSType rather than a fixed name.
            ILSParent = ILSType
            treeChildData = "ILS Front Light Cutoff"

            FunctArrayIndex(treePos, ILSParent, treeChildData)

            If overLoadBTN = True Then
                Exit Sub
            Else
                cbILSFLCutOff.CheckState = CheckState.Checked
            End If
        Else
            cbILSFLCutOff.CheckState = CheckState.Unchecked
        End If

    End Sub

    Private Sub cbILSFlashingTD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbILSFlashingTD.Click

        treePos = CBILS_System

        ' The label here starts with "ILS Flashing" rather than "ILS Front", and removal and
        ' addition use the same text.
        If cbILSFlashingTD.CheckState = CheckState.Checked Then
            SearchSet = True 'searchspecial function
            findString = "ILS Flashing Takedown"
            SearchTree()
        End If

        If cbILSFlashingTD.CheckState = CheckState.Unchecked Then
            ' The parent follows ILSType, as for the other front feature boxes in this group.
            ILSParent = ILSType
            treeChildData = "ILS Flashing Takedown"

            FunctArrayIndex(treePos, ILSParent, treeChildData)

            If overLoadBTN = True Then
                Exit Sub
            Else
                cbILSFlashingTD.CheckState = CheckState.Checked
            End If
        Else
            cbILSFlashingTD.CheckState = CheckState.Unchecked
        End If

    End Sub

    Private Sub cbILSFWhiteCutOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbILSFWhiteCutOff.Click

        treePos = CBILS_System

        ' Removal and addition both use "ILS White Light Cutoff", which keeps the pair matched.
        If cbILSFWhiteCutOff.CheckState = CheckState.Checked Then
            SearchSet = True 'searchspecial function
            findString = "ILS White Light Cutoff"
            SearchTree()
        End If

        If cbILSFWhiteCutOff.CheckState = CheckState.Unchecked Then
            ' The parent follows ILSType, as for the other front feature boxes.
            ILSParent = ILSType
            treeChildData = "ILS White Light Cutoff"

            FunctArrayIndex(treePos, ILSParent, treeChildData)

            If overLoadBTN = True Then
                Exit Sub
            Else
                cbILSFWhiteCutOff.CheckState = CheckState.Checked
            End If
        Else
            cbILSFWhiteCutOff.CheckState = CheckState.Unchecked
        End If

    End Sub

    Private Sub cbSIFZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSIFZ.Click

        treePos = CBILS_System
        ' ILSType and ILSParent are set before the state is tested. Even the unchecking path runs
        ' with "Front SIFZ" in them until ILSType is cleared at the end.
        ILSType = "Front SIFZ"
        ILSParent = "Front SIFZ"
        ' Setting Checked in code does not raise the other box's Click event. The other type's
        ' tree node is therefore removed below by searching for "Front ILS", not by its own
        ' handler.
        cbFILS.Checked = False

        ' Unlike the feature boxes, this handler never writes its own CheckState, so the branch
        ' taken follows the state the box already shows when the handler runs.
        If cbSIFZ.CheckState = CheckState.Checked Then
            gbILSFront.Enabled = True

            node = New System.Windows.Forms.TreeNode("Front SIFZ")
            ' The "Front SIFZ" node is added directly under the ILS node. "Front SIFZ" is also the
            ' parent name the SIFZ combo handlers pass to FunctArrayIndex.
            BtnCfgView.Nodes(CBILS_System).Nodes.Add(node)
            BtnCfgView.ExpandAll()
            SearchSet = True 'searchspecial function
            findString = "Front ILS"
            SearchTree()
            ' CheckBoxEnable receives the name of the type being replaced, while the unchecking
            ' path below passes this box's own type name.
            CheckBoxEnable("Front ILS")


        End If

        If cbSIFZ.CheckState = CheckState.Unchecked Then
            gbILSFront.Enabled = False
            cbFILS.Enabled = True
            CheckBoxEnable("Front SIFZ")
            SearchSet = True 'searchspecial function
            findString = "Front SIFZ"
            SearchTree()
            ButtonFuctionScan()
            ' Clearing ILSType sends later feature-box clicks down their Front ILS branch, since
            ' they test only for "Front SIFZ". It also leaves the front feature boxes an empty
            ' parent name.
            ILSType = ""


        End If

    End Sub

    Private Sub cbFILS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFILS.Click

        treePos = CBILS_System
        ILSType = "Front ILS"
        ILSParent = "Front ILS"
        ' This mirrors cbSIFZ_Click with the two type names swapped: it adds a "Front ILS" node
        ' and removes "Front SIFZ".
        cbSIFZ.Checked = False

        If cbFILS.CheckState = CheckState.Checked Then
            gbILSFront.Enabled = True

            node = New System.Windows.Forms.TreeNode("Front ILS")
            BtnCfgView.Nodes(CBILS_System).Nodes.Add(node)
            BtnCfgView.ExpandAll()
            SearchSet = True 'searchspecial function
            findString = "Front SIFZ"
            SearchTree()
            CheckBoxEnable("Front SIFZ")
        End If

        If cbFILS.CheckState = CheckState.Unchecked Then
            gbILSFront.Enabled = False
            cbSIFZ.Enabled = True
            CheckBoxEnable("Front ILS")
            SearchSet = True 'searchspecial function
            findString = "Front ILS"
            SearchTree()
            ButtonFuctionScan()
            ILSType = ""


        End If

    End Sub

    '*****************************************************************************  Scene Light
    Private Sub cbScene_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbScene.Click

        treePos = CBILS_System

        ' In SIFZ mode the box only opens or closes cmbSIFZScene. The tree entry for a level is
        ' added by that combo's SelectedIndexChanged handler, not here.
        If ILSType = "Front SIFZ" Then

            If cbScene.CheckState = CheckState.Checked Then
                ' Closing clears all three possible levels, because nothing records which level
                ' was chosen. The combo keeps its old index while it is hidden.
                cbScene.CheckState = CheckState.Unchecked
                clearcbILSScene()
                cmbSIFZScene.Visible = False
                ' This restores the controls that CheckBoxEnable("SceneLight") changed when the
                ' combo was opened.
                CheckBoxEnable("SIFZ drop down")
            Else
                ' Presetting index 0 raises SelectedIndexChanged when the index actually changes,
                ' and that clears any Scene Light level entries; the box is not checked yet.
                cmbSIFZScene.SelectedIndex = 0
                cbScene.CheckState = CheckState.Checked
                CheckBoxEnable("SceneLight")
                cmbSIFZScene.Visible = True
                cmbSIFZScene.Select()
            End If

        Else

            ' On the Front ILS path there is a single fixed entry, "ILS Scene Light", toggled like
            ' the front feature boxes.
            If cbScene.CheckState = CheckState.Checked Then
                SearchSet = True 'searchspecial function
                findString = "ILS Scene Light"
                SearchTree()
            End If

            If cbScene.CheckState = CheckState.Unchecked Then
                ' The parent is fixed to "Front ILS" here, unlike the front feature boxes, which
                ' read ILSType.
                ILSParent = "Front ILS"
                treeChildData = "ILS Scene Light"

                FunctArrayIndex(treePos, ILSParent, treeChildData)

                If overLoadBTN = True Then
                    Exit Sub
                Else
                    cbScene.CheckState = CheckState.Checked
                End If
            Else
                cbScene.CheckState = CheckState.Unchecked
            End If

        End If

    End Sub

    ''' <summary>
    ''' Each of the three level names is removed in turn. SearchSet is set once and findString
    ''' changes before each SearchTree call, and all three levels are searched for whether or not
    ''' they are present.
    ''' </summary>
    Private Sub clearcbILSScene()
        SearchSet = True 'searchspecial function
        findString = "Scene Light 1"
        SearchTree()
        findString = "Scene Light 2"
        SearchTree()
        findString = "Scene Light 3"
        SearchTree()
    End Sub

    ''' <summary>
    ''' The parent is fixed to "Front SIFZ". In this file the combo is made visible only on the SIFZ
    ''' path of cbScene_Click.
    ''' </summary>
    Private Sub cmbSIFZScene_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSIFZScene.SelectedIndexChanged
        treePos = CBILS_System
        ILSParent = "Front SIFZ"

        Select Case cmbSIFZScene.SelectedIndex

            Case 0
                ' The box is checked once a level was chosen (cbScene presets index 0 before it
                ' checks the box). Then the other controls are restored and the box is unchecked.
                If cbScene.CheckState = CheckState.Checked Then
                    CheckBoxEnable("SIFZ drop down")
                    clearcbILSScene()
                    cbScene.CheckState = CheckState.Unchecked
                Else
                    clearcbILSScene()
                End If

            Case 1
                ' Clearing first keeps at most one Scene Light level in the tree. Example:
                ' choosing 1 and then 3 removes "Scene Light 1" here and adds "Scene Light 3".
                clearcbILSScene()
                treeChildData = "Scene Light 1"

                FunctArrayIndex(treePos, ILSParent, treeChildData)
                ' The box is checked even when overLoadBTN is True; in that case only the
                ' CheckBoxEnable call that restores the other controls is skipped.
                cbScene.CheckState = CheckState.Checked
                If overLoadBTN = True Then
                    Exit Select
                Else

                    CheckBoxEnable("SIFZ drop down")
                End If


            Case 2
                ' Clearing all three levels before adding level 2 keeps a single level entry.
                clearcbILSScene()
                treeChildData = "Scene Light 2"

                FunctArrayIndex(treePos, ILSParent, treeChildData)
                cbScene.CheckState = CheckState.Checked
                If overLoadBTN = True Then
                    Exit Select
                Else
                    CheckBoxEnable("SIFZ drop down")
                End If

            Case 3
                ' Clearing all three levels before adding level 3 keeps a single level entry.
                clearcbILSScene()
                treeChildData = "Scene Light 3"

                FunctArrayIndex(treePos, ILSParent, treeChildData)
                cbScene.CheckState = CheckState.Checked
                If overLoadBTN = True Then
                    Exit Select
                Else
                    CheckBoxEnable("SIFZ drop down")
                End If

        End Select

    End Sub

    '*****************************************************************************  Scene Left
    Private Sub cbILSSceneLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbILSSceneLeft.Click

        treePos = CBILS_System

        ' This uses the same two-mode scheme as cbScene_Click. cmbSIFZSceneL holds the SIFZ
        ' levels, and "ILS Scene Left" is the fixed entry otherwise.
        If ILSType = "Front SIFZ" Then

            If cbILSSceneLeft.CheckState = CheckState.Checked Then
                cbILSSceneLeft.CheckState = CheckState.Unchecked
                clearcbSIFZSceneL()
                cmbSIFZSceneL.Visible = False
                CheckBoxEnable("SIFZ drop down") 'restore use of combobox
            Else
                cmbSIFZSceneL.SelectedIndex = 0 'preset
                cbILSSceneLeft.CheckState = CheckState.Checked
                CheckBoxEnable("SceneLeft")  ' disable use of combobox
                cmbSIFZSceneL.Visible = True 'turn on ILS combobox
                cmbSIFZSceneL.Select()  ' highlight ILS combobox

            End If

        Else

            If cbILSSceneLeft.CheckState = CheckState.Checked Then
                SearchSet = True 'searchspecial function
                findString = "ILS Scene Left"
                SearchTree()
            End If

            If cbILSSceneLeft.CheckState = CheckState.Unchecked Then
                ' The parent is fixed to "Front ILS" on this path.
                ILSParent = "Front ILS"
                treeChildData = "ILS Scene Left"

                FunctArrayIndex(treePos, ILSParent, treeChildData)

                If overLoadBTN = True Then
                    Exit Sub
                Else
                    cbILSSceneLeft.CheckState = CheckState.Checked

                End If

            Else
                cbILSSceneLeft.CheckState = CheckState.Unchecked
            End If

        End If

    End Sub

    ''' <summary>
    ''' The three Scene Left levels are removed one by one, as in clearcbILSScene.
    ''' </summary>
    Private Sub clearcbSIFZSceneL()
        SearchSet = True 'searchspecial function
        findString = "Scene Left 1"
        SearchTree()
        findString = "Scene Left 2"
        SearchTree()
        findString = "Scene Left 3"
        SearchTree()
    End Sub
    Private Sub cmbSIFZSceneL_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSIFZSceneL.SelectedIndexChanged
        treePos = CBILS_System
        ' The parent is fixed to "Front SIFZ", where the SIFZ levels are filed.
        ILSParent = "Front SIFZ"

        Select Case cmbSIFZSceneL.SelectedIndex

            Case 0
                ' As for Scene Light: the box is checked once a level was chosen.
                If cbILSSceneLeft.CheckState = CheckState.Checked Then
                    CheckBoxEnable("SIFZ drop down")
                    clearcbSIFZSceneL()
                    cbILSSceneLeft.CheckState = CheckState.Unchecked
                Else
                    clearcbSIFZSceneL()
                End If

            Case 1
                ' Clearing first keeps only one Scene Left level in the tree at a time.
                clearcbSIFZSceneL()
                treeChildData = "Scene Left 1"

                FunctArrayIndex(treePos, ILSParent, treeChildData)
                ' The box is checked whatever overLoadBTN says; only the restoring CheckBoxEnable
                ' call depends on it.
                cbILSSceneLeft.CheckState = CheckState.Checked
                If overLoadBTN = True Then
                    Exit Select
                Else

                    CheckBoxEnable("SIFZ drop down")
                End If
            Case 2
                clearcbSIFZSceneL()
                treeChildData = "Scene Left 2"

                FunctArrayIndex(treePos, ILSParent, treeChildData)
                cbILSSceneLeft.CheckState = CheckState.Checked
                If overLoadBTN = True Then
                    Exit Select
                Else

                    CheckBoxEnable("SIFZ drop down")
                End If

            Case 3
                clearcbSIFZSceneL()
                treeChildData = "Scene Left 3"

                FunctArrayIndex(treePos, ILSParent, treeChildData)
                cbILSSceneLeft.CheckState = CheckState.Checked
                If overLoadBTN = True Then
                    Exit Select
                Else

                    CheckBoxEnable("SIFZ drop down")
                End If

        End Select

    End Sub
    '*****************************************************************************  Scene Right
    Private Sub cbILSSceneRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbILSSceneRight.Click

        treePos = CBILS_System

        ' This uses the same two-mode scheme with cmbSIFZSceneRight for SIFZ levels and the fixed
        ' entry "ILS Scene Right" on the Front ILS path.
        If ILSType = "Front SIFZ" Then

            If cbILSSceneRight.CheckState = CheckState.Checked Then
                cbILSSceneRight.CheckState = CheckState.Unchecked
                clearcbSIFZSceneR()
                cmbSIFZSceneRight.Visible = False
                CheckBoxEnable("SIFZ drop down")
            Else
                cmbSIFZSceneRight.SelectedIndex = 0 'preset
                cbILSSceneRight.CheckState = CheckState.Checked
                CheckBoxEnable("SceneRight")  ' disable use of combobox
                cmbSIFZSceneRight.Visible = True 'turn on SIFZ Right combobox
                cmbSIFZSceneRight.Select()  ' highlight SIFZ Right combobox
            End If

        Else

            If cbILSSceneRight.CheckState = CheckState.Checked Then
                SearchSet = True 'searchspecial function
                findString = "ILS Scene Right"
                SearchTree()
            End If

            If cbILSSceneRight.CheckState = CheckState.Unchecked Then
                ILSParent = "Front ILS"
                treeChildData = "ILS Scene Right"

                FunctArrayIndex(treePos, ILSParent, treeChildData)

                If overLoadBTN = True Then
                    Exit Sub
                Else
                    cbILSSceneRight.CheckState = CheckState.Checked

                End If
            Else
                cbILSSceneRight.CheckState = CheckState.Unchecked
            End If

        End If

    End Sub

    ''' <summary>
    ''' The three Scene Right levels are removed one by one, as in clearcbILSScene.
    ''' </summary>
    Private Sub clearcbSIFZSceneR()
        SearchSet = True 'searchspecial function
        findString = "Scene Right 1"
        SearchTree()
        findString = "Scene Right 2"
        SearchTree()
        findString = "Scene Right 3"
        SearchTree()
    End Sub
    Private Sub cmbSIFZSceneRight_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSIFZSceneRight.SelectedIndexChanged
        treePos = CBILS_System
        ILSParent = "Front SIFZ"
        Select Case cmbSIFZSceneRight.SelectedIndex

            Case 0
                ' As for Scene Light: the box is checked once a level was chosen.
                If cbILSSceneRight.CheckState = CheckState.Checked Then
                    CheckBoxEnable("SIFZ drop down")
                    clearcbSIFZSceneR()
                    cbILSSceneRight.CheckState = CheckState.Unchecked
                Else
                    clearcbSIFZSceneR()
                End If

            Case 1
                ' Clearing first keeps only one Scene Right level in the tree at a time.
                clearcbSIFZSceneR()
                treeChildData = "Scene Right 1"

                FunctArrayIndex(treePos, ILSParent, treeChildData)
                cbILSSceneRight.CheckState = CheckState.Checked
                If overLoadBTN = True Then
                    Exit Select
                Else
                    CheckBoxEnable("SIFZ drop down")
                End If
            Case 2
                clearcbSIFZSceneR()
                treeChildData = "Scene Right 2"

                FunctArrayIndex(treePos, ILSParent, treeChildData)
                cbILSSceneRight.CheckState = CheckState.Checked
                If overLoadBTN = True Then
                    Exit Select
                Else
                    CheckBoxEnable("SIFZ drop down")
                End If

            Case 3
                clearcbSIFZSceneR()
                treeChildData = "Scene Right 3"

                FunctArrayIndex(treePos, ILSParent, treeChildData)
                cbILSSceneRight.CheckState = CheckState.Checked
                If overLoadBTN = True Then
                    Exit Select
                Else
                    CheckBoxEnable("SIFZ drop down")
                End If

        End Select

    End Sub

    '*****************************************************************************  Takedown
    Private Sub cbILSTakeDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbILSTakeDown.Click

        treePos = CBILS_System

        ' This uses the same two-mode scheme with cmbSIFZTD. The Front ILS entry is "ILS
        ' Takedown", while the SIFZ levels are "Takedown 1" to "Takedown 3".
        If ILSType = "Front SIFZ" Then

            If cbILSTakeDown.CheckState = CheckState.Checked Then
                cbILSTakeDown.CheckState = CheckState.Unchecked
                clearcbSIFZTakeDown()
                cmbSIFZTD.Visible = False
                CheckBoxEnable("SIFZ drop down")
            Else
                cmbSIFZTD.SelectedIndex = 0
                cbILSTakeDown.CheckState = CheckState.Checked
                CheckBoxEnable("TakeDown")
                cmbSIFZTD.Visible = True
                cmbSIFZTD.Select()
            End If

        Else

            If cbILSTakeDown.CheckState = CheckState.Checked Then
                SearchSet = True 'searchspecial function
                findString = "ILS Takedown"
                SearchTree()
            End If

            If cbILSTakeDown.CheckState = CheckState.Unchecked Then
                ILSParent = "Front ILS"
                treeChildData = "ILS Takedown"

                FunctArrayIndex(treePos, ILSParent, treeChildData)

                If overLoadBTN = True Then
                    Exit Sub
                Else
                    cbILSTakeDown.CheckState = CheckState.Checked
                End If
            Else
                cbILSTakeDown.CheckState = CheckState.Unchecked
            End If

        End If

    End Sub

    ''' <summary>
    ''' The three Takedown levels are removed one by one; these texts must match the ones cmbSIFZTD
    ''' adds.
    ''' </summary>
    Private Sub clearcbSIFZTakeDown()
        SearchSet = True 'searchspecial function
        findString = "Takedown 1"
        SearchTree()
        findString = "Takedown 2"
        SearchTree()
        findString = "Takedown 3"
        SearchTree()

    End Sub
    Private Sub cmbSIFZTD_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSIFZTD.SelectedIndexChanged
        treePos = CBILS_System
        ILSParent = "Front SIFZ"

        Select Case cmbSIFZTD.SelectedIndex

            Case 0
                ' As for Scene Light: the box is checked once a level was chosen.
                If cbILSTakeDown.CheckState = CheckState.Checked Then
                    CheckBoxEnable("SIFZ drop down")
                    clearcbSIFZTakeDown()
                    cbILSTakeDown.CheckState = CheckState.Unchecked
                Else
                    clearcbSIFZTakeDown()
                End If

            Case 1
                ' Clearing first keeps only one Takedown level in the tree at a time.
                clearcbSIFZTakeDown()
                treeChildData = "Takedown 1"

                FunctArrayIndex(treePos, ILSParent, treeChildData)
                cbILSTakeDown.CheckState = CheckState.Checked
                If overLoadBTN = True Then
                    Exit Select
                Else
                    CheckBoxEnable("SIFZ drop down")
                End If
            Case 2
                clearcbSIFZTakeDown()
                treeChildData = "Takedown 2"

                FunctArrayIndex(treePos, ILSParent, treeChildData)
                cbILSTakeDown.CheckState = CheckState.Checked
                If overLoadBTN = True Then
                    Exit Select
                Else
                    CheckBoxEnable("SIFZ drop down")
                End If

            Case 3
                clearcbSIFZTakeDown()
                treeChildData = "Takedown 3"

                FunctArrayIndex(treePos, ILSParent, treeChildData)
                cbILSTakeDown.CheckState = CheckState.Checked
                If overLoadBTN = True Then
                    Exit Select
                Else
                    CheckBoxEnable("SIFZ drop down")
                End If

        End Select

    End Sub
    '*****************************************************************************  Steady Burn
    Private Sub cbILSSteadyBurn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbILSSteadyBurn.Click

        treePos = CBILS_System

        ' This uses the same two-mode scheme with cmbSIFZSteadyBurn and the fixed entry "ILS
        ' SteadyBurn".
        If ILSType = "Front SIFZ" Then

            If cbILSSteadyBurn.CheckState = CheckState.Checked Then
                cbILSSteadyBurn.CheckState = CheckState.Unchecked
                clearcbSIFZSteadyBurn()
                cmbSIFZSteadyBurn.Visible = False
                CheckBoxEnable("SIFZ drop down") 'restore use of combobox
            Else
                cmbSIFZSteadyBurn.SelectedIndex = 0 'preset
                cbILSSteadyBurn.CheckState = CheckState.Checked
                CheckBoxEnable("SteadyBurn")  ' disable use of combobox
                cmbSIFZSteadyBurn.Visible = True 'turn on ILS combobox
                cmbSIFZSteadyBurn.Select()  ' highlight ILS combobox

            End If

        Else

            If cbILSSteadyBurn.CheckState = CheckState.Checked Then
                SearchSet = True 'searchspecial function
                findString = "ILS SteadyBurn"
                SearchTree()
            End If

            If cbILSSteadyBurn.CheckState = CheckState.Unchecked Then
                ILSParent = "Front ILS"
                treeChildData = "ILS SteadyBurn"

                FunctArrayIndex(treePos, ILSParent, treeChildData)

                If overLoadBTN = True Then
                    Exit Sub
                Else
                    cbILSSteadyBurn.CheckState = CheckState.Checked
                End If
            Else
                cbILSSteadyBurn.CheckState = CheckState.Unchecked
            End If

        End If

    End Sub
    ''' <summary>
    ''' Steady Burn has only two levels, matching the two non-zero cases of cmbSIFZSteadyBurn.
    ''' </summary>
    Private Sub clearcbSIFZSteadyBurn()
        SearchSet = True 'searchspecial function
        findString = "SteadyBurn 1"
        SearchTree()
        findString = "SteadyBurn 2"
        SearchTree()


    End Sub

    Private Sub cmbSIFZSteadyBurn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSIFZSteadyBurn.SelectedIndexChanged
        treePos = CBILS_System
        ILSParent = "Front SIFZ"

        ' Any index above 2 matches no case and changes nothing.
        Select Case cmbSIFZSteadyBurn.SelectedIndex

            Case 0
                ' As for Scene Light: the box is checked once a level was chosen.
                If cbILSSteadyBurn.CheckState = CheckState.Checked Then
                    CheckBoxEnable("SIFZ drop down")
                    clearcbSIFZSteadyBurn()
                    cbILSSteadyBurn.CheckState = CheckState.Unchecked
                Else
                    clearcbSIFZSteadyBurn()
                End If

            Case 1
                ' Clearing both levels first keeps only one Steady Burn level in the tree.
                clearcbSIFZSteadyBurn()
                treeChildData = "SteadyBurn 1"

                FunctArrayIndex(treePos, ILSParent, treeChildData)
                cbILSSteadyBurn.CheckState = CheckState.Checked
                If overLoadBTN = True Then
                    Exit Select
                Else
                    CheckBoxEnable("SIFZ drop down")
                End If
            Case 2
                clearcbSIFZSteadyBurn()
                treeChildData = "SteadyBurn 2"

                FunctArrayIndex(treePos, ILSParent, treeChildData)
                cbILSSteadyBurn.CheckState = CheckState.Checked
                If overLoadBTN = True Then
                    Exit Select
                Else
                    CheckBoxEnable("SIFZ drop down")
                End If


        End Select

    End Sub

    Private Sub cbILSFCruise_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbILSFCruise.Click

        treePos = CBILS_System

        ' This uses the same two-mode scheme with cmbSIFZCruiseLight. CheckBoxEnable gets "Cruise
        ' Light" when the combo opens and "SIFZ drop down" when it closes.
        If ILSType = "Front SIFZ" Then

            If cbILSFCruise.CheckState = CheckState.Checked Then
                cbILSFCruise.CheckState = CheckState.Unchecked
                clearcbILSCruise()
                cmbSIFZCruiseLight.Visible = False
                CheckBoxEnable("SIFZ drop down")

            Else
                cmbSIFZCruiseLight.SelectedIndex = 0 'preset
                cbILSFCruise.CheckState = CheckState.Checked
                CheckBoxEnable("Cruise Light")
                cmbSIFZCruiseLight.Visible = True 'turn on ILS combobox
                cmbSIFZCruiseLight.Select()  ' highlight ILS combobox

            End If

        Else

            If cbILSFCruise.CheckState = CheckState.Checked Then
                SearchSet = True 'searchspecial function
                findString = "ILS Cruise Light"
                SearchTree()
            End If

            If cbILSFCruise.CheckState = CheckState.Unchecked Then
                ' The parent is fixed to "Front ILS" for the single "ILS Cruise Light" entry.
                ILSParent = "Front ILS"
                treeChildData = "ILS Cruise Light"

                FunctArrayIndex(treePos, ILSParent, treeChildData)

                If overLoadBTN = True Then
                    Exit Sub
                Else
                    cbILSFCruise.CheckState = CheckState.Checked
                End If
            Else
                cbILSFCruise.CheckState = CheckState.Unchecked
            End If

        End If

    End Sub

    ''' <summary>
    ''' Cruise Light has four levels, one more than Scene Light or Takedown and two more than Steady
    ''' Burn, and each one is searched for and removed in turn.
    ''' </summary>
    Private Sub clearcbILSCruise()
        SearchSet = True 'searchspecial function
        findString = "Cruise Light 1"
        SearchTree()
        findString = "Cruise Light 2"
        SearchTree()
        findString = "Cruise Light 3"
        SearchTree()
        findString = "Cruise Light 4"
        SearchTree()
    End Sub


End Class
