' Click and selection handlers for the rear signal master, Latitude, pattern and siren controls on
' the main form. Each one turns a check box or list choice into an entry that is added to or
' removed from the button configuration tree. Entries are added through FunctArrayIndex under a
' top-level position such as CBSignalMaster, CBSiren or CBLightbar. They are removed by setting
' SearchSet and findString and then calling SearchTree, so those shared fields must be set right
' before each search. Behaviour depends on allData(ArrayPosition).PIDBtnNum: button 17 stores
' plain entries, while any other button except 18 gets 'SM ...' parent nodes limited by a
' per-button function count; form-wide fields such as overLoadBTN, smIndex, SMchildData, lbFlag
' and position carry state between handlers.
Imports System.IO.File
Imports System.IO.Path
Imports System.IO.Directory
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Management
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Net.NetworkInformation


Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds or removes the rear lower ILS signal master for the shown button. Button 17 gets a
    ''' single 'Rear Lower ILS SM' entry. Button 18 takes neither branch, so for it only SigEnable
    ''' runs. Any other button gets an 'SM Rear Lower ILS' parent node under the signal master
    ''' branch, subject to the per-button function limit.
    ''' </summary>
    Private Sub cbRSMILSLower_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRSMILSLower.Click
        If allData(ArrayPosition).PIDBtnNum = 17 Then
            If cbRSMILSLower.CheckState = CheckState.Checked Then
                treePos = CBSignalMaster
                treeChildData = "Rear Lower ILS SM"
                FunctArrayIndex(treePos, treeChildData, "")
                ' overLoadBTN, as read right after the add, marks a refused entry; the box is then
                ' cleared so it matches the tree.
                If overLoadBTN = True Then
                    cbRSMILSLower.CheckState = CheckState.Unchecked
                End If
                Exit Sub
            ElseIf cbRSMILSLower.CheckState = CheckState.Unchecked Then
                ' Removal path: SearchTree works from the shared SearchSet and findString fields,
                ' so both are set immediately before the call.
                SearchSet = True
                findString = "Rear Lower ILS SM"
                SearchTree()
            End If
        ElseIf allData(ArrayPosition).PIDBtnNum <> 18 AndAlso allData(ArrayPosition).PIDBtnNum <> 17 Then
            If cbRSMILSLower.CheckState = CheckState.Checked Then
                ' count is read right after getCount, and the new parent is refused when count
                ' plus funcPosition would exceed functionQty. For example, with functionQty 8,
                ' count 6 and funcPosition 3, 9 > 8, so the box is cleared and nothing is added.
                getCount()
                If count + funcPosition > functionQty Then
                    MsgBox("A Maximum of " + CStr(functionQty) + " Functions allowed Per Button", MsgBoxStyle.OkOnly, "Button Function Overload")
                    cbRSMILSLower.CheckState = CheckState.Unchecked
                    Exit Sub
                ElseIf cbRSMDiscrete.CheckState = CheckState.Unchecked Then
                    cbSplitLeft.Enabled = False
                    cbSplitRight.Enabled = False
                End If
                treePos = CBSignalMaster
                SMParent = "SM Rear Lower ILS"
                ' smIndex is read before Add, so it equals the zero-based index the new parent
                ' takes: with two children already present it is 2, and the new node lands at
                ' index 2.
                smIndex = BtnCfgView.Nodes.Item(CBSignalMaster).Nodes.Count
                BtnCfgView.Nodes(CBSignalMaster).Nodes.Add(SMParent)
                BtnCfgView.ExpandAll()
                ' With count 0, CheckBoxEnable sets up the option boxes for this parent. Otherwise
                ' the Fast and Low Power boxes are locked, and the options already picked
                ' (SMchildData, Fast, Low Power) are copied as children under the new parent.
                If count = 0 Then
                    CheckBoxEnable("SM Rear Lower ILS")
                Else
                    cbRLowPower.Enabled = False
                    cbRFast.Enabled = False
                    ' An empty SMchildData means there is no earlier child option to copy.
                    If SMchildData <> "" Then
                        FunctArrayIndex(treePos, SMParent, SMchildData)
                    End If
                    If cbRFast.CheckState = CheckState.Checked Then
                        FunctArrayIndex(treePos, SMParent, "Fast")
                    End If
                    If cbRLowPower.CheckState = CheckState.Checked Then
                        FunctArrayIndex(treePos, SMParent, "Low Power")
                    End If
                End If
            ElseIf cbRSMILSLower.CheckState = CheckState.Unchecked Then
                ' After the parent is deleted, ButtonFuctionScan runs and the remaining signal
                ' master children are counted; here smIndex holds a count, not an index. Once none
                ' remain, SMchildData is emptied and the split boxes are unlocked.
                SearchSet = True
                findString = "SM Rear Lower ILS"
                SearchTree()
                ButtonFuctionScan()
                smIndex = BtnCfgView.Nodes.Item(CBSignalMaster).Nodes.Count
                If smIndex = 0 Then
                    SMchildData = ""
                    cbSplitLeft.Enabled = True
                    cbSplitRight.Enabled = True
                End If
                CheckBoxEnable("Signal Master Tab")
            End If
        End If
        ' Runs on every path that does not exit early, including button 18.
        SigEnable()
    End Sub

    ''' <summary>
    ''' Shows, hides and clears the 6-head and 8-head sub-options of the rear discrete signal
    ''' master. The two If blocks test complementary button conditions, so exactly one of them runs
    ''' per click.
    ''' </summary>
    Private Sub cbRSMDiscrete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRSMDiscrete.Click
        If allData(ArrayPosition).PIDBtnNum = 17 Or allData(ArrayPosition).PIDBtnNum = 18 Then
            If cbRSMDiscrete.CheckState = CheckState.Checked Then
                cbRSMDiscret6HD.Visible = True
                cbRSMDiscret8HD.Visible = True
                cbSplitLeft.Enabled = True
                cbSplitRight.Enabled = True
                cbRLowPower.Enabled = True
            ElseIf cbRSMDiscrete.CheckState = CheckState.Unchecked Then
                cbRSMDiscret6HD.Visible = False
                cbRSMDiscret8HD.Visible = False
                ' The split boxes stay enabled while either ILS signal master box is still
                ' checked.
                If cbRSMILSUpper.CheckState = Windows.Forms.CheckState.Unchecked And cbRSMILSLower.CheckState = CheckState.Unchecked Then
                    cbSplitLeft.Enabled = False
                    cbSplitRight.Enabled = False
                End If
                cbRLowPower.Enabled = False
                ' Setting CheckState in code does not raise Click, so the sub-box handlers do not
                ' run. Their tree entries are removed here directly, and both searches share the
                ' single SearchSet assignment.
                cbRSMDiscret6HD.CheckState = CheckState.Unchecked
                cbRSMDiscret8HD.CheckState = CheckState.Unchecked
                SearchSet = True
                findString = "8-Head Discrete"
                SearchTree()
                findString = "6-Head Discrete"
                SearchTree()
            End If
        End If
        If allData(ArrayPosition).PIDBtnNum <> 18 AndAlso allData(ArrayPosition).PIDBtnNum <> 17 Then
            If cbRSMDiscrete.CheckState = CheckState.Checked Then
                CheckBoxEnable("SM Rear External Discrete")
            Else
                CheckBoxEnable("Signal Master Tab")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Selects the rear 8-head discrete option, which excludes the 6-head option. Setting Checked
    ''' in code raises no Click event, so clearing the 6-head box and checking the parent discrete
    ''' box here does not run their handlers.
    ''' </summary>
    Private Sub cbRSMDiscret8HD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRSMDiscret8HD.Click
        cbRSMDiscret6HD.Checked = False
        cbRSMDiscrete.Checked = True
        ' Button 17 stores a plain '8-Head Discrete' entry with no parent node.
        If allData(ArrayPosition).PIDBtnNum = 17 Then
            If cbRSMDiscret8HD.CheckState = CheckState.Unchecked Then
                SearchSet = True
                findString = "8-Head Discrete"
                SearchTree()
            End If
            If cbRSMDiscret8HD.CheckState = CheckState.Checked Then
                ' Because the 6-head box was cleared on entry, this test always holds, so any
                ' '6-Head Discrete' entry is removed before the 8-head one is added.
                If cbRSMDiscret6HD.CheckState = CheckState.Unchecked Then
                    SearchSet = True
                    findString = "6-Head Discrete"
                    SearchTree()
                    cbRSMDiscret6HD.CheckState = CheckState.Unchecked
                End If
                treePos = CBSignalMaster
                treeChildData = "8-Head Discrete"
                FunctArrayIndex(treePos, treeChildData, "")
                ' The box is set from overLoadBTN, so it shows whether the add was accepted.
                If overLoadBTN = True Then
                    cbRSMDiscret8HD.CheckState = CheckState.Unchecked
                Else
                    cbRSMDiscret8HD.CheckState = CheckState.Checked
                End If
            Else
                cbRSMDiscret8HD.CheckState = CheckState.Unchecked
            End If
        Else
            ' For button 18 this test fails and only SigEnable runs.
            If allData(ArrayPosition).PIDBtnNum <> 18 AndAlso allData(ArrayPosition).PIDBtnNum <> 17 Then
                If cbRSMDiscret8HD.CheckState = CheckState.Checked Then
                    getCount()
                    If count + funcPosition > functionQty Then
                        MsgBox("A Maximum of " + CStr(functionQty) + " Functions allowed Per Button", MsgBoxStyle.OkOnly, "Button Function Overload")
                        cbRSMDiscret8HD.CheckState = CheckState.Unchecked
                        Exit Sub
                    End If
                    ' Removes any 'SM 6-Head Discrete' parent first, so only one discrete head
                    ' count stays in the tree.
                    SearchSet = True
                    findString = "SM 6-Head Discrete"
                    SearchTree()
                    treePos = CBSignalMaster
                    SMParent = "SM 8-Head Discrete"
                    ' Captured before Add, as in the ILS handler, so it is the new parent's index.
                    smIndex = BtnCfgView.Nodes.Item(CBSignalMaster).Nodes.Count
                    BtnCfgView.Nodes(CBSignalMaster).Nodes.Add(SMParent)
                    BtnCfgView.ExpandAll()
                    ' As in the ILS handler, count 0 sets up the options for this parent;
                    ' otherwise options already chosen are copied as its children.
                    If count = 0 Then
                        CheckBoxEnable("SM 8-Head Discrete")
                    Else
                        cbRLowPower.Enabled = False
                        cbRFast.Enabled = False
                        If SMchildData <> "" Then
                            FunctArrayIndex(treePos, SMParent, SMchildData)
                        End If
                        CheckBoxEnable("Signal Master Tab")
                        If cbRFast.CheckState = CheckState.Checked Then
                            FunctArrayIndex(treePos, SMParent, "Fast")
                        End If
                        If cbRLowPower.CheckState = CheckState.Checked Then
                            FunctArrayIndex(treePos, SMParent, "Low Power")
                        End If
                    End If
                ElseIf cbRSMDiscret8HD.CheckState = CheckState.Unchecked Then
                    ' CheckBoxEnable runs before every rear warning, Fast, split and Low Power box
                    ' is disabled, so those boxes end up disabled whatever CheckBoxEnable set.
                    SearchSet = True
                    findString = "SM 8-Head Discrete"
                    SearchTree()
                    ButtonFuctionScan()
                    smIndex = BtnCfgView.Nodes.Item(CBSignalMaster).Nodes.Count
                    If smIndex = 0 Then
                        SMchildData = ""
                    End If
                    CheckBoxEnable("Signal Master Tab")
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
                    cbRFast.Enabled = False
                    cbSplitLeft.Enabled = False
                    cbSplitRight.Enabled = False
                    cbRLowPower.Enabled = False
                End If
            End If
            SigEnable()
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the 8-head handler with the head counts swapped; the same exclusion, overload and
    ''' button 17 and 18 rules apply.
    ''' </summary>
    Private Sub cbRSMDiscret6HD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRSMDiscret6HD.Click
        cbRSMDiscret8HD.Checked = False
        cbRSMDiscrete.Checked = True
        If allData(ArrayPosition).PIDBtnNum = 17 Then
            If cbRSMDiscret6HD.CheckState = CheckState.Unchecked Then
                SearchSet = True
                findString = "6-Head Discrete"
                SearchTree()
            End If
            If cbRSMDiscret6HD.CheckState = CheckState.Checked Then
                ' Always true once the 8-head box has been cleared on entry, so any existing
                ' '8-Head Discrete' entry is removed first.
                If cbRSMDiscret8HD.CheckState = CheckState.Unchecked Then
                    SearchSet = True
                    findString = "8-Head Discrete"
                    SearchTree()
                    cbRSMDiscret8HD.CheckState = CheckState.Unchecked
                End If
                treePos = CBSignalMaster
                treeChildData = "6-Head Discrete"
                FunctArrayIndex(treePos, treeChildData, "")
                If overLoadBTN = True Then
                    cbRSMDiscret6HD.CheckState = CheckState.Unchecked
                Else
                    cbRSMDiscret6HD.CheckState = CheckState.Checked
                End If
            Else
                cbRSMDiscret6HD.CheckState = CheckState.Unchecked
            End If
        Else
            If allData(ArrayPosition).PIDBtnNum <> 18 AndAlso allData(ArrayPosition).PIDBtnNum <> 17 Then
                If cbRSMDiscret6HD.CheckState = CheckState.Checked Then
                    getCount()
                    If count + funcPosition > functionQty Then
                        MsgBox("A Maximum of " + CStr(functionQty) + " Functions allowed Per Button", MsgBoxStyle.OkOnly, "Button Function Overload")
                        cbRSMDiscret6HD.CheckState = CheckState.Unchecked
                        Exit Sub
                    End If
                    ' Removes the opposite 'SM 8-Head Discrete' parent before this one is added.
                    SearchSet = True
                    findString = "SM 8-Head Discrete"
                    SearchTree()
                    treePos = CBSignalMaster
                    SMParent = "SM 6-Head Discrete"
                    smIndex = BtnCfgView.Nodes.Item(CBSignalMaster).Nodes.Count
                    BtnCfgView.Nodes(CBSignalMaster).Nodes.Add(SMParent)
                    BtnCfgView.ExpandAll()
                    If count = 0 Then
                        CheckBoxEnable("SM 6-Head Discrete")
                    Else
                        cbRLowPower.Enabled = False
                        cbRFast.Enabled = False
                        If SMchildData <> "" Then
                            FunctArrayIndex(treePos, SMParent, SMchildData)
                        End If
                        CheckBoxEnable("Signal Master Tab")
                        If cbRFast.CheckState = CheckState.Checked Then
                            FunctArrayIndex(treePos, SMParent, "Fast")
                        End If
                        If cbRLowPower.CheckState = CheckState.Checked Then
                            FunctArrayIndex(treePos, SMParent, "Low Power")
                        End If
                    End If
                ElseIf cbRSMDiscret6HD.CheckState = CheckState.Unchecked Then
                    ' Same teardown as the 8-head removal: children are recounted, SMchildData is
                    ' reset when none remain, and the warning, Fast, split and Low Power boxes are
                    ' left disabled.
                    SearchSet = True
                    findString = "SM 6-Head Discrete"
                    SearchTree()
                    ButtonFuctionScan()
                    smIndex = BtnCfgView.Nodes.Item(CBSignalMaster).Nodes.Count
                    If smIndex = 0 Then
                        SMchildData = ""
                    End If
                    CheckBoxEnable("Signal Master Tab")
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
                    cbRFast.Enabled = False
                    cbSplitLeft.Enabled = False
                    cbSplitRight.Enabled = False
                    cbRLowPower.Enabled = False
                End If
            End If
            SigEnable()
        End If
    End Sub

    ''' <summary>
    ''' Keeps at most one 'Intersection Pattern N' entry under the lightbar branch. lbFlag -1 means
    ''' an entry for the stored position was added earlier, so that entry is removed first; lbFlag 0
    ''' means nothing is pending. Index 0 adds nothing, so choosing it only clears. Example: choose
    ''' 3 and 'Intersection Pattern 3' is added with lbFlag -1; choose 5 and pattern 3 is removed,
    ''' pattern 5 added; choose 0 and pattern 5 is removed, lbFlag stays 0.
    ''' </summary>
    Private Sub cmbPatternIN_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPatternIN.SelectedIndexChanged
        Dim textString As String
        Dim index As Integer
        ' position and lbFlag are shared with the lightbar pattern list, so the removed text uses
        ' whichever list last stored position.
        If lbFlag = -1 Then
            SearchSet = True
            findString = "Intersection Pattern " & position
            SearchTree()
            lbFlag = 0
        End If
        If cmbPatternIN.SelectedIndex = 0 Then
        ElseIf lbFlag = 0 Then
            index = CBLightbar
            position = cmbPatternIN.SelectedIndex
            textString = "Intersection Pattern " & position
            FunctArrayIndex(index, textString, "")
            ' On overload, lbFlag stays 0 while position already holds the new index, so the next
            ' change removes nothing.
            If overLoadBTN = True Then
                Exit Sub
            Else
                lbFlag = -1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same scheme as the intersection list, for 'Lightbar Pattern N' entries; these are also filed
    ''' under CBLightbar and share lbFlag and position.
    ''' </summary>
    Private Sub cmbPatternLB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPatternLB.SelectedIndexChanged
        Dim textString As String
        Dim index As Integer
        If lbFlag = -1 Then
            SearchSet = True
            findString = "Lightbar Pattern " & position
            SearchTree()
            lbFlag = 0
        End If
        If cmbPatternLB.SelectedIndex = 0 Then
        ElseIf lbFlag = 0 Then
            index = CBLightbar
            position = cmbPatternLB.SelectedIndex
            textString = "Lightbar Pattern " & position
            FunctArrayIndex(index, textString, "")
            If overLoadBTN = True Then
                Exit Sub
            Else
                lbFlag = -1
            End If

        End If
    End Sub

    ''' <summary>
    ''' Unchecks every front and rear signal master box and removes its tree entry, then resets the
    ''' four signal step lists to 'None'. An entry is searched for only when its box is checked, so
    ''' an entry whose box is already clear is left alone.
    ''' </summary>
    Private Sub ClearLatitude()
        ' Set once; each SearchTree call below relies on it together with the findString set just
        ' before that call.
        SearchSet = True
        If cbFSMLightbar.CheckState = CheckState.Checked Then
            findString = "Front Lightbar"
            SearchTree()
            cbFSMLightbar.CheckState = CheckState.Unchecked
        End If
        If cbSpectraLUXSMF.CheckState = CheckState.Checked Then
            findString = "Front CN SignalMaster"
            SearchTree()
            cbSpectraLUXSMF.CheckState = CheckState.Unchecked
        End If
        ' The discrete box is cleared without a search, and setting Checked raises no Click, so
        ' its own cleanup does not run; its 6-head and 8-head entries are removed further down.
        If cbRSMDiscrete.CheckState = CheckState.Checked Then
            cbRSMDiscrete.Checked = False
        End If
        If cbRSMLightbar.CheckState = CheckState.Checked Then
            findString = "Rear Lightbar"
            SearchTree()
            cbRSMLightbar.CheckState = CheckState.Unchecked
        End If
        If cbSpectraLUXSMR.CheckState = CheckState.Checked Then
            findString = "Rear CN SignalMaster"
            SearchTree()
            cbSpectraLUXSMR.CheckState = CheckState.Unchecked
        End If
        If cbRSMILSUpper.CheckState = CheckState.Checked Then
            findString = "Rear Upper ILS SM"
            SearchTree()
            cbRSMILSUpper.CheckState = CheckState.Unchecked
        End If
        If cbRSMILSLower.CheckState = CheckState.Checked Then
            findString = "Rear Lower ILS SM"
            SearchTree()
            cbRSMILSLower.CheckState = CheckState.Unchecked
        End If
        If cbRSMDiscret6HD.CheckState = CheckState.Checked Then
            findString = "6-Head Discrete"
            SearchTree()
            cbRSMDiscret6HD.CheckState = CheckState.Unchecked
        End If
        If cbRSMDiscret8HD.CheckState = CheckState.Checked Then
            findString = "8-Head Discrete"
            SearchTree()
            cbRSMDiscret8HD.CheckState = CheckState.Unchecked
        End If
        ' The step lists are reset by item text rather than by index.
        cbSigStep1.SelectedItem = "None"
        cbSigStep2.SelectedItem = "None"
        cbSigStep3.SelectedItem = "None"
        cbSigStep4.SelectedItem = "None"
    End Sub

    ''' <summary>
    ''' Chooses the Latitude configuration, which excludes Latitude W/Flashing ends. Checking clears
    ''' the other Latitude box and all signal master choices, adds 'Latitude', then removes any
    ''' 'Latitude W/Flashing ends' entry. Unchecking wipes the stored functions of buttons 17 and 18
    ''' and removes the 'Latitude' entry.
    ''' </summary>
    Private Sub cbLatitude_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbLatitude.Click
        If cbLatitude.CheckState = CheckState.Checked Then
            ' Set in code, so cbLatitudeII_Click does not run; its tree entry is removed by the
            ' search below instead.
            cbLatitudeII.CheckState = CheckState.Unchecked
            ClearLatitude()
            treePos = CBSignalMaster
            treeChildData = "Latitude"
            FunctArrayIndex(treePos, treeChildData, "")
            CheckBoxEnable("Latitude")
            SearchSet = True
            findString = "Latitude W/Flashing ends"
            SearchTree()
        Else
            ' Clears the stored function data of buttons 17 and 18 in turn, then returns to the
            ' shown button.
            Dim shownButton As Integer = ArrayPosition
            ArrayPosition = 17
            DataControl.ClearFunctData()
            ArrayPosition = 18
            DataControl.ClearFunctData()
            ArrayPosition = shownButton
            ClearLatitude()
            SearchSet = True
            findString = "Latitude"
            SearchTree()
            ' '!Latitude' marks the unchecked state for CheckBoxEnable, paired with 'Latitude' on
            ' check.
            CheckBoxEnable("!Latitude")
        End If
    End Sub

    ''' <summary>
    ''' Counterpart of cbLatitude_Click for 'Latitude W/Flashing ends': each of the two boxes adds
    ''' its own entry and removes the other's.
    ''' </summary>
    Private Sub cbLatitudeII_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbLatitudeII.Click
        If cbLatitudeII.CheckState = CheckState.Checked Then
            cbLatitude.CheckState = CheckState.Unchecked
            ClearLatitude()
            treePos = CBSignalMaster
            treeChildData = "Latitude W/Flashing ends"
            FunctArrayIndex(treePos, treeChildData, "")
            CheckBoxEnable("Latitude")
            SearchSet = True
            findString = "Latitude"
            SearchTree()
        Else
            ' Clears the stored function data of buttons 17 and 18 in turn, then returns to the
            ' shown button.
            Dim shownButton As Integer = ArrayPosition
            ArrayPosition = 17
            DataControl.ClearFunctData()
            ArrayPosition = 18
            DataControl.ClearFunctData()
            ArrayPosition = shownButton
            ClearLatitude()
            SearchSet = True
            findString = "Latitude W/Flashing ends"
            SearchTree()
            CheckBoxEnable("!Latitude")
        End If
    End Sub

    ''' <summary>
    ''' Toggles the 'Wail Coast Down' siren entry from the box's state at click time. Checked means
    ''' the entry is removed and the box is cleared by the final Else. Unchecked means the entry is
    ''' added, and the box is checked only if overLoadBTN is False afterwards; otherwise it stays
    ''' clear.
    ''' </summary>
    Private Sub cbWailCoastDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbWailCoastDown.Click
        If cbWailCoastDown.CheckState = CheckState.Checked Then
            exclusiveWail = False
            SearchSet = True
            findString = "Wail Coast Down"
            SearchTree()
            CheckBoxEnable("Siren")
            SirenState()
        End If
        If cbWailCoastDown.CheckState = CheckState.Unchecked Then
            ' exclusiveWail is set before the add, so it stays True even when an overload exits
            ' early.
            exclusiveWail = True
            treePos = CBSiren
            treeChildData = "Wail Coast Down"
            FunctArrayIndex(treePos, treeChildData, "")
            If overLoadBTN = True Then
                Exit Sub
            Else
                cbWailCoastDown.CheckState = CheckState.Checked
                CheckBoxEnable("Wail Coast Down")
                ' While coast-down is on, the Wail and Unitrol Wail boxes are disabled; on
                ' removal, CheckBoxEnable and SirenState run instead.
                cbWail.Enabled = False
                cbUnitrolWail.Enabled = False
            End If
        Else
            cbWailCoastDown.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Same check-state toggle as the coast-down box, for 'Siren Dependent Disable'; only an add
    ''' calls CheckBoxEnable.
    ''' </summary>
    Private Sub cbSDependentDisable_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSDependentDisable.Click
        If cbSDependentDisable.CheckState = CheckState.Checked Then
            SearchSet = True
            findString = "Siren Dependent Disable"
            SearchTree()
        End If
        If cbSDependentDisable.CheckState = CheckState.Unchecked Then
            treePos = CBSiren
            treeChildData = "Siren Dependent Disable"
            FunctArrayIndex(treePos, treeChildData, "")
            If overLoadBTN = True Then
                Exit Sub
            Else
                cbSDependentDisable.CheckState = CheckState.Checked
                CheckBoxEnable("Siren Dependent Disable")
            End If
        Else
            cbSDependentDisable.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Same toggle for 'Siren Dependent'; removing it also clears the top bit of the shown button's
    ''' TMRBtn.
    ''' </summary>
    Private Sub cbSirenDependent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSirenDependent.Click
        If cbSirenDependent.CheckState = CheckState.Checked Then
            SearchSet = True
            findString = "Siren Dependent"
            SearchTree()
            CheckBoxEnable("Siren")
        End If
        If cbSirenDependent.CheckState = CheckState.Unchecked Then
            treePos = CBSiren
            treeChildData = "Siren Dependent"
            FunctArrayIndex(treePos, treeChildData, "")
            If overLoadBTN = True Then
                Exit Sub
            Else
                cbSirenDependent.CheckState = CheckState.Checked
                CheckBoxEnable("Siren Dependent")
            End If
        Else
            cbSirenDependent.CheckState = CheckState.Unchecked
            ' And &H7F clears bit 7 and keeps the low seven bits, so &H85 becomes &H05; the result
            ' always fits in a Byte, so CByte cannot overflow.
            allData(ArrayPosition).TMRBtn = CByte(allData(ArrayPosition).TMRBtn And &H7F)
        End If
    End Sub

    ''' <summary>
    ''' Same toggle for 'Horn Ring Transfer', with no CheckBoxEnable call either way.
    ''' </summary>
    Private Sub cbHornRingTransfer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbHornRingTransfer.Click
        If cbHornRingTransfer.CheckState = CheckState.Checked Then
            SearchSet = True
            findString = "Horn Ring Transfer"
            SearchTree()
        End If
        If cbHornRingTransfer.CheckState = CheckState.Unchecked Then
            treePos = CBSiren
            treeChildData = "Horn Ring Transfer"
            FunctArrayIndex(treePos, treeChildData, "")
            If overLoadBTN = True Then
                Exit Sub
            Else
                cbHornRingTransfer.CheckState = CheckState.Checked
            End If
        Else
            cbHornRingTransfer.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Same toggle for 'Siren Mute', also without a CheckBoxEnable call.
    ''' </summary>
    Private Sub cbSirenMute_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSirenMute.Click
        If cbSirenMute.CheckState = CheckState.Checked Then
            SearchSet = True
            findString = "Siren Mute"
            SearchTree()
        End If
        If cbSirenMute.CheckState = CheckState.Unchecked Then
            treePos = CBSiren
            treeChildData = "Siren Mute"
            FunctArrayIndex(treePos, treeChildData, "")
            If overLoadBTN = True Then
                Exit Sub
            Else
                cbSirenMute.CheckState = CheckState.Checked
            End If
        Else
            cbSirenMute.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Same toggle for 'Manual Sweep'. Adding it disables the Auto Sweep and Power Up boxes;
    ''' removing it enables them again before the search runs.
    ''' </summary>
    Private Sub cbManualSweep_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbManualSweep.Click
        If cbManualSweep.CheckState = CheckState.Checked Then
            SearchSet = True
            findString = "Manual Sweep"
            cbAutoSweep.Enabled = True
            cbPowerUp.Enabled = True
            SearchTree()
            CheckBoxEnable("Siren")
            SirenState()
        End If
        If cbManualSweep.CheckState = CheckState.Unchecked Then
            treePos = CBSiren
            treeChildData = "Manual Sweep"
            FunctArrayIndex(treePos, treeChildData, "")
            If overLoadBTN = True Then
                Exit Sub
            Else
                cbManualSweep.CheckState = CheckState.Checked
                CheckBoxEnable("Manual Sweep")
                cbAutoSweep.Enabled = False
                cbPowerUp.Enabled = False
            End If
        Else
            cbManualSweep.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Same toggle for 'Auto Sweep'; adding it disables Manual Sweep and removing it re-enables
    ''' that box, while Power Up is not touched here.
    ''' </summary>
    Private Sub cbAutoSweep_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAutoSweep.Click
        If cbAutoSweep.CheckState = CheckState.Checked Then
            SearchSet = True
            findString = "Auto Sweep"
            cbManualSweep.Enabled = True
            SearchTree()
            CheckBoxEnable("Siren")
            SirenState()
        End If
        If cbAutoSweep.CheckState = CheckState.Unchecked Then
            treePos = CBSiren
            treeChildData = "Auto Sweep"
            FunctArrayIndex(treePos, treeChildData, "")
            If overLoadBTN = True Then
                Exit Sub
            Else
                cbAutoSweep.CheckState = CheckState.Checked
                CheckBoxEnable("Auto Sweep")
                cbManualSweep.Enabled = False
            End If
        Else
            cbAutoSweep.CheckState = CheckState.Unchecked
        End If
    End Sub

End Class
