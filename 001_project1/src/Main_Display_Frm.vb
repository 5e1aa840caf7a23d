' Click handlers keep the form's option check boxes in step with the BtnCfgView node tree, under
' the entries FunctArrayIndex receives as CBSiren or CBSignalMaster. The siren-tone and SSW boxes
' read the state the click left them in and pick a path. Checked removes their label by setting
' findString and SearchSet and calling SearchTree. Unchecked adds the label through
' FunctArrayIndex. Either way the handler then sets the box state itself. The RWarn, split, fast
' and low-power boxes add a child under SMParent when checked and remove it when unchecked;
' SMParent is the text of the signal master node's first child. After every add the shared
' overLoadBTN field is read, and a True value ends the handler before CheckBoxEnable is called
' with the box's key.
Option Strict Off


Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' If the box's AutoCheck is on, WinForms toggles CheckState before raising Click, so the test
    ''' below sees the state the click produced rather than the state before it.
    ''' </summary>
    Private Sub cbHiLow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbHiLow.Click

        ' In the Checked branch the label is found and removed through the tree search, the
        ' exclusive flag is cleared and the siren boxes are refreshed. Control then falls out of
        ' the If to the last line, which forces the box back to Unchecked.
        If cbHiLow.CheckState = CheckState.Checked Then 'eliminating the option from being selected by the user
            exclusiveHiLow = False
            ' SearchSet and findString are shared fields set immediately before SearchTree, which
            ' is called with no arguments.
            SearchSet = True
            findString = "Hi/Low"
            SearchTree()
            CheckBoxEnable("Siren")
            SirenState()
        Else 'allowing the option to be user selected
            ' The flag is set to True before the add is attempted and is not reset if the
            ' overLoadBTN exit below is taken.
            exclusiveHiLow = True
            ' treePos and treeChildData are shared fields given the same values that are then
            ' passed to FunctArrayIndex. Here the third argument is empty, whereas the RWarn
            ' handlers pass a step label there under SMParent.
            treePos = CBSiren
            treeChildData = "Hi/Low"
            FunctArrayIndex(treePos, treeChildData, "")
            ' When overLoadBTN is True the handler returns without touching the box. The box keeps
            ' the Unchecked state it had on entry to this branch, and CheckBoxEnable is not
            ' called.
            If overLoadBTN = True Then
                Exit Sub
            Else
                ' The box is set Checked by code only after the add has gone through. Then
                ' CheckBoxEnable receives the key "HiLow", not the tree label.
                cbHiLow.CheckState = CheckState.Checked
                CheckBoxEnable("HiLow")
            End If
            ' This Exit Sub keeps the add path from reaching the final line, which would undo the
            ' Checked state just set.
            Exit Sub
        End If
        ' This line is reached only from the Checked branch, so after a removal the box shows
        ' Unchecked. A siren box therefore ends checked only when its label was added and
        ' overLoadBTN was not set.
        cbHiLow.CheckState = CheckState.Unchecked
    End Sub

    ''' <summary>
    ''' Same add/remove cycle as cbHiLow under CBSiren, using exclusiveUHiLow. It is written as two
    ''' separate If tests rather than If/Else with an Exit Sub.
    ''' </summary>
    Private Sub cbUnitrolHiLo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbUnitrolHiLo.Click

        If cbUnitrolHiLo.CheckState = CheckState.Checked Then 'eliminating the option from being selected by the user
            exclusiveUHiLow = False
            SearchSet = True
            findString = "Unitrol Hi/Low"
            SearchTree()
            CheckBoxEnable("Siren")
            SirenState()
        End If
        ' The state is read again after the first block. For a box that entered Checked this test
        ' is False, so control reaches the Else below and the box ends Unchecked. That outcome
        ' relies on SearchTree, CheckBoxEnable and SirenState leaving this box Checked.
        If cbUnitrolHiLo.CheckState = CheckState.Unchecked Then 'allowing the option to be user selected
            exclusiveUHiLow = True
            treePos = CBSiren
            treeChildData = "Unitrol Hi/Low"
            FunctArrayIndex(treePos, treeChildData, "")
            If overLoadBTN = True Then
                Exit Sub
            Else
                ' Here the key passed to CheckBoxEnable is the same text as the tree label, unlike
                ' cbHiLow, which passes "HiLow".
                cbUnitrolHiLo.CheckState = CheckState.Checked
                CheckBoxEnable("Unitrol Hi/Low")
            End If
        Else
            ' This runs for a box that entered Checked and finishes the removal by showing it
            ' Unchecked.
            cbUnitrolHiLo.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Same siren cycle for the "Unitrol Ultra Hi/Low" label, with exclusiveUUHiLow as its flag and
    ''' the label text as its CheckBoxEnable key.
    ''' </summary>
    Private Sub cbUnitrolUltraHiLo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbUnitrolUltraHiLo.Click

        If cbUnitrolUltraHiLo.CheckState = CheckState.Checked Then 'eliminating the option from being selected by the user
            exclusiveUUHiLow = False
            SearchSet = True
            findString = "Unitrol Ultra Hi/Low"
            SearchTree()
            CheckBoxEnable("Siren")
            SirenState()
        End If
        If cbUnitrolUltraHiLo.CheckState = CheckState.Unchecked Then 'allowing the option to be user selected
            ' As with the other siren flags, this flag stays True even when the add is refused.
            exclusiveUUHiLow = True
            treePos = CBSiren
            treeChildData = "Unitrol Ultra Hi/Low"
            FunctArrayIndex(treePos, treeChildData, "")
            If overLoadBTN = True Then
                Exit Sub
            Else
                cbUnitrolUltraHiLo.CheckState = CheckState.Checked
                CheckBoxEnable("Unitrol Ultra Hi/Low")
            End If
        Else
            cbUnitrolUltraHiLo.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Same siren cycle for "Futura", tracked by exclusiveFut.
    ''' </summary>
    Private Sub cbFutura_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbFutura.Click

        If cbFutura.CheckState = CheckState.Checked Then 'eliminating the option from being selected by the user
            exclusiveFut = False
            SearchSet = True
            findString = "Futura"
            SearchTree()
            CheckBoxEnable("Siren")
            SirenState()
        End If
        If cbFutura.CheckState = CheckState.Unchecked Then 'allowing the option to be user selected
            exclusiveFut = True
            treePos = CBSiren
            treeChildData = "Futura"
            FunctArrayIndex(treePos, treeChildData, "")
            If overLoadBTN = True Then
                Exit Sub
            Else
                cbFutura.CheckState = CheckState.Checked
                CheckBoxEnable("Futura")
            End If
        Else
            cbFutura.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Same siren cycle for "Unitrol Hetro", tracked by exclusiveHetro. Its findString, tree label
    ''' and CheckBoxEnable key are all that one string.
    ''' </summary>
    Private Sub cbUnitrolHetro_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbUnitrolHetro.Click

        If cbUnitrolHetro.CheckState = CheckState.Checked Then 'eliminating the option from being selected by the user
            exclusiveHetro = False
            SearchSet = True
            findString = "Unitrol Hetro"
            SearchTree()
            CheckBoxEnable("Siren")
            SirenState()
        End If
        If cbUnitrolHetro.CheckState = CheckState.Unchecked Then 'allowing the option to be user selected
            exclusiveHetro = True
            treePos = CBSiren
            treeChildData = "Unitrol Hetro"
            FunctArrayIndex(treePos, treeChildData, "")
            If overLoadBTN = True Then
                Exit Sub
            Else
                cbUnitrolHetro.CheckState = CheckState.Checked
                CheckBoxEnable("Unitrol Hetro")
            End If
        Else
            cbUnitrolHetro.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Same siren cycle for "Radio", tracked by exclusiveRadio.
    ''' </summary>
    Private Sub cbRadio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRadio.Click

        If cbRadio.CheckState = CheckState.Checked Then 'eliminating the option from being selected by the user
            exclusiveRadio = False
            SearchSet = True
            findString = "Radio"
            SearchTree()
            CheckBoxEnable("Siren")
            SirenState()
        End If
        If cbRadio.CheckState = CheckState.Unchecked Then 'allowing the option to be user selected
            exclusiveRadio = True
            treePos = CBSiren
            treeChildData = "Radio"
            FunctArrayIndex(treePos, treeChildData, "")
            If overLoadBTN = True Then
                Exit Sub
            Else
                cbRadio.CheckState = CheckState.Checked
                CheckBoxEnable("Radio")
            End If
        Else
            cbRadio.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Signal-master counterpart of the siren pattern, with the same Checked-means-remove and
    ''' Unchecked-means-add logic but under CBSignalMaster. It has no exclusive flag and does not
    ''' call SirenState.
    ''' </summary>
    Private Sub cbSSWright_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSSWRight.Click

        If cbSSWRight.CheckState = CheckState.Checked Then 'eliminating the option from being selected by the user
            SearchSet = True
            findString = "SM Right Arrow"
            SearchTree()
            ' All seven SSW handlers pass the shared key "SSWWarn0" after a removal, while each
            ' add passes the box's own key.
            CheckBoxEnable("SSWWarn0")
        End If
        If cbSSWRight.CheckState = CheckState.Unchecked Then 'allowing the option to be user selected
            treePos = CBSignalMaster
            treeChildData = "SM Right Arrow"
            FunctArrayIndex(treePos, treeChildData, "")
            ' A refused add leaves the box Unchecked, as in the siren handlers.
            If overLoadBTN = True Then
                Exit Sub
            Else
                cbSSWRight.CheckState = CheckState.Checked
                CheckBoxEnable("SSWRight")
            End If
        Else
            cbSSWRight.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' SSW pattern for the "SM Left Arrow" label, with "SSWLeft" as its add key.
    ''' </summary>
    Private Sub cbSSWleft_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSSWLeft.Click

        If cbSSWLeft.CheckState = CheckState.Checked Then 'eliminating the option from being selected by the user
            SearchSet = True
            findString = "SM Left Arrow"
            SearchTree()
            CheckBoxEnable("SSWWarn0")
        End If
        If cbSSWLeft.CheckState = CheckState.Unchecked Then 'allowing the option to be user selected
            treePos = CBSignalMaster
            treeChildData = "SM Left Arrow"
            FunctArrayIndex(treePos, treeChildData, "")
            If overLoadBTN = True Then
                Exit Sub
            Else
                cbSSWLeft.CheckState = CheckState.Checked
                CheckBoxEnable("SSWLeft")
            End If
        Else
            cbSSWLeft.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' SSW pattern for the "SM Center Out" label, with "SSWCenter" as its add key.
    ''' </summary>
    Private Sub cbSSWCenter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSSWCenter.Click

        If cbSSWCenter.CheckState = CheckState.Checked Then 'eliminating the option from being selected by the user
            SearchSet = True
            findString = "SM Center Out"
            SearchTree()
            CheckBoxEnable("SSWWarn0")
        End If
        If cbSSWCenter.CheckState = CheckState.Unchecked Then 'allowing the option to be user selected
            treePos = CBSignalMaster
            treeChildData = "SM Center Out"
            FunctArrayIndex(treePos, treeChildData, "")
            If overLoadBTN = True Then
                Exit Sub
            Else
                cbSSWCenter.CheckState = CheckState.Checked
                CheckBoxEnable("SSWCenter")
            End If
        Else
            cbSSWCenter.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' SSW pattern for "SM Warn 1". The tree label carries an "SM " prefix, while the
    ''' CheckBoxEnable key is "SSWWarn1".
    ''' </summary>
    Private Sub cbSSWWarn1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSSWWarn1.Click

        If cbSSWWarn1.CheckState = CheckState.Checked Then 'eliminating the option from being selected by the user
            SearchSet = True
            findString = "SM Warn 1"
            SearchTree()
            CheckBoxEnable("SSWWarn0")
        End If
        If cbSSWWarn1.CheckState = CheckState.Unchecked Then 'allowing the option to be user selected
            treePos = CBSignalMaster
            treeChildData = "SM Warn 1"
            FunctArrayIndex(treePos, treeChildData, "")
            If overLoadBTN = True Then
                Exit Sub
            Else
                cbSSWWarn1.CheckState = CheckState.Checked
                CheckBoxEnable("SSWWarn1")
            End If
        Else
            cbSSWWarn1.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' SSW pattern for "SM Warn 2", with "SSWWarn2" as its add key.
    ''' </summary>
    Private Sub cbSSWWarn2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSSWWarn2.Click

        If cbSSWWarn2.CheckState = CheckState.Checked Then 'eliminating the option from being selected by the user
            SearchSet = True
            findString = "SM Warn 2"
            SearchTree()
            CheckBoxEnable("SSWWarn0")
        End If
        If cbSSWWarn2.CheckState = CheckState.Unchecked Then 'allowing the option to be user selected
            treePos = CBSignalMaster
            treeChildData = "SM Warn 2"
            FunctArrayIndex(treePos, treeChildData, "")
            If overLoadBTN = True Then
                Exit Sub
            Else
                cbSSWWarn2.CheckState = CheckState.Checked
                CheckBoxEnable("SSWWarn2")
            End If
        Else
            cbSSWWarn2.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' SSW pattern for "SM Warn 3", with "SSWWarn3" as its add key.
    ''' </summary>
    Private Sub cbSSWWarn3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSSWWarn3.Click

        If cbSSWWarn3.CheckState = CheckState.Checked Then 'eliminating the option from being selected by the user
            SearchSet = True
            findString = "SM Warn 3"
            SearchTree()
            CheckBoxEnable("SSWWarn0")
        End If
        If cbSSWWarn3.CheckState = CheckState.Unchecked Then 'allowing the option to be user selected
            treePos = CBSignalMaster
            treeChildData = "SM Warn 3"
            FunctArrayIndex(treePos, treeChildData, "")
            If overLoadBTN = True Then
                Exit Sub
            Else
                cbSSWWarn3.CheckState = CheckState.Checked
                CheckBoxEnable("SSWWarn3")
            End If
        Else
            cbSSWWarn3.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' SSW pattern for "SM Warn 4", with "SSWWarn4" as its add key.
    ''' </summary>
    Private Sub cbSSWWarn4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSSWWarn4.Click

        If cbSSWWarn4.CheckState = CheckState.Checked Then 'eliminating the option from being selected by the user
            SearchSet = True
            findString = "SM Warn 4"
            SearchTree()
            CheckBoxEnable("SSWWarn0")
        End If
        If cbSSWWarn4.CheckState = CheckState.Unchecked Then 'allowing the option to be user selected
            treePos = CBSignalMaster
            treeChildData = "SM Warn 4"
            FunctArrayIndex(treePos, treeChildData, "")
            If overLoadBTN = True Then
                Exit Sub
            Else
                cbSSWWarn4.CheckState = CheckState.Checked
                CheckBoxEnable("SSWWarn4")
            End If
        Else
            cbSSWWarn4.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Warn-step boxes follow the opposite convention. A Checked state after the click means add,
    ''' and code unchecks the box only when the add is refused. SMParent is not set in these
    ''' handlers; in this file it is assigned by the split, fast and low-power handlers.
    ''' </summary>
    Private Sub cbRWarn1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRWarn1.Click

        ' SMchildData is set before the state test. It still holds this step's label while
        ' ClearSMtreeNode runs on the uncheck path and is emptied only afterward.
        SMchildData = "Warn Step 1"
        If cbRWarn1.CheckState = CheckState.Checked Then
            ' The new entry goes under CBSignalMaster, with SMParent as the second argument and
            ' the step label as the third.
            FunctArrayIndex(CBSignalMaster, SMParent, SMchildData)
            If overLoadBTN = True Then
                ' A refused add unchecks the box again, so its state matches the tree.
                cbRWarn1.CheckState = CheckState.Unchecked
                Exit Sub
            Else
                ' On success two keys are passed, the step's own "RWarn1" and then "Signal Master
                ' Tab".
                CheckBoxEnable("RWarn1")
                CheckBoxEnable("Signal Master Tab")
            End If
        ElseIf cbRWarn1.CheckState = CheckState.Unchecked Then
            ' Unchecking passes the shared key "RWarn0" and then calls ClearSMtreeNode with no
            ' arguments. No search for this step's label is made.
            CheckBoxEnable("RWarn0")
            ClearSMtreeNode()
            SMchildData = ""
        End If
    End Sub

    ''' <summary>
    ''' Warn-step pattern with "Warn Step 2" as the child label and "RWarn2" as the key.
    ''' </summary>
    Private Sub cbRWarn2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRWarn2.Click

        SMchildData = "Warn Step 2"
        If cbRWarn2.CheckState = CheckState.Checked Then
            FunctArrayIndex(CBSignalMaster, SMParent, SMchildData)
            If overLoadBTN = True Then
                cbRWarn2.CheckState = CheckState.Unchecked
                Exit Sub
            Else
                CheckBoxEnable("RWarn2")
                CheckBoxEnable("Signal Master Tab")
            End If
        ElseIf cbRWarn2.CheckState = CheckState.Unchecked Then
            CheckBoxEnable("RWarn0")
            ClearSMtreeNode()
            SMchildData = ""
        End If
    End Sub

    ''' <summary>
    ''' Warn-step pattern for step 3. Each step handler differs only in the number in its label and
    ''' key.
    ''' </summary>
    Private Sub cbRWarn3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRWarn3.Click

        SMchildData = "Warn Step 3"
        If cbRWarn3.CheckState = CheckState.Checked Then
            FunctArrayIndex(CBSignalMaster, SMParent, SMchildData)
            If overLoadBTN = True Then
                cbRWarn3.CheckState = CheckState.Unchecked
                Exit Sub
            Else
                CheckBoxEnable("RWarn3")
                CheckBoxEnable("Signal Master Tab")
            End If
        ElseIf cbRWarn3.CheckState = CheckState.Unchecked Then
            CheckBoxEnable("RWarn0")
            ClearSMtreeNode()
            SMchildData = ""
        End If
    End Sub

    ''' <summary>
    ''' Warn-step pattern for step 4.
    ''' </summary>
    Private Sub cbRWarn4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRWarn4.Click

        SMchildData = "Warn Step 4"
        If cbRWarn4.CheckState = CheckState.Checked Then
            FunctArrayIndex(CBSignalMaster, SMParent, SMchildData)
            If overLoadBTN = True Then
                cbRWarn4.CheckState = CheckState.Unchecked
                Exit Sub
            Else
                CheckBoxEnable("RWarn4")
                CheckBoxEnable("Signal Master Tab")
            End If
        ElseIf cbRWarn4.CheckState = CheckState.Unchecked Then
            CheckBoxEnable("RWarn0")
            ClearSMtreeNode()
            SMchildData = ""
        End If
    End Sub

    ''' <summary>
    ''' Warn-step pattern for step 5.
    ''' </summary>
    Private Sub cbRWarn5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRWarn5.Click

        SMchildData = "Warn Step 5"
        If cbRWarn5.CheckState = CheckState.Checked Then
            FunctArrayIndex(CBSignalMaster, SMParent, SMchildData)
            If overLoadBTN = True Then
                cbRWarn5.CheckState = CheckState.Unchecked
                Exit Sub
            Else
                CheckBoxEnable("RWarn5")
                CheckBoxEnable("Signal Master Tab")
            End If
        ElseIf cbRWarn5.CheckState = CheckState.Unchecked Then
            CheckBoxEnable("RWarn0")
            ClearSMtreeNode()
            SMchildData = ""
        End If
    End Sub

    ''' <summary>
    ''' Warn-step pattern for step 6.
    ''' </summary>
    Private Sub cbRWarn6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRWarn6.Click

        SMchildData = "Warn Step 6"
        If cbRWarn6.CheckState = CheckState.Checked Then
            FunctArrayIndex(CBSignalMaster, SMParent, SMchildData)
            If overLoadBTN = True Then
                cbRWarn6.CheckState = CheckState.Unchecked
                Exit Sub
            Else
                CheckBoxEnable("RWarn6")
                CheckBoxEnable("Signal Master Tab")
            End If
        ElseIf cbRWarn6.CheckState = CheckState.Unchecked Then
            CheckBoxEnable("RWarn0")
            ClearSMtreeNode()
            SMchildData = ""
        End If
    End Sub

    ''' <summary>
    ''' Warn-step pattern for step 7.
    ''' </summary>
    Private Sub cbRWarn7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRWarn7.Click

        SMchildData = "Warn Step 7"
        If cbRWarn7.CheckState = CheckState.Checked Then
            FunctArrayIndex(CBSignalMaster, SMParent, SMchildData)
            If overLoadBTN = True Then
                cbRWarn7.CheckState = CheckState.Unchecked
                Exit Sub
            Else
                CheckBoxEnable("RWarn7")
                CheckBoxEnable("Signal Master Tab")
            End If
        ElseIf cbRWarn7.CheckState = CheckState.Unchecked Then
            CheckBoxEnable("RWarn0")
            ClearSMtreeNode()
            SMchildData = ""
        End If
    End Sub

    ''' <summary>
    ''' Warn-step pattern for step 8.
    ''' </summary>
    Private Sub cbRWarn8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRWarn8.Click

        SMchildData = "Warn Step 8"
        If cbRWarn8.CheckState = CheckState.Checked Then
            FunctArrayIndex(CBSignalMaster, SMParent, SMchildData)
            If overLoadBTN = True Then
                cbRWarn8.CheckState = CheckState.Unchecked
                Exit Sub
            Else
                CheckBoxEnable("RWarn8")
                CheckBoxEnable("Signal Master Tab")
            End If
        ElseIf cbRWarn8.CheckState = CheckState.Unchecked Then
            CheckBoxEnable("RWarn0")
            ClearSMtreeNode()
            SMchildData = ""
        End If
    End Sub

    ''' <summary>
    ''' Warn-step pattern for step 9.
    ''' </summary>
    Private Sub cbRWarn9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRWarn9.Click

        SMchildData = "Warn Step 9"
        If cbRWarn9.CheckState = CheckState.Checked Then
            FunctArrayIndex(CBSignalMaster, SMParent, SMchildData)
            If overLoadBTN = True Then
                cbRWarn9.CheckState = CheckState.Unchecked
                Exit Sub
            Else
                CheckBoxEnable("RWarn9")
                CheckBoxEnable("Signal Master Tab")
            End If
        ElseIf cbRWarn9.CheckState = CheckState.Unchecked Then
            CheckBoxEnable("RWarn0")
            ClearSMtreeNode()
            SMchildData = ""
        End If
    End Sub

    ''' <summary>
    ''' Warn-step pattern for step 10. The label is "Warn Step 10" and the key is "RWarn10".
    ''' </summary>
    Private Sub cbRWarn10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRWarn10.Click

        SMchildData = "Warn Step 10"
        If cbRWarn10.CheckState = CheckState.Checked Then
            FunctArrayIndex(CBSignalMaster, SMParent, SMchildData)
            If overLoadBTN = True Then
                cbRWarn10.CheckState = CheckState.Unchecked
                Exit Sub
            Else
                CheckBoxEnable("RWarn10")
                CheckBoxEnable("Signal Master Tab")
            End If
        ElseIf cbRWarn10.CheckState = CheckState.Unchecked Then
            CheckBoxEnable("RWarn0")
            ClearSMtreeNode()
            SMchildData = ""
        End If
    End Sub

    ''' <summary>
    ''' Warn-step pattern for step 11.
    ''' </summary>
    Private Sub cbRWarn11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRWarn11.Click

        SMchildData = "Warn Step 11"
        If cbRWarn11.CheckState = CheckState.Checked Then
            FunctArrayIndex(CBSignalMaster, SMParent, SMchildData)
            If overLoadBTN = True Then
                cbRWarn11.CheckState = CheckState.Unchecked
                Exit Sub
            Else
                CheckBoxEnable("RWarn11")
                CheckBoxEnable("Signal Master Tab")
            End If
        ElseIf cbRWarn11.CheckState = CheckState.Unchecked Then
            CheckBoxEnable("RWarn0")
            ClearSMtreeNode()
            SMchildData = ""
        End If
    End Sub

    ''' <summary>
    ''' Warn-step pattern for step 12.
    ''' </summary>
    Private Sub cbRWarn12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRWarn12.Click

        SMchildData = "Warn Step 12"
        If cbRWarn12.CheckState = CheckState.Checked Then
            FunctArrayIndex(CBSignalMaster, SMParent, SMchildData)
            If overLoadBTN = True Then
                cbRWarn12.CheckState = CheckState.Unchecked
                Exit Sub
            Else
                CheckBoxEnable("RWarn12")
                CheckBoxEnable("Signal Master Tab")
            End If
        ElseIf cbRWarn12.CheckState = CheckState.Unchecked Then
            CheckBoxEnable("RWarn0")
            ClearSMtreeNode()
            SMchildData = ""
        End If
    End Sub

    ''' <summary>
    ''' Warn-step pattern for step 13.
    ''' </summary>
    Private Sub cbRWarn13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRWarn13.Click

        SMchildData = "Warn Step 13"
        If cbRWarn13.CheckState = CheckState.Checked Then
            FunctArrayIndex(CBSignalMaster, SMParent, SMchildData)
            If overLoadBTN = True Then
                cbRWarn13.CheckState = CheckState.Unchecked
                Exit Sub
            Else
                CheckBoxEnable("RWarn13")
                CheckBoxEnable("Signal Master Tab")
            End If
        ElseIf cbRWarn13.CheckState = CheckState.Unchecked Then
            CheckBoxEnable("RWarn0")
            ClearSMtreeNode()
            SMchildData = ""
        End If
    End Sub

    ''' <summary>
    ''' Warn-step pattern for step 14, the last of the warn steps. Its uncheck path is the same
    ''' "RWarn0" and ClearSMtreeNode sequence.
    ''' </summary>
    Private Sub cbRWarn14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRWarn14.Click

        SMchildData = "Warn Step 14"
        If cbRWarn14.CheckState = CheckState.Checked Then
            FunctArrayIndex(CBSignalMaster, SMParent, SMchildData)
            If overLoadBTN = True Then
                cbRWarn14.CheckState = CheckState.Unchecked
                Exit Sub
            Else
                CheckBoxEnable("RWarn14")
                CheckBoxEnable("Signal Master Tab")
            End If
        ElseIf cbRWarn14.CheckState = CheckState.Unchecked Then
            CheckBoxEnable("RWarn0")
            ClearSMtreeNode()
            SMchildData = ""
        End If
    End Sub

    ''' <summary>
    ''' "Split Left" is added only when the signal master node has exactly one child. SMParent is
    ''' refreshed from that child's text first, so later warn-step adds use the same parent.
    ''' </summary>
    Private Sub cbSplitLeft_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSplitLeft.Click

        SMchildData = "Split Left"
        If cbSplitLeft.CheckState = CheckState.Checked Then
            ' Example: with one child node, smIndex = 1 and the split is added under it. With two
            ' children, smIndex = 2, so nothing is added, CheckBoxEnable is not called and the box
            ' stays Checked.
            smIndex = BtnCfgView.Nodes(CBSignalMaster).Nodes.Count
            ' Nodes(0) is read before smIndex is tested, so the signal master node needs at least
            ' one child here; with none, the indexer raises ArgumentOutOfRangeException.
            SMParent = BtnCfgView.Nodes(CBSignalMaster).Nodes(0).Text
            If smIndex = 1 Then
                FunctArrayIndex(CBSignalMaster, SMParent, SMchildData)
                If overLoadBTN = True Then
                    ' A refused add unchecks the box. Otherwise control falls past the If to the
                    ' "splitLeft" key; no "Signal Master Tab" key is passed here.
                    cbSplitLeft.CheckState = CheckState.Unchecked
                    Exit Sub
                End If
                CheckBoxEnable("splitLeft")
            End If
        ElseIf cbSplitLeft.CheckState = CheckState.Unchecked Then
            ' The uncheck path is the same as the warn steps', so SMchildData still reads "Split
            ' Left" while ClearSMtreeNode runs.
            CheckBoxEnable("RWarn0")
            ClearSMtreeNode()
            SMchildData = ""
        End If
    End Sub

    ''' <summary>
    ''' Mirror of cbSplitLeft_Click for "Split Right", with the same one-child test and SMParent
    ''' refresh.
    ''' </summary>
    Private Sub cbSplitRight_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSplitRight.Click

        SMchildData = "Split Right"
        If cbSplitRight.CheckState = CheckState.Checked Then
            smIndex = BtnCfgView.Nodes(CBSignalMaster).Nodes.Count
            SMParent = BtnCfgView.Nodes(CBSignalMaster).Nodes(0).Text
            If smIndex = 1 Then
                FunctArrayIndex(CBSignalMaster, SMParent, SMchildData)
                If overLoadBTN = True Then
                    cbSplitRight.CheckState = CheckState.Unchecked
                    Exit Sub
                End If

                ' Only the "splitRight" key is passed on success.
                CheckBoxEnable("splitRight")
            End If
        ElseIf cbSplitRight.CheckState = CheckState.Unchecked Then
            CheckBoxEnable("RWarn0")
            ClearSMtreeNode()
            SMchildData = ""
        End If
    End Sub

    ''' <summary>
    ''' Adds a literal "Fast" child under SMParent, using the same one-child test and SMParent
    ''' refresh as the split handlers. SMchildData is neither set nor cleared here.
    ''' </summary>
    Private Sub cbRFast_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRFast.Click

        If cbRFast.CheckState = CheckState.Checked Then
            smIndex = BtnCfgView.Nodes(CBSignalMaster).Nodes.Count
            SMParent = BtnCfgView.Nodes(CBSignalMaster).Nodes(0).Text
            If smIndex = 1 Then 'signal master will only allow one fast or low power selection. it cannot be a combination of the two.
                FunctArrayIndex(CBSignalMaster, SMParent, "Fast")
                If overLoadBTN = True Then
                    cbRFast.CheckState = CheckState.Unchecked
                    Exit Sub
                End If
                ' On success only "Signal Master Tab" is passed, not a key of this box's own.
                CheckBoxEnable("Signal Master Tab")

                ' After a successful add, a checked split box on either side also disables both
                ' lightbar boxes. Or evaluates both CheckState tests, which only read state.
                If cbSplitRight.CheckState = CheckState.Checked Or cbSplitLeft.CheckState = CheckState.Checked Then
                    cbRSMLightbar.Enabled = False
                    cbFSMLightbar.Enabled = False
                End If
            End If
        ElseIf cbRFast.CheckState = CheckState.Unchecked Then
            ' Removal goes through SearchTree with the literal "Fast" rather than through
            ' ClearSMtreeNode. The box is left in its Unchecked state.
            CheckBoxEnable("RWarn0")
            SearchSet = True
            findString = "Fast"
            SearchTree()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as cbRFast_Click with the literal "Low Power" as the child label.
    ''' </summary>
    Private Sub cbRLowPower_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRLowPower.Click

        If cbRLowPower.CheckState = CheckState.Checked Then

            smIndex = BtnCfgView.Nodes(CBSignalMaster).Nodes.Count
            SMParent = BtnCfgView.Nodes(CBSignalMaster).Nodes(0).Text
            If smIndex = 1 Then 'signal master will only allow one fast or low power selection. it cannot be a combination of the two.
                FunctArrayIndex(CBSignalMaster, SMParent, "Low Power")
                If overLoadBTN = True Then
                    cbRLowPower.CheckState = CheckState.Unchecked
                    Exit Sub
                End If
                CheckBoxEnable("Signal Master Tab")

                ' As with Fast, a checked split box disables both lightbar boxes after the add.
                If cbSplitRight.CheckState = CheckState.Checked Or cbSplitLeft.CheckState = CheckState.Checked Then
                    cbRSMLightbar.Enabled = False
                    cbFSMLightbar.Enabled = False
                End If

            End If
        ElseIf cbRLowPower.CheckState = CheckState.Unchecked Then
            ' Removal searches the tree for "Low Power" through the shared SearchSet and
            ' findString fields, after the "RWarn0" key has been passed.
            CheckBoxEnable("RWarn0")
            SearchSet = True
            findString = "Low Power"
            SearchTree()
        End If
    End Sub

End Class
