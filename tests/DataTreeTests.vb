Imports project1

' A button's functions from the tree into allData and back: FunctionLookUp (DataControl.FunctCodes.vb), called by
' SearchTree when saveData commits a button, and DataTree.LoadTree (DataTree.LoadTree.vb), called by the next pick.
' Controls are clicked as a mouse click raises their events; the form is the program's default instance.
Public Class DataTreeTests
    Implements IDisposable

    Private ReadOnly d As New Dialogs()

    Public Sub New()
        F.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        F.Close()
        project1.My.MyProject.Forms.Main = Nothing
        d.Dispose()
    End Sub

    Private Shared ReadOnly Property F As Main
        Get
            Return project1.My.MyProject.Forms.Main
        End Get
    End Property

    Private Shared Sub Click(ctl As Control)
        If TypeOf ctl Is ButtonBase Then ClickOn(ctl)
        Raise(ctl, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
    End Sub

    Private Shared Sub ClickItem(list As CheckedListBox, item As Integer)
        list.SelectedIndex = item
        Click(list)
    End Sub

    ' Every node as "root/child" and "root/child/grandchild", in tree order.
    Private Shared Function Texts() As List(Of String)
        Dim all As New List(Of String)
        For Each root As TreeNode In F.BtnCfgView.Nodes
            For Each child As TreeNode In root.Nodes
                all.Add(root.Index & "/" & child.Text)
                For Each grandchild As TreeNode In child.Nodes
                    all.Add(root.Index & "/" & child.Text & "/" & grandchild.Text)
                Next
            Next
        Next
        Return all
    End Function

    Private Shared Function Record(button As Integer, slot As Integer) As Integer()
        With allData(button).funcData(slot)
            Return {.functMID, .functPID, .functData}
        End With
    End Function

    <Fact>
    Public Sub AButtonsFunctionsComeBackWhenItIsPickedAgain()
        Click(F.btnRelay1)
        Click(F.rbTimer)
        F.cmbTimer.SelectedIndex = 2
        Click(F.cbTD)
        Click(F.cbWail)
        ClickItem(F.cbLBHLRelay, 2)
        Click(F.rb90FPM)
        Click(F.rbPhaseA)
        Click(F.rbActiveHi)
        Click(F.rbInverse)
        Click(F.cbRSMLightbar)
        Click(F.cbRWarn3)
        Dim before As List(Of String) = Texts()

        Click(F.btnRelay2)
        Assert.Empty(Texts())
        ' In the roots' order: Takedowns, warn step 3 of the rear lightbar, Wail, then the relay that
        ' RelayPid fills: 90 FPM 32 + Phase A 4 + Active High 2 + Inverse Off 8, the on record one more.
        ' The mode and the timer go to the header.
        Assert.Equal({114, &H42, 1}, Record(4, 0))
        Assert.Equal({116, 80, 6}, Record(4, 1))
        Assert.Equal({115, 112, &H40}, Record(4, 2))
        Assert.Equal({124, 114, 47}, Record(4, 3))
        Assert.Equal({124, 114, 46}, Record(4, 13))
        Assert.Equal(16, CInt(allData(4).CTRLBtn))
        Assert.Equal(2, allData(4).TMRBtn And 7)
        ' CHKSum makes the checksums of slots 0 to 19 total 0 mod 256.
        Assert.Equal(0, (allData(4).CHKSum + allData(4).funcData.Take(20).Sum(Function(f) f.functckSum)) Mod 256)

        Click(F.btnRelay1)
        Assert.Equal(before, Texts())
        Assert.True(F.rbTimer.Checked And F.cbTD.Checked And F.cbWail.Checked And F.cbRSMLightbar.Checked And F.cbRWarn3.Checked)
        Assert.True(F.cbLBHLRelay.GetItemChecked(2) And F.rb90FPM.Checked And F.rbPhaseA.Checked And F.rbActiveHi.Checked And F.rbInverse.Checked)
        Assert.Equal(2, F.cmbTimer.SelectedIndex)
        Assert.Equal(1, F.RelayPos)

        ' A reloaded box is ticked as its handler leaves it, so unticking removes the function.
        Click(F.cbWail)
        Assert.DoesNotContain("4/Wail", Texts())
    End Sub

    <Fact>
    Public Sub SaveThenOpenGivesTheSameTree()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "DataTreeTests.ssc")
        Click(F.btnRelay3)
        Click(F.cbExtActivateFlash)
        Click(F.rbExtQuadFlash)
        Click(F.cbExtAltFlashing)
        Click(F.cbFILS)
        Click(F.cbILSFDimming)
        Click(F.cbspecRSM)
        Click(F.cbSpecRSMWorkLight)
        F.cmbPatternIN.SelectedIndex = 5
        Dim before As List(Of String) = Texts()
        F.fileName = file
        F.SaveToolStripMenuItem.PerformClick()

        ' A new start loads the default file; the chosen file is then opened as the Open handler does.
        F.Close()
        project1.My.MyProject.Forms.Main = Nothing
        F.Show()
        Assert.Equal(255, CInt(allData(6).funcData(0).functMID))
        F.fileName = file
        F.openFlag = True
        F.saveData()
        XMLControl.XMLRead()
        DataTree.LoadSirenState()
        IO.File.Delete(file)

        Click(F.btnRelay3)
        Assert.Equal(before, Texts())
        Assert.True(F.cbExtAltFlashing.Checked And F.rbExtQuadFlash.Checked And F.cbILSFDimming.Checked And F.cbSpecRSMWorkLight.Checked)
        Assert.Equal(5, F.cmbPatternIN.SelectedIndex)
    End Sub

    ' Slide switch 3 (dataOffPos 0) keeps its off records in record 27. The horn ring picked after it
    ' keeps its own off records in slots 10-19 and its Unitrol timer in Reserve1.
    <Fact>
    Public Sub SlideSwitch3sOffRecordsGoToRecord27()
        Click(F.btnSlideSW3)
        Click(F.cbTD)
        Click(F.btnSW2)
        Click(F.btnHornRing)
        Assert.Equal({113, &H10, 2}, Record(3, 0))
        Assert.Equal({113, &H10, 0}, Record(27, 0))
        Assert.Equal({114, &H42, 1}, Record(3, 1))
        Assert.Equal({114, &H42, 0}, Record(27, 1))
        Assert.Equal(255, CInt(allData(3).funcData(10).functMID))

        Click(F.cb_Manual)
        Click(F.cbUnitrolSweep)
        F.cmbUnitrolTimer.SelectedIndex = 2
        Dim before As List(Of String) = Texts()
        Click(F.btnSlideSW3)
        Assert.Equal({"1/Active Slide Switch 2", "2/Takedowns"}, Texts())
        Assert.Equal(Color.Lime, F.btnSW2.BackColor)
        Click(F.btnHornRing)
        Assert.Equal(before, Texts())
        Assert.Equal({115, 123, 1}, Record(25, 0))
        Assert.Equal(&H22, CInt(allData(25).Reserve1))
    End Sub

    ' SSP2000 relays: the Hi/Lo relay takes rate, level and off state; the active-high-only ones
    ' (RelayPid's shortened records) rate and phase, on the SSP2000 radios.
    <Fact>
    Public Sub SSP2000RelaysComeBackOnTheirOwnRadios()
        F.ControlHeadVer("SSP2000")
        F.controlHeadType = "SSP2000"
        Click(F.btnRelay14)
        ClickItem(F.cbSSP2000LBHLRelay, 0)
        Click(F.rbSSP2000SteadyOn)
        ' The buttons stay locked while the relay lacks its active level.
        Click(F.rbSSP2KOpenOff)
        Assert.False(F.plMain.Enabled)
        Click(F.rbSSP2000ActiveLo)
        Click(F.rbSSP2KOpenOff)
        ClickItem(F.cbSSP2000LBHRelay, 3)
        Click(F.rbSSP2000_200FPM)
        Click(F.rbSSP2000PhaseB)
        Dim before As List(Of String) = Texts()
        Click(F.btnRelay15)
        Assert.Equal({128, 121, 1}, Record(19, 0))
        Assert.Equal({128, 115, 67}, Record(19, 1))
        Click(F.btnRelay14)
        Assert.Equal(before, Texts())
        Assert.True(F.cbSSP2000LBHLRelay.GetItemChecked(0) And F.cbSSP2000LBHRelay.GetItemChecked(3) And F.rbSSP2000_200FPM.Checked And F.rbSSP2000PhaseB.Checked)
    End Sub

    ' The warning button's steps sit at the step positions 0, 4, 8 and 12, their off records next to them;
    ' a step changed leaves the other steps.
    <Fact>
    Public Sub TheWarningStepsComeBackInTheirOwnLists()
        Click(F.btnWarn)
        F.cbSigStep1.SelectedIndex = 2
        F.cbSigStep4.SelectedIndex = 9
        F.cbSigStep1.SelectedIndex = 4
        Click(F.btnRelay1)
        Assert.Equal({116, 80, 7}, Record(18, 0))
        Assert.Equal({116, 80, 0}, Record(18, 1))
        Assert.Equal({116, 80, 12}, Record(18, 12))
        Click(F.btnWarn)
        Assert.Equal({"3/Warn Step 4", "3/Warn Step 9"}, Texts())
        Assert.Equal({4, 0, 0, 9}, {F.cbSigStep1.SelectedIndex, F.cbSigStep2.SelectedIndex, F.cbSigStep3.SelectedIndex, F.cbSigStep4.SelectedIndex})
    End Sub

    ' Slide switch 3's tones in slots 10-19 count as used; its off records in record 27 (tone off is
    ' the standby code) do not.
    <Fact>
    Public Sub SlideSwitch3sTonesCountAndItsOffRecordsDoNot()
        allData(3).funcData(12).functMID = 115
        allData(3).funcData(12).functPID = 112
        allData(3).funcData(12).functData = &H40
        allData(27).funcData(12) = allData(3).funcData(12)
        allData(27).funcData(12).functData = 1
        DataTree.LoadSirenState()
        Assert.True(F.exclusiveWail)
        Assert.False(F.exclusiveStandBy)
    End Sub

    ' Save right after Cancel Changes writes the button's last committed functions.
    <Fact>
    Public Sub SaveAfterCancelChangesKeepsTheButton()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "cancel-changes.ssc")
        Click(F.btnRelay1)
        Click(F.cbWail)
        Click(F.btnRelay2)
        Click(F.btnRelay1)
        Click(F.btnEsc)
        F.fileName = file
        F.SaveToolStripMenuItem.PerformClick()
        Assert.Equal({115, 112, &H40}, Record(4, 0))
        Assert.Contains("<BtnFuncMID>115</BtnFuncMID><BtnFuncPID>112</BtnFuncPID><BtnFuncDATA>64</BtnFuncDATA>", Text.RegularExpressions.Regex.Replace(IO.File.ReadAllText(file), "\s", ""))
        IO.File.Delete(file)
    End Sub

    ' Unticking Latitude clears buttons 17 and 18 but leaves the shown button the one edited.
    <Fact>
    Public Sub LatitudeLeavesTheSignalMasterButtonShown()
        Click(F.btnSignalMaster)
        Click(F.cbLatitude)
        Click(F.cbLatitude)
        Assert.Equal(17, ArrayPosition)
    End Sub

    ' A front SIFZ level and a front ILS option go under the front section even after a rear section's option.
    <Fact>
    Public Sub AFrontILSOptionGoesUnderTheFrontSection()
        Click(F.btnRelay5)
        Click(F.cbSIFZ)
        Click(F.cbRLowerILS)
        Click(F.cbILSFCruise)
        Click(F.cbILSRLDimming)
        F.cmbSIFZCruiseLight.SelectedIndex = 2
        Click(F.cbILSRLCutOff)
        Click(F.cbILSFDimming)
        Assert.Equal({"7/Front SIFZ", "7/Front SIFZ/Cruise Light 2", "7/Front SIFZ/ILS Front Dimming",
                      "7/Rear Lower ILS", "7/Rear Lower ILS/ILS RearL Dimming", "7/Rear Lower ILS/ILS RearL Light Cutoff"}, Texts())
    End Sub

    ' Unticking the rear CN SignalMaster clears the rear options only; the front's stay ticked.
    <Fact>
    Public Sub UntickingTheRearSignalMasterKeepsTheFrontsOptions()
        Click(F.btnRelay1)
        Click(F.cbspecFSM)
        Click(F.cbSpecFSMFlashTD)
        Click(F.cbspecRSM)
        Click(F.cbspecRSM)
        Assert.True(F.cbSpecFSMFlashTD.Checked)
        Assert.Equal({"8/CN SignalMaster Front", "8/CN SignalMaster Front/CN SignalMaster Flashing Takedown"}, Texts())
    End Sub

    ' A relay answered No to "edit?" loses its node but keeps its tick; answered Yes next, with another relay
    ' set, it is assigned again.
    <Fact>
    Public Sub ARelayRemovedThenEditedIsAssignedAgain()
        Click(F.btnRelay1)
        For Each item As Integer In {2, 4}
            ClickItem(F.cbLBHLRelay, item)
            Click(F.rbSteadyOn)
            Click(F.rbActiveHi)
            Click(F.rbOpenOff)
        Next
        Click(F.btnRelay2)
        Click(F.btnRelay1)
        d.Dispose()
        Using New Dialogs(DialogResult.No)
            ClickItem(F.cbLBHLRelay, 2)
        End Using
        Using New Dialogs(DialogResult.Yes)
            ClickItem(F.cbLBHLRelay, 2)
        End Using
        Assert.Equal({"5/Relay 5 Active H/L", "5/Relay 5 Active H/L/Steady On", "5/Relay 5 Active H/L/Active High",
                      "5/Relay 5 Active H/L/Open Off", "5/Relay 3 Active H/L"}, Texts())
        Assert.Equal(2, F.RelayPos)
    End Sub

    ' Each signal master source ticked after a warn step gets the step, the sixth one too.
    <Fact>
    Public Sub EverySignalMasterSourceGetsTheWarnStep()
        Click(F.btnRelay1)
        Click(F.cbRSMLightbar)
        Click(F.cbRWarn3)
        For Each box As CheckBox In {F.cbFSMLightbar, F.cbSpectraLUXSMF, F.cbSpectraLUXSMR, F.cbRSMILSUpper, F.cbRSMILSLower}
            Click(box)
        Next
        Dim expected As New List(Of String)
        For Each source As String In {"Rear Lightbar", "Front Lightbar", "Front CN SignalMaster", "Rear CN SignalMaster", "Rear Upper ILS", "Rear Lower ILS"}
            expected.AddRange({"3/SM " & source, "3/SM " & source & "/Warn Step 3"})
        Next
        Assert.Equal(expected, Texts())
    End Sub

    ' Park Detect shows the pattern combos after a slide switch and the intersection combos after a
    ' relay; each combo replaces only its own entry, also after the button is picked again.
    <Fact>
    Public Sub APatternAndAnIntersectionEachReplaceTheirOwnEntry()
        Click(F.btnSlideSW1)
        Click(F.btnParkDetect)
        Click(F.cbFILS)
        Click(F.cbRLowerILS)
        Click(F.cbspecFSM)
        F.cmbILSFPattern.SelectedIndex = 3
        F.cmbILSRLPattern.SelectedIndex = 3
        F.cmbSpecFSMPattern.SelectedIndex = 3
        For Each index As Integer In {5, 6}
            Click(F.btnRelay1)
            Click(F.btnParkDetect)
            F.cmbILSFIntersection.SelectedIndex = index
            F.cmbILSRLIntersection.SelectedIndex = index
            F.cmbSpecFSMIntersection.SelectedIndex = index
        Next
        Assert.Equal({"7/Front ILS", "7/Front ILS/ILS Front Pattern 3", "7/Front ILS/ILS Front Intersection 6",
                      "7/Rear Lower ILS", "7/Rear Lower ILS/ILS Rear Lower Pattern 3", "7/Rear Lower ILS/ILS Rear Lower Intersection 6",
                      "8/CN SignalMaster Front", "8/CN SignalMaster Front/CN SM Front Pattern 3", "8/CN SignalMaster Front/CN SM Front Intersection 6"}, Texts())
    End Sub

    ' Choosing no cruise light after another option unticks the box; ticking it again keeps it ticked.
    <Fact>
    Public Sub NoCruiseLightUnticksTheCruiseBox()
        Click(F.btnRelay2)
        Click(F.cbSIFZ)
        Click(F.cbILSFCruise)
        F.cmbSIFZCruiseLight.SelectedIndex = 2
        Click(F.cbILSFDimming)
        F.cmbSIFZCruiseLight.SelectedIndex = 0
        Assert.False(F.cbILSFCruise.Checked)
        Assert.Equal({"7/Front SIFZ", "7/Front SIFZ/ILS Front Dimming"}, Texts())

        F.cmbSIFZCruiseLight.SelectedIndex = 1
        Click(F.cbILSFCruise)
        Click(F.cbILSFCruise)
        Assert.True(F.cbILSFCruise.Checked)
    End Sub
End Class
