' Drives the Signal Master tab of the button configuration form: each device check box adds or
' removes a labelled child node under the Signal Master node of BtnCfgView and records function
' entries through FunctArrayIndex. Handlers branch on PIDBtnNum of allData(ArrayPosition): 17
' takes a direct path with labels lacking the "SM " prefix, 18 changes nothing, and any other
' value enforces a per-button function limit built from getCount, funcPosition and functionQty.
' Removal passes the label through the shared fields findString and SearchSet to SearchTree, then
' ButtonFuctionScan. Handlers that do not exit early finish in SigEnable, which enables dependent
' controls while a device box is checked and clears the options and tree children when none is.
' State moves through form fields (count, treePos, SMParent, smIndex, SMchildData) rather than
' parameters, so each field must be set before the call that reads it.
Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices
Imports System.Management
Imports Microsoft.Win32
Imports System.Xml.XPath

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Called after every non-aborted device click so the tab's option controls and the Signal
    ''' Master tree stay consistent with which of the nine device boxes are checked.
    ''' </summary>
    Sub SigEnable() 'shows the SM tab check boxes


        Dim nodeQty As Integer

        Dim SMchild As TreeNode
        ' Or is not short-circuit, so every box is read; any single checked box selects the
        ' enabling branch.
        If (cbFSMLightbar.Checked Or cbSpectraLUXSMF.Checked Or cbRSMLightbar.Checked Or cbSpectraLUXSMR.Checked Or cbRSMILSUpper.Checked _
            Or cbRSMILSLower.Checked Or cbRSMDiscrete.Checked Or cbRSMDiscret6HD.Checked Or cbRSMDiscret8HD.Checked) = True Then

            ' The groups stay as they are while a split side is chosen; otherwise they are enabled
            ' only when neither Fast nor Low Power is set.
            If cbSplitRight.Checked = True OrElse cbSplitLeft.Checked = True Then
            Else
                If cbRFast.Checked = False And cbRLowPower.Checked = False Then
                    GBSignalMaster.Enabled = True
                    gbRSigDim.Enabled = True
                End If
            End If
            ' Fast and Low Power become selectable only when exactly one device node sits under
            ' Signal Master; with two or more they keep whatever Enabled state the click handlers
            ' gave them.
            SMchild = BtnCfgView.Nodes.Item(CBSignalMaster)
            nodeQty = SMchild.Nodes.Count
            If nodeQty = 1 Then
                cbRFast.Enabled = True
                cbRLowPower.Enabled = True
            End If
        Else
            ' With no device box checked, every warning, speed, power and split option is reset so
            ' no stale option survives into the next device selection.
            CheckBoxEnable("RWarn0")
            GBSignalMaster.Enabled = False
            gbRSigDim.Enabled = False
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
            ' nodeQty is read once before the loop, so it fixes the iteration bound even though
            ' removals shrink the live collection.
            SMchild = BtnCfgView.Nodes.Item(CBSignalMaster)
            nodeQty = SMchild.Nodes.Count
            ' The bound runs nodeQty + 2 passes; the live count check below ends the loop as soon
            ' as the last child is gone. Example: 3 children gives passes 0 to 4, removing one
            ' each pass and returning on the fourth.
            For H As Integer = 0 To nodeQty + 1
                If BtnCfgView.Nodes.Item(CBSignalMaster) Is Nothing Then
                    Return
                Else
                    ' Checked on the live collection each pass, because Nodes(0) below would fail
                    ' once it is empty.
                    If SMchild.Nodes.Count < 1 Then

                        Return
                    End If
                    If nodeQty = 0 Then
                        Return
                    End If
                    ' Always removing index 0 empties the collection front to back, since
                    ' remaining children shift down after each removal.
                    BtnCfgView.Nodes(CBSignalMaster).Nodes(0).Remove()

                End If

            Next

        End If
    End Sub
    ''' <summary>
    ''' Resets the tab when another button is loaded: all device and option boxes are cleared, only
    ''' the two lightbar boxes stay selectable, and every prefixed device node is searched out of
    ''' the tree.
    ''' </summary>
    Private Sub ClearSMtreeNode() 'clears SM tab button states when a new button is loaded

        cbRSMLightbar.CheckState = CheckState.Unchecked
        cbFSMLightbar.CheckState = CheckState.Unchecked
        cbSpectraLUXSMF.CheckState = CheckState.Unchecked
        cbSpectraLUXSMR.CheckState = CheckState.Unchecked
        cbRSMILSUpper.CheckState = CheckState.Unchecked
        cbRSMILSLower.CheckState = CheckState.Unchecked
        cbRSMDiscrete.CheckState = CheckState.Unchecked
        cbRSMDiscret8HD.CheckState = CheckState.Unchecked
        cbRSMDiscret6HD.CheckState = CheckState.Unchecked
        cbRFast.CheckState = CheckState.Unchecked
        cbRLowPower.CheckState = CheckState.Unchecked
        cbSplitRight.CheckState = CheckState.Unchecked
        cbSplitLeft.CheckState = CheckState.Unchecked
        cbRFast.Enabled = False
        cbRLowPower.Enabled = False
        cbRSMLightbar.Enabled = True
        cbFSMLightbar.Enabled = True

        ' SearchTree takes no arguments, so each label is handed over in the shared findString
        ' field and SearchSet must be True before the first call; the eight labels match the
        ' SMParent names the click handlers add.
        SearchSet = True
        findString = "SM Rear Lightbar"
        SearchTree()
        findString = "SM Front Lightbar"
        SearchTree()
        findString = "SM Front CN SignalMaster"
        SearchTree()
        findString = "SM Rear CN SignalMaster"
        SearchTree()
        findString = "SM Rear Upper ILS"
        SearchTree()
        findString = "SM Rear Lower ILS"
        SearchTree()
        findString = "SM 8-Head Discrete"
        SearchTree()
        findString = "SM 6-Head Discrete"
        SearchTree()

        ' Runs once after all searches so the button's function scan sees the tree with every
        ' Signal Master entry gone.
        ButtonFuctionScan()


    End Sub
    ''' <summary>
    ''' Writes the form field count as well as returning it; the click handlers call it with Call
    ''' and then read count, so the field is the value that matters.
    ''' </summary>
    Private Function getCount() As Integer
        ' Reset first because count is shared and would otherwise carry the previous total.
        count = 0

        ' The ElseIf chain stops at the first checked warning box, so all fourteen together add at
        ' most 1. Example: cbRWarn3 and cbRWarn7 checked adds only 1.
        If cbRWarn1.CheckState = CheckState.Checked Then
            count = count + 1
        ElseIf cbRWarn2.CheckState = CheckState.Checked Then
            count = count + 1
        ElseIf cbRWarn3.CheckState = CheckState.Checked Then
            count = count + 1
        ElseIf cbRWarn4.CheckState = CheckState.Checked Then
            count = count + 1
        ElseIf cbRWarn5.CheckState = CheckState.Checked Then
            count = count + 1
        ElseIf cbRWarn6.CheckState = CheckState.Checked Then
            count = count + 1
        ElseIf cbRWarn7.CheckState = CheckState.Checked Then
            count = count + 1
        ElseIf cbRWarn8.CheckState = CheckState.Checked Then
            count = count + 1
        ElseIf cbRWarn9.CheckState = CheckState.Checked Then
            count = count + 1
        ElseIf cbRWarn10.CheckState = CheckState.Checked Then
            count = count + 1
        ElseIf cbRWarn11.CheckState = CheckState.Checked Then
            count = count + 1
        ElseIf cbRWarn12.CheckState = CheckState.Checked Then
            count = count + 1
        ElseIf cbRWarn13.CheckState = CheckState.Checked Then
            count = count + 1
        ElseIf cbRWarn14.CheckState = CheckState.Checked Then
            count = count + 1
        End If

        ' Fast and Low Power are separate Ifs, each adding 1 on its own.
        If cbRFast.CheckState = CheckState.Checked Then
            count = count + 1
        End If
        If cbRLowPower.CheckState = CheckState.Checked Then
            count = count + 1
        End If
        ' Either split side adds 1, never both, so the result ranges 0 to 4. Example: one warning,
        ' Fast and Split Left gives 3.
        If cbSplitRight.CheckState = CheckState.Checked Then
            count = count + 1
        ElseIf cbSplitLeft.CheckState = CheckState.Checked Then
            count = count + 1

        End If

        ' Read by the click handlers as the number of functions already chosen on this tab before
        ' a new device is added.
        Return count
    End Function
    ''' <summary>
    ''' Rear lightbar toggle; the four handlers that follow repeat this structure with their own
    ''' labels.
    ''' </summary>
    Private Sub cbRSMLightbar_Click(sender As Object, e As EventArgs) Handles cbRSMLightbar.Click
        ' Button number 17 records the device straight through FunctArrayIndex with an empty
        ' child, bypassing the function limit and the tree node added in the general path.
        If (allData(ArrayPosition).PIDBtnNum = 17) = True Then


            If cbRSMLightbar.CheckState = CheckState.Checked Then

                treePos = CBSignalMaster
                treeChildData = "Rear Lightbar"
                FunctArrayIndex(treePos, treeChildData, "")
                ' FunctArrayIndex signals a full button through overLoadBTN, so the tick is taken
                ' back and nothing more runs.
                If overLoadBTN = True Then
                    cbRSMLightbar.CheckState = CheckState.Unchecked
                    Exit Sub
                End If
                ' Both outcomes leave before SigEnable, so the tab's enable states are not
                ' refreshed after a check on button 17.
                Exit Sub

            ElseIf cbRSMLightbar.CheckState = CheckState.Unchecked Then

                ' The search label here has no "SM " prefix, matching the name recorded on check
                ' in this branch.
                SearchSet = True
                findString = "Rear Lightbar"
                SearchTree()

            End If

        ElseIf Not (allData(ArrayPosition).PIDBtnNum = 18 OrElse allData(ArrayPosition).PIDBtnNum = 17) Then

            ' Reached for any button number other than 17 or 18; button 18 skips both branches and
            ' only reaches SigEnable.
            If cbRSMLightbar.CheckState = CheckState.Checked Then

                ' Refreshes the shared count before the limit test.
                Call getCount()
                ' Rejects the device when existing options plus functions already on the button
                ' exceed the limit. Example: functionQty 4, funcPosition 3, count 2 gives 5 > 4,
                ' so the box is unchecked and the handler exits without adding a node.
                If count + funcPosition > functionQty Then
                    MsgBox("A Maximum of " & functionQty & " Functions allowed Per Button", vbOKOnly, "Button Function Overload")
                    cbRSMLightbar.CheckState = CheckState.Unchecked
                    Exit Sub
                End If

                ' treePos and SMParent are kept in shared fields for the FunctArrayIndex calls
                ' below.
                treePos = CBSignalMaster
                SMParent = "SM Rear Lightbar"
                ' Read before the Add, so smIndex equals the index the new child node receives.
                smIndex = BtnCfgView.Nodes.Item(CBSignalMaster).Nodes.Count
                ' The node is added under Signal Master with the prefixed label that
                ' ClearSMtreeNode and the uncheck path search for.
                BtnCfgView.Nodes.Item(CBSignalMaster).Nodes.Add(SMParent)
                BtnCfgView.ExpandAll()

                ' With no options yet chosen, the enable pattern is picked by the device label;
                ' otherwise the already chosen options are recorded against this device.
                If count = 0 Then
                    CheckBoxEnable("SM Rear Lightbar")
                Else
                    ' Fast and Low Power are locked once options exist, so their state at this
                    ' moment is what gets recorded below.
                    CheckBoxEnable("RWarnAll")
                    cbRLowPower.Enabled = False
                    cbRFast.Enabled = False
                    ' SMchildData holds an option carried between devices; it is recorded only
                    ' when set and is cleared on uncheck once no device nodes remain.
                    If Not SMchildData = "" Then
                        FunctArrayIndex(treePos, SMParent, SMchildData)
                    End If

                    ' Each checked option becomes its own FunctArrayIndex entry under the new
                    ' parent.
                    If cbRFast.CheckState = CheckState.Checked Then
                        FunctArrayIndex(treePos, SMParent, "Fast")
                    End If

                    If cbRLowPower.CheckState = CheckState.Checked Then
                        FunctArrayIndex(treePos, SMParent, "Low Power")
                    End If
                End If
            ElseIf cbRSMLightbar.CheckState = CheckState.Unchecked Then
                ' Removes this device's node by its prefixed label, then rescans so the button's
                ' function list reflects the removal.
                SearchSet = True
                findString = "SM Rear Lightbar"
                SearchTree()
                ButtonFuctionScan()

                ' Counted after the removal: zero means no Signal Master device is left.
                smIndex = BtnCfgView.Nodes.Item(CBSignalMaster).Nodes.Count
                If smIndex = 0 Then
                    SMchildData = ""
                End If
                ' Restores the tab's default enable pattern after any removal.
                CheckBoxEnable("Signal Master Tab")

            End If
        End If
        ' Refreshes the dependent controls after both the check and uncheck paths that did not
        ' exit early.
        SigEnable()
    End Sub

    ''' <summary>
    ''' Front lightbar toggle; identical in flow to the rear handler, differing only in its labels.
    ''' </summary>
    Private Sub cbFSMLightbar_Click(sender As Object, e As EventArgs) Handles cbFSMLightbar.Click
        If (allData(ArrayPosition).PIDBtnNum = 17) = True Then


            If cbFSMLightbar.CheckState = CheckState.Checked Then

                treePos = CBSignalMaster
                treeChildData = "Front Lightbar"
                FunctArrayIndex(treePos, treeChildData, "")
                If overLoadBTN = True Then
                    cbFSMLightbar.CheckState = CheckState.Unchecked
                    Exit Sub
                End If
                Exit Sub

            ElseIf cbFSMLightbar.CheckState = CheckState.Unchecked Then

                SearchSet = True
                findString = "Front Lightbar"
                SearchTree()
            End If

        ElseIf Not (allData(ArrayPosition).PIDBtnNum = 18 OrElse allData(ArrayPosition).PIDBtnNum = 17) Then
            If cbFSMLightbar.CheckState = CheckState.Checked Then
                Call getCount()
                If count + funcPosition > functionQty Then
                    MsgBox("A Maximum of " & functionQty & " Functions allowed Per Button", vbOKOnly, "Button Function Overload")
                    cbFSMLightbar.CheckState = CheckState.Unchecked
                    Exit Sub
                End If

                treePos = CBSignalMaster
                SMParent = "SM Front Lightbar"
                smIndex = BtnCfgView.Nodes.Item(CBSignalMaster).Nodes.Count
                BtnCfgView.Nodes.Item(CBSignalMaster).Nodes.Add(SMParent)
                BtnCfgView.ExpandAll()

                If count = 0 Then
                    CheckBoxEnable("SM Front Lightbar")
                Else
                    CheckBoxEnable("RWarnAll")
                    cbRLowPower.Enabled = False
                    cbRFast.Enabled = False
                    If Not SMchildData = "" Then
                        FunctArrayIndex(treePos, SMParent, SMchildData)
                    End If

                    If cbRFast.CheckState = CheckState.Checked Then
                        FunctArrayIndex(treePos, SMParent, "Fast")
                    End If

                    If cbRLowPower.CheckState = CheckState.Checked Then
                        FunctArrayIndex(treePos, SMParent, "Low Power")
                    End If
                End If

            ElseIf cbFSMLightbar.CheckState = CheckState.Unchecked Then
                SearchSet = True
                findString = "SM Front Lightbar"
                SearchTree()
                ButtonFuctionScan()

                smIndex = BtnCfgView.Nodes.Item(CBSignalMaster).Nodes.Count
                If smIndex = 0 Then
                    SMchildData = ""
                End If
                CheckBoxEnable("Signal Master Tab")

            End If
        End If
        SigEnable()
    End Sub

    ''' <summary>
    ''' Front CN SignalMaster toggle, following the same flow as the lightbar handlers with its own
    ''' labels.
    ''' </summary>
    Private Sub cbSpectraLUXSMF_Click(sender As Object, e As EventArgs) Handles cbSpectraLUXSMF.Click
        If (allData(ArrayPosition).PIDBtnNum = 17) = True Then


            If cbSpectraLUXSMF.CheckState = CheckState.Checked Then

                treePos = CBSignalMaster
                treeChildData = "Front CN SignalMaster"
                FunctArrayIndex(treePos, treeChildData, "")
                If overLoadBTN = True Then
                    cbSpectraLUXSMF.CheckState = CheckState.Unchecked
                    Exit Sub
                End If
                Exit Sub

            ElseIf cbSpectraLUXSMF.CheckState = CheckState.Unchecked Then

                SearchSet = True
                findString = "Front CN SignalMaster"
                SearchTree()
            End If

        ElseIf Not (allData(ArrayPosition).PIDBtnNum = 18 OrElse allData(ArrayPosition).PIDBtnNum = 17) Then
            If cbSpectraLUXSMF.CheckState = CheckState.Checked Then
                Call getCount()
                If count + funcPosition > functionQty Then
                    MsgBox("A Maximum of " & functionQty & " Functions allowed Per Button", vbOKOnly, "Button Function Overload")
                    cbSpectraLUXSMF.CheckState = CheckState.Unchecked
                    Exit Sub
                End If

                treePos = CBSignalMaster
                SMParent = "SM Front CN SignalMaster"
                smIndex = BtnCfgView.Nodes.Item(CBSignalMaster).Nodes.Count
                BtnCfgView.Nodes.Item(CBSignalMaster).Nodes.Add(SMParent)
                BtnCfgView.ExpandAll()

                If count = 0 Then
                    CheckBoxEnable("SM Front CN SignalMaster")
                Else
                    ' When options already exist this handler records them without calling
                    ' CheckBoxEnable("RWarnAll"), unlike the two lightbar handlers; the rear CN
                    ' and upper ILS handlers do the same.
                    cbRLowPower.Enabled = False
                    cbRFast.Enabled = False
                    If Not SMchildData = "" Then
                        FunctArrayIndex(treePos, SMParent, SMchildData)
                    End If

                    If cbRFast.CheckState = CheckState.Checked Then
                        FunctArrayIndex(treePos, SMParent, "Fast")
                    End If

                    If cbRLowPower.CheckState = CheckState.Checked Then
                        FunctArrayIndex(treePos, SMParent, "Low Power")
                    End If
                End If

            ElseIf cbSpectraLUXSMF.CheckState = CheckState.Unchecked Then
                SearchSet = True
                findString = "SM Front CN SignalMaster"
                SearchTree()
                ButtonFuctionScan()

                smIndex = BtnCfgView.Nodes.Item(CBSignalMaster).Nodes.Count
                If smIndex = 0 Then
                    SMchildData = ""
                End If
                CheckBoxEnable("Signal Master Tab")

            End If
        End If
        SigEnable()
    End Sub
    ''' <summary>
    ''' Rear CN SignalMaster toggle, following the same flow as the front CN handler.
    ''' </summary>
    Private Sub cbSpectraLUXSMR_Click(sender As Object, e As EventArgs) Handles cbSpectraLUXSMR.Click
        If (allData(ArrayPosition).PIDBtnNum = 17) = True Then


            If cbSpectraLUXSMR.CheckState = CheckState.Checked Then

                treePos = CBSignalMaster
                treeChildData = "Rear CN SignalMaster"
                FunctArrayIndex(treePos, treeChildData, "")
                If overLoadBTN = True Then
                    cbSpectraLUXSMR.CheckState = CheckState.Unchecked
                    Exit Sub
                End If
                Exit Sub

            ElseIf cbSpectraLUXSMR.CheckState = CheckState.Unchecked Then

                SearchSet = True
                findString = "Rear CN SignalMaster"
                SearchTree()
            End If

        ElseIf Not (allData(ArrayPosition).PIDBtnNum = 18 OrElse allData(ArrayPosition).PIDBtnNum = 17) Then
            If cbSpectraLUXSMR.CheckState = CheckState.Checked Then
                Call getCount()
                If count + funcPosition > functionQty Then
                    MsgBox("A Maximum of " & functionQty & " Functions allowed Per Button", vbOKOnly, "Button Function Overload")
                    cbSpectraLUXSMR.CheckState = CheckState.Unchecked
                    Exit Sub
                End If

                treePos = CBSignalMaster
                SMParent = "SM Rear CN SignalMaster"
                smIndex = BtnCfgView.Nodes.Item(CBSignalMaster).Nodes.Count
                BtnCfgView.Nodes.Item(CBSignalMaster).Nodes.Add(SMParent)
                BtnCfgView.ExpandAll()

                If count = 0 Then
                    CheckBoxEnable("SM Rear CN SignalMaster")
                Else
                    cbRLowPower.Enabled = False
                    cbRFast.Enabled = False
                    If Not SMchildData = "" Then
                        FunctArrayIndex(treePos, SMParent, SMchildData)
                    End If

                    If cbRFast.CheckState = CheckState.Checked Then
                        FunctArrayIndex(treePos, SMParent, "Fast")
                    End If

                    If cbRLowPower.CheckState = CheckState.Checked Then
                        FunctArrayIndex(treePos, SMParent, "Low Power")
                    End If
                End If

            ElseIf cbSpectraLUXSMR.CheckState = CheckState.Unchecked Then
                SearchSet = True
                findString = "SM Rear CN SignalMaster"
                SearchTree()
                ButtonFuctionScan()

                smIndex = BtnCfgView.Nodes.Item(CBSignalMaster).Nodes.Count
                If smIndex = 0 Then
                    SMchildData = ""
                End If
                CheckBoxEnable("Signal Master Tab")

            End If
        End If
        SigEnable()
    End Sub

    ''' <summary>
    ''' Rear upper ILS toggle; besides the shared flow it also controls whether the split-side boxes
    ''' can be used.
    ''' </summary>
    Private Sub cbRSMILSUpper_Click(sender As Object, e As EventArgs) Handles cbRSMILSUpper.Click
        If (allData(ArrayPosition).PIDBtnNum = 17) = True Then


            If cbRSMILSUpper.CheckState = CheckState.Checked Then

                treePos = CBSignalMaster
                ' The direct path labels this device with "SM" as a suffix, while the general path
                ' below uses the prefixed "SM Rear Upper ILS".
                treeChildData = "Rear Upper ILS SM"
                FunctArrayIndex(treePos, treeChildData, "")
                If overLoadBTN = True Then
                    cbRSMILSUpper.CheckState = CheckState.Unchecked
                    Exit Sub
                End If
                Exit Sub

            ElseIf cbRSMILSUpper.CheckState = CheckState.Unchecked Then

                SearchSet = True
                findString = "Rear Upper ILS SM"
                SearchTree()
            End If

        ElseIf Not (allData(ArrayPosition).PIDBtnNum = 18 OrElse allData(ArrayPosition).PIDBtnNum = 17) Then
            If cbRSMILSUpper.CheckState = CheckState.Checked Then
                Call getCount()
                If count + funcPosition > functionQty Then
                    MsgBox("A Maximum of " & functionQty & " Functions allowed Per Button", vbOKOnly, "Button Function Overload")
                    cbRSMILSUpper.CheckState = CheckState.Unchecked
                    Exit Sub
                End If
                ' Runs only after the limit check passes; the split sides are locked unless the
                ' discrete device box is also checked.
                If cbRSMDiscrete.CheckState = CheckState.Unchecked Then
                    cbSplitLeft.Enabled = False
                    cbSplitRight.Enabled = False
                End If

                treePos = CBSignalMaster
                SMParent = "SM Rear Upper ILS"
                smIndex = BtnCfgView.Nodes.Item(CBSignalMaster).Nodes.Count
                BtnCfgView.Nodes.Item(CBSignalMaster).Nodes.Add(SMParent)
                BtnCfgView.ExpandAll()

                If count = 0 Then
                    CheckBoxEnable("SM Rear Upper ILS")
                Else
                    cbRLowPower.Enabled = False
                    cbRFast.Enabled = False
                    If Not SMchildData = "" Then
                        FunctArrayIndex(treePos, SMParent, SMchildData)
                    End If

                    If cbRFast.CheckState = CheckState.Checked Then
                        FunctArrayIndex(treePos, SMParent, "Fast")
                    End If

                    If cbRLowPower.CheckState = CheckState.Checked Then
                        FunctArrayIndex(treePos, SMParent, "Low Power")
                    End If
                End If


            ElseIf cbRSMILSUpper.CheckState = CheckState.Unchecked Then

                SearchSet = True
                findString = "SM Rear Upper ILS"
                SearchTree()
                ButtonFuctionScan()

                smIndex = BtnCfgView.Nodes.Item(CBSignalMaster).Nodes.Count
                If smIndex = 0 Then
                    SMchildData = ""
                    ' The split boxes are unlocked again only when the last Signal Master node has
                    ' been removed.
                    cbSplitLeft.Enabled = True
                    cbSplitRight.Enabled = True
                End If
                CheckBoxEnable("Signal Master Tab")

            End If
        End If
        ' Follows the same refresh as the other handlers, so a split side left checked still keeps
        ' the option groups' state unchanged inside SigEnable.
        SigEnable()
    End Sub

End Class
