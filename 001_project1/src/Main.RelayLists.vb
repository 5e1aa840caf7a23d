' Handles clicks on the siren option check boxes and on the relay checked list boxes of the Main
' form, turning each choice into an entry under the siren or relay branch of the BtnCfgView tree,
' or looking up an entry that is already there. The handlers pass work through shared form fields
' instead of arguments: findString and SearchSet are set just before SearchTree, and treePos and
' treeChildData just before FunctArrayIndex. The overLoadBTN flag is read right after
' FunctArrayIndex and decides whether a new choice is kept. The relay handlers match the selected
' list item by its "Relay n ..." text, offer to edit a relay that is already checked, keep its
' tree position in RelayPos, and disable plMain and plVRButton while an error marker asks for the
' relay function input.
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The state found on entry picks the path, and the handler then sets the box itself, so it
    ''' ends opposite to that state. An Indeterminate box matches neither test and falls through to
    ''' the Else, which leaves it Unchecked.
    ''' </summary>
    Private Sub cbPowerUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbPowerUp.Click
        If cbPowerUp.CheckState = CheckState.Checked Then
            SearchSet = 1
            findString = "On Power Up"
            Call SearchTree()
            ' And &HEF clears only bit 4 (value &H10) of TMRBtn for the current ArrayPosition and
            ' keeps the other low bits; for example &H35 And &HEF gives &H25.
            allData(ArrayPosition).TMRBtn = allData(ArrayPosition).TMRBtn And &HEF
        End If
        ' A separate If rather than an ElseIf, so a box that was Checked on entry also reaches the
        ' Else below and is unchecked there.
        If cbPowerUp.CheckState = CheckState.Unchecked Then
            treePos = CBSiren
            treeChildData = "On Power Up"
            Call FunctArrayIndex(treePos, treeChildData, "")
            ' When FunctArrayIndex reports an overload, the handler leaves at once, so the box is
            ' not set to Checked and CheckBoxEnable is not called.
            If overLoadBTN = True Then Exit Sub
            cbPowerUp.CheckState = CheckState.Checked
            Call CheckBoxEnable("On Power Up")
        Else
            ' Reached when the box was Checked or Indeterminate on entry.
            cbPowerUp.CheckState = CheckState.Unchecked
        End If
    End Sub
    ''' <summary>
    ''' Works like the power-up handler, and also sets exclusiveYelp to tell whether the coast-down
    ''' yelp holds the siren alone.
    ''' </summary>
    Private Sub cbYelpCoastDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbYelpCoastDown.Click
        If cbYelpCoastDown.CheckState = CheckState.Checked Then
            ' Cleared before the tree search so that SirenState, called afterwards, sees the yelp
            ' as no longer exclusive.
            exclusiveYelp = False
            SearchSet = 1
            findString = "Yelp Coast Down"
            Call SearchTree()
            Call CheckBoxEnable("Siren")
            Call SirenState()
        End If
        If cbYelpCoastDown.CheckState = CheckState.Unchecked Then
            ' Set before FunctArrayIndex, so it is still True if the overload check leaves the
            ' handler early.
            exclusiveYelp = True
            treePos = CBSiren
            treeChildData = "Yelp Coast Down"
            Call FunctArrayIndex(treePos, treeChildData, "")
            If overLoadBTN = True Then Exit Sub
            cbYelpCoastDown.CheckState = CheckState.Checked
            Call CheckBoxEnable("Yelp Coast Down")
            ' Both yelp choices are disabled only after a coast-down yelp has been added, which
            ' keeps them from being chosen alongside it.
            cbYelp.Enabled = False
            cbUnitrolYelp.Enabled = False
        Else
            cbYelpCoastDown.CheckState = CheckState.Unchecked
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as the yelp coast-down handler, with no exclusiveYelp flag and no SirenState
    ''' call.
    ''' </summary>
    Private Sub cbPriorityCoastDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbPriorityCoastDown.Click
        If cbPriorityCoastDown.CheckState = CheckState.Checked Then
            SearchSet = 1
            findString = "Priority Coast Down"
            Call SearchTree()
            ' Runs on the search path only, passing "Siren" rather than this box's own label as on
            ' the add path.
            Call CheckBoxEnable("Siren")
        End If
        If cbPriorityCoastDown.CheckState = CheckState.Unchecked Then
            treePos = CBSiren
            treeChildData = "Priority Coast Down"
            Call FunctArrayIndex(treePos, treeChildData, "")
            If overLoadBTN = True Then Exit Sub
            cbPriorityCoastDown.CheckState = CheckState.Checked
            Call CheckBoxEnable("Priority Coast Down")
        Else
            cbPriorityCoastDown.CheckState = CheckState.Unchecked
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as the priority coast-down handler, for the HiLow label.
    ''' </summary>
    Private Sub cbHiLowCoastDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbHiLowCoastDown.Click
        If cbHiLowCoastDown.CheckState = CheckState.Checked Then
            SearchSet = 1
            findString = "HiLow Coast Down"
            Call SearchTree()
            Call CheckBoxEnable("Siren")
        End If
        If cbHiLowCoastDown.CheckState = CheckState.Unchecked Then
            treePos = CBSiren
            treeChildData = "HiLow Coast Down"
            Call FunctArrayIndex(treePos, treeChildData, "")
            If overLoadBTN = True Then Exit Sub
            cbHiLowCoastDown.CheckState = CheckState.Checked
            Call CheckBoxEnable("HiLow Coast Down")
        Else
            cbHiLowCoastDown.CheckState = CheckState.Unchecked
        End If
    End Sub
    ''' <summary>
    ''' Uses MouseClick so that SelectedItem already holds the item that was clicked. The list
    ''' covers relays 11 to 14, and item y-1 must be the one for relay y+10. The check state is read
    ''' by that position, while the relay itself is found by its text.
    ''' </summary>
    Private Sub cbLBHRelay_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbLBHRelay.MouseClick
        ' Only the function group is opened here; the high/low, phase and off-state groups stay
        ' disabled until a relay function is picked.
        gbRelayFunct.Enabled = True
        gbActiveHiLo.Enabled = False
        gbPhaseAB.Enabled = False
        gbOffState.Enabled = False
        ' For example y = 2 gives i = 12, so the label tested is "Relay 12 Active Hi" and the
        ' check state comes from list item 1.
        For y As Integer = 1 To 4
            Dim i As Integer = y + 10
            ' And, not AndAlso, so GetItemCheckState runs for every y, and the list must hold at
            ' least four items.
            If cbLBHRelay.SelectedItem = "Relay " & i & " Active Hi" And cbLBHRelay.GetItemCheckState(y - 1) = CheckState.Checked Then
                Dim msgA, msgT
                msgA = "Want To Edit Relay Function"       ' Define message.
                msgT = vbYesNo                 ' Define message box type.
                ' Yes edits the existing relay entry; No searches it out with SearchTree and
                ' closes the relay groups.
                Dim answer As MsgBoxResult = MsgBox(msgA, msgT, "Button Function Overload")    ' Display message.
                If answer = vbYes Then
                    Call RelayClear()
                    ' The child nodes of the CBRelay node are the relays already assigned, in tree
                    ' order.
                    Dim TN As Object = BtnCfgView.Nodes.Item(CBRelay)
                    Dim EC As Object = TN.Nodes.Count
                    ' With no children there is nothing to edit, and Exit For skips the assignment
                    ' block below as well.
                    If TN.Nodes.Count < 1 Then Exit For
                    ' With no match the loop ends and the test below assigns the relay again.
                    For x As Integer = 0 To EC - 1
                        If EC = 0 Then GoTo DoneSearch
                        ' The empty branch skips a missing node, so Text is never read on Nothing.
                        If BtnCfgView.Nodes(CBRelay).Nodes(x) Is Nothing Then
                        ElseIf BtnCfgView.Nodes(CBRelay).Nodes(x).Text = cbLBHRelay.SelectedItem Then
                            ' RelayPos counts from 1, so a match at child index 2 gives RelayPos
                            ' 3.
                            RelayPos = x + 1
                            cbLBHRelay.SetItemCheckState(y - 1, CheckState.Checked)
                            GoTo DoneSearch
                        End If
                    Next
                Else
                    Call RelayClear()
                    ' RelayPos is stepped back by one before the tree search for this relay.
                    RelayPos -= 1
                    SearchSet = 1
                    findString = "Relay " & i & " Active Hi"
                    Call SearchTree()
                    gbRelayFunct.Enabled = False
                    gbActiveHiLo.Enabled = False
                    gbPhaseAB.Enabled = False
                    gbOffState.Enabled = False
                    Exit For
                End If
            End If
            ' Also reached after a Yes with no matching tree node, and on a first click when the
            ' item is not yet checked.
            If cbLBHRelay.SelectedItem = "Relay " & i & " Active Hi" Then
                relayFlag = False
                phaseFlag = False
                offStateFlag = False
                treePos = CBRelay
                treeChildData = "Relay " & i & " Active Hi"
                ' Adds the relay label under the CBRelay branch; it sets overLoadBTN when the
                ' button cannot take it.
                Call FunctArrayIndex(treePos, treeChildData, "")
                ' The new relay is taken to be the last child, so after a fourth child is added
                ' RelayPos is 4.
                RelayPos = BtnCfgView.Nodes.Item(CBRelay).Nodes.Count
                LBHLRelayFlag = False
                cbLBHRelay.Enabled = False
                cbLBHLRelay.Enabled = False
                RelayHiLowEnable = True
                LBHRelayFlag = True
                ' On overload, both lists are enabled again and the item is unchecked, which
                ' undoes the locks set just above.
                If overLoadBTN = True Then
                    cbLBHRelay.Enabled = True
                    cbLBHLRelay.Enabled = True
                    LBHRelayFlag = False
                    cbLBHRelay.SetItemCheckState(y - 1, CheckState.Unchecked)
                End If
                Call RelayClear()
                ' The main panels stay disabled, and gbRelayFunct stays flagged, until code
                ' elsewhere clears them.
                plMain.Enabled = False
                plVRButton.Enabled = False
                RelayErrorProvider.SetError(gbRelayFunct, "Input required")
                Exit For
            End If
        Next
DoneSearch:
    End Sub
    ''' <summary>
    ''' Same flow as the Active Hi list, for ten relays numbered 1 to 10, where item y-1 is relay y.
    ''' It also clears activeFlag, sets RelayHiLowEnable to False, and calls RelayClear before
    ''' FunctArrayIndex rather than after the overload check.
    ''' </summary>
    Private Sub cbLBHLRelay_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbLBHLRelay.MouseClick
        gbRelayFunct.Enabled = True
        gbActiveHiLo.Enabled = False
        gbPhaseAB.Enabled = False
        gbOffState.Enabled = False
        For y As Integer = 1 To 10
            If cbLBHLRelay.SelectedItem = "Relay " & y & " Active H/L" And cbLBHLRelay.GetItemCheckState(y - 1) = CheckState.Checked Then
                Dim msgA, msgT
                msgA = "Want To Edit Relay Function"       ' Define message.
                msgT = vbYesNo                 ' Define message box type.
                Dim answer As MsgBoxResult = MsgBox(msgA, msgT, "Edit Relay Function")    ' Display message.
                If answer = vbYes Then
                    Call RelayClear()
                    Dim TN As Object = BtnCfgView.Nodes.Item(CBRelay)
                    Dim EC As Object = TN.Nodes.Count
                    If TN.Nodes.Count < 1 Then Exit For
                    For x As Integer = 0 To EC - 1
                        If EC = 0 Then GoTo DoneSearch
                        If BtnCfgView.Nodes(CBRelay).Nodes(x) Is Nothing Then
                        ElseIf BtnCfgView.Nodes(CBRelay).Nodes(x).Text = cbLBHLRelay.SelectedItem Then
                            RelayPos = x + 1
                            cbLBHLRelay.SetItemCheckState(y - 1, CheckState.Checked)
                            GoTo DoneSearch
                        End If
                    Next
                Else
                    Call RelayClear()
                    RelayPos -= 1
                    SearchSet = 1
                    findString = "Relay " & y & " Active H/L"
                    Call SearchTree()
                    gbRelayFunct.Enabled = False
                    gbActiveHiLo.Enabled = False
                    gbPhaseAB.Enabled = False
                    gbOffState.Enabled = False
                    Exit For
                End If
            End If
            ' This branch does not call RelayClear again after the overload handling, unlike the
            ' Active Hi handler.
            If cbLBHLRelay.SelectedItem = "Relay " & y & " Active H/L" Then
                relayFlag = False
                phaseFlag = False
                activeFlag = False
                offStateFlag = False
                Call RelayClear()
                treePos = CBRelay
                treeChildData = "Relay " & y & " Active H/L"
                Call FunctArrayIndex(treePos, treeChildData, "")
                RelayPos = BtnCfgView.Nodes.Item(CBRelay).Nodes.Count
                cbLBHRelay.Enabled = False
                ' False here marks a relay whose high/low level is not fixed by the list it came
                ' from, unlike the Active Hi lists, which set it to True.
                RelayHiLowEnable = False
                cbLBHLRelay.Enabled = False
                LBHRelayFlag = False
                LBHLRelayFlag = True
                If overLoadBTN = True Then
                    cbLBHRelay.Enabled = True
                    cbLBHLRelay.Enabled = True
                    LBHLRelayFlag = False
                    cbLBHLRelay.SetItemCheckState(y - 1, CheckState.Unchecked)
                End If
                plMain.Enabled = False
                plVRButton.Enabled = False
                RelayErrorProvider.SetError(gbRelayFunct, "Input required")
                Exit For
            End If
        Next
DoneSearch:
    End Sub
    ''' <summary>
    ''' Active High list for the SSP2000 layout, relays 1 to 6 at items 0 to 5. It drives the
    ''' gbSSP2000 groups and also disables gpRelay. It locks all three SSP2000 relay lists together,
    ''' so only one of them can start an assignment at a time.
    ''' </summary>
    Private Sub cbSSP2000LBHRelay_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbSSP2000LBHRelay.MouseClick
        gbSSP2000RelayFunct.Enabled = True
        gbSSP2000ActiveHiLo.Enabled = False
        gbSSP2000PhaseAB.Enabled = False
        gbSSP2000OffState.Enabled = False
        gpRelay.Enabled = False
        For y As Integer = 1 To 6
            If cbSSP2000LBHRelay.SelectedItem = "Relay " & y & " Active High" And cbSSP2000LBHRelay.GetItemCheckState(y - 1) = CheckState.Checked Then
                Dim msgA, msgT
                msgA = "Want To Edit Relay Function"       ' Define message.
                msgT = vbYesNo                 ' Define message box type.
                Dim answer As MsgBoxResult = MsgBox(msgA, msgT, "Button Function Overload")    ' Display message.
                If answer = vbYes Then
                    Call RelayClear()
                    Dim TN As Object = BtnCfgView.Nodes.Item(CBRelay)
                    Dim EC As Object = TN.Nodes.Count
                    If TN.Nodes.Count < 1 Then Exit For
                    For x As Integer = 0 To EC - 1
                        If EC = 0 Then GoTo DoneSearch
                        If BtnCfgView.Nodes(CBRelay).Nodes(x) Is Nothing Then
                        ElseIf BtnCfgView.Nodes(CBRelay).Nodes(x).Text = cbSSP2000LBHRelay.SelectedItem Then
                            RelayPos = x + 1
                            cbSSP2000LBHRelay.SetItemCheckState(y - 1, CheckState.Checked)
                            ' Unlike the other layout, editing an existing SSP2000 relay also
                            ' flags the function group as needing input.
                            RelayErrorProvider.SetError(gbSSP2000RelayFunct, "Input required")
                            GoTo DoneSearch
                        End If
                    Next
                Else
                    Call RelayClear()
                    RelayPos -= 1
                    SearchSet = 1
                    findString = "Relay " & y & " Active High"
                    Call SearchTree()
                    gbSSP2000RelayFunct.Enabled = False
                    gbSSP2000ActiveHiLo.Enabled = False
                    gbSSP2000PhaseAB.Enabled = False
                    gbSSP2000OffState.Enabled = False
                    Exit For
                End If
            End If
            If cbSSP2000LBHRelay.SelectedItem = "Relay " & y & " Active High" Then
                relayFlag = False
                phaseFlag = False
                offStateFlag = False
                treePos = CBRelay
                treeChildData = "Relay " & y & " Active High"
                Call FunctArrayIndex(treePos, treeChildData, "")
                ' Same count-based position rule as above: the newly added relay is the last child
                ' of the CBRelay node.
                RelayPos = BtnCfgView.Nodes.Item(CBRelay).Nodes.Count
                LBHLRelayFlag = False
                cbSSP2000LBHRelay.Enabled = False
                cbSSP2000LBH2Relay.Enabled = False
                cbSSP2000LBHLRelay.Enabled = False
                RelayHiLowEnable = True
                LBHRelayFlag = True
                If overLoadBTN = True Then
                    cbSSP2000LBHRelay.Enabled = True
                    cbSSP2000LBH2Relay.Enabled = True
                    cbSSP2000LBHLRelay.Enabled = True
                    LBHRelayFlag = False
                    cbSSP2000LBHRelay.SetItemCheckState(y - 1, CheckState.Unchecked)
                End If
                Call RelayClear()
                plMain.Enabled = False
                plVRButton.Enabled = False
                RelayErrorProvider.SetError(gbSSP2000RelayFunct, "Input required")
                Exit For
            End If
        Next
DoneSearch:
    End Sub
    ''' <summary>
    ''' Second SSP2000 Active HI list for relays 11 to 14, at items 0 to 3. Its labels end in "HI",
    ''' so the list item, the tree node text and the strings built here must all be spelled the same
    ''' way for the matches to succeed.
    ''' </summary>
    Private Sub cbSSP2000LBH2Relay_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbSSP2000LBH2Relay.MouseClick
        gbSSP2000RelayFunct.Enabled = True
        gbSSP2000ActiveHiLo.Enabled = False
        gbSSP2000PhaseAB.Enabled = False
        gbSSP2000OffState.Enabled = False
        gpRelay.Enabled = False
        For y As Integer = 1 To 4
            Dim i As Integer = y + 10
            ' For example y = 4 gives i = 14 and the label "Relay 14 Active HI", read from item 3.
            If cbSSP2000LBH2Relay.SelectedItem = "Relay " & i & " Active HI" And cbSSP2000LBH2Relay.GetItemCheckState(y - 1) = CheckState.Checked Then
                Dim msgA, msgT
                msgA = "Want To Edit Relay Function"       ' Define message.
                msgT = vbYesNo                 ' Define message box type.
                Dim answer As MsgBoxResult = MsgBox(msgA, msgT, "Button Function Overload")    ' Display message.
                If answer = vbYes Then
                    Call RelayClear()
                    Dim TN As Object = BtnCfgView.Nodes.Item(CBRelay)
                    Dim EC As Object = TN.Nodes.Count
                    If TN.Nodes.Count < 1 Then Exit For
                    For x As Integer = 0 To EC - 1
                        If EC = 0 Then GoTo DoneSearch
                        If BtnCfgView.Nodes(CBRelay).Nodes(x) Is Nothing Then
                        ElseIf BtnCfgView.Nodes(CBRelay).Nodes(x).Text = cbSSP2000LBH2Relay.SelectedItem Then
                            RelayPos = x + 1
                            cbSSP2000LBH2Relay.SetItemCheckState(y - 1, CheckState.Checked)
                            RelayErrorProvider.SetError(gbSSP2000RelayFunct, "Input required")
                            GoTo DoneSearch
                        End If
                    Next
                Else
                    Call RelayClear()
                    RelayPos -= 1
                    SearchSet = 1
                    findString = "Relay " & i & " Active HI"
                    Call SearchTree()
                    gbSSP2000RelayFunct.Enabled = False
                    gbSSP2000ActiveHiLo.Enabled = False
                    gbSSP2000PhaseAB.Enabled = False
                    gbSSP2000OffState.Enabled = False
                    Exit For
                End If
            End If
            ' It shares the flag and lock handling of the first SSP2000 list, and on overload it
            ' unchecks the item in this list only.
            If cbSSP2000LBH2Relay.SelectedItem = "Relay " & i & " Active HI" Then
                relayFlag = False
                phaseFlag = False
                offStateFlag = False
                treePos = CBRelay
                treeChildData = "Relay " & i & " Active HI"
                Call FunctArrayIndex(treePos, treeChildData, "")
                RelayPos = BtnCfgView.Nodes.Item(CBRelay).Nodes.Count
                LBHLRelayFlag = False
                cbSSP2000LBHRelay.Enabled = False
                cbSSP2000LBH2Relay.Enabled = False
                cbSSP2000LBHLRelay.Enabled = False
                RelayHiLowEnable = True
                LBHRelayFlag = True
                If overLoadBTN = True Then
                    cbSSP2000LBHRelay.Enabled = True
                    cbSSP2000LBH2Relay.Enabled = True
                    cbSSP2000LBHLRelay.Enabled = True
                    LBHRelayFlag = False
                    cbSSP2000LBH2Relay.SetItemCheckState(y - 1, CheckState.Unchecked)
                End If
                Call RelayClear()
                plMain.Enabled = False
                plVRButton.Enabled = False
                RelayErrorProvider.SetError(gbSSP2000RelayFunct, "Input required")
                Exit For
            End If
        Next
DoneSearch:
    End Sub
End Class
