' Handlers on the main form cover five areas: resizing and dragging the borderless window, the
' View menu's test, update and download actions, the light bar type and pattern lists, and the
' relay radio buttons that write each choice into the button configuration tree. The group box
' title "Button Configuration" acts as a mode marker. The download handler sets it, and
' CommitButtonTree and the update handler read it to decide whether the tree holds a button to
' save. The relay handlers share RelayPos, CBRelay, relayState and several completion flags, and
' each one ends by calling CheckRelayComplete. The test and update actions commit the tree and
' recompute the checksum before any TCP send.
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Management

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    '=========================================================================================================
    Private Sub Small800X600ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Small800X600ToolStripMenuItem.Click
        ' The form and its main controls are hidden while the size changes, and shown again only
        ' after oResize.Refresh, so the relayout happens off screen. Unlike the large size, this
        ' one leaves cmdClose and cmdMinimize where oResize puts them.
        Me.Hide()
        tabCtrlPanel.Visible = False
        gbButtonPanel.Visible = False
        pnlHelp.Visible = False
        ProgressBar1.Visible = False
        cmdClose.Visible = False
        cmdMinimize.Visible = False
        txtConnection.Visible = False
        btnEsc.Visible = False
        ' screenWidth is kept equal to the new form width, and both are set before oResize.Refresh
        ' is called.
        Me.Size = New Size(800, 600)
        screenWidth = 800
        oResize.Refresh()
        tabCtrlPanel.Visible = True
        gbButtonPanel.Visible = True
        pnlHelp.Visible = True
        ProgressBar1.Visible = True
        cmdClose.Visible = True
        cmdMinimize.Visible = True
        txtConnection.Visible = True
        btnEsc.Visible = True
        Me.Show()
    End Sub
    '=========================================================================================================
    Private Sub Large1024X768ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Large1024X768ToolStripMenuItem.Click
        ' Works like the small size, but MenuStrip1 is also hidden during the relayout.
        Me.Hide()
        tabCtrlPanel.Visible = False
        gbButtonPanel.Visible = False
        pnlHelp.Visible = False
        ProgressBar1.Visible = False
        MenuStrip1.Visible = False
        txtConnection.Visible = False
        btnEsc.Visible = False
        Me.Size = New Size(1024, 768)
        screenWidth = 1024
        oResize.Refresh()
        ' Close and minimize get fixed spots for the 1024 width. Minimize spans 974 to 994, a 6
        ' pixel gap follows, and close spans 1000 to 1020, which leaves 4 pixels to the right
        ' edge.
        cmdClose.Location = New Point(1000, 4)
        cmdClose.Size = New Size(20, 18)
        cmdMinimize.Location = New Point(974, 4)
        cmdMinimize.Size = New Size(20, 18)
        tabCtrlPanel.Visible = True
        gbButtonPanel.Visible = True
        pnlHelp.Visible = True
        ProgressBar1.Visible = True
        MenuStrip1.Visible = True
        txtConnection.Visible = True
        btnEsc.Visible = True
        Me.Show()
    End Sub
    '=========================================================================================================
    'Mover for borderless screen
    Private Sub plMain_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles plMain.MouseDown
        ' The grab point is stored in plMain's own coordinates, and it stays valid because the
        ' panel moves with the form. Every press also moves focus to btnRelay1.
        m_Location = e.Location
        btnRelay1.Focus()
    End Sub
    Private Sub plMain_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles plMain.MouseMove
        ' Only a left-button drag moves the window. Plain mouse movement is ignored.
        If Not e.Button = MouseButtons.Left Then Exit Sub
        ' The form moves by the pointer's offset from the grab point. For example, a grab at
        ' (10,10) and a move event at (15,12) give a delta of (5,2), so the form shifts 5 right
        ' and 2 down and the grab point ends up under the cursor again.
        delta.Width = e.X - m_Location.X
        delta.Height = e.Y - m_Location.Y
        Location = Point.Add(Location, delta)
    End Sub
    Public Sub SetBtnTest()
        ' Sets testBtnSwitch entries 1 through ArraySize to 1. Index 0 is never touched because
        ' the loop starts at 1.
        Dim i As Integer
        For i = 1 To ArraySize
            testBtnSwitch(i) = 1
        Next
    End Sub
    ''' <summary>
    ''' Writes the shown button's tree into its record and totals the checksum. While the title is
    ''' "Button Configuration", the one that Cancel Changes, End Testing, Open and the download set,
    ''' the tree holds no button and the records stay as they are.
    ''' </summary>
    Public Sub CommitButtonTree()
        If gbButtonConfig.Text <> "Button Configuration" Then
            ' Function data is cleared only when saveFlag is set, and this happens before
            ' SearchTree rebuilds the records. TotalCalcCkSum runs last so the checksum covers the
            ' rewritten records.
            If saveFlag = True Then ClearFunctData()
            SearchSet = False
            SearchTree()
            TotalCalcCkSum()
        End If
    End Sub
    '===================================================
    'The following are for the "View" Menu Pulldown Functs
    Public Sub TestControlHeadConfigurationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestControlHeadConfigurationToolStripMenuItem.Click, TestConfigToolStripMenuItem.Click
        '========================================================
        'This is to start a TCP/IP Connection to Get the Cntrl Head Config
        Dim sendByte As Byte
        Dim msgByte As Byte
        Dim testFlag As Object
        testFlag = True
        sendByte = 3
        msgByte = 0
        ' Every test switch is set, and the tree is committed before the send so the controller
        ' gets the current records. The UI is then locked into test mode: the light bar tab and
        ' button control are disabled, Esc is hidden, and End Testing is shown.
        SetBtnTest()
        CommitButtonTree()
        TCPFunction("Send_TCP")
        tabCtrlPanel.Enabled = True
        btnEsc.Visible = False
        TabLightBar.Enabled = False
        gbButtonControl.Enabled = False
        btnEndTesting.Visible = True
    End Sub
    Private Sub UpdateControlToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UpdateControlToolStripMenuItem.Click, ToolStripMenuItem11.Click
        ' FunctPosition is reset to 0 before the commit.
        FunctPosition = 0
        CommitButtonTree()
        ' The title is checked after CommitButtonTree, which does nothing while this title is
        ' showing. In that case openFlag is set instead.
        If gbButtonConfig.Text = "Button Configuration" Then
            openFlag = True
        End If
        ' The menu stays disabled for the transfer, and this handler does not re-enable it.
        MenuStrip1.Enabled = False
        TCPFunction("Send_TCP")
        '========================================================
        ProgressTimer = 25
        While ProgressTimer > 0
            Application.DoEvents()
        End While
        TCPFunction("Send_FileName")
    End Sub
    Private Sub DownloadConfigurationToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DownloadConfigurationToolStripMenuItem.Click, ToolStripMenuItem12.Click
        ' The tree is cleared and the title is set to the marker that makes CommitButtonTree skip
        ' saving. The input groups are enabled, while the relay sub-groups (function, active
        ' high/low, phase, off state) of both relay panels and the external relay function group
        ' start disabled.
        ClearTree()
        escFlag = True
        gbButtonControl.Visible = True
        plMain.Enabled = True
        plVRButton.Enabled = True
        gbButtonConfig.Text = "Button Configuration"
        gbSiren.Enabled = True
        gbAuxLBFunct.Enabled = True
        cmbPatternLB.Enabled = True
        GBSignalMaster.Enabled = True
        gbRSigDim.Enabled = True
        cbRFast.Enabled = True
        gbRelayFunct.Enabled = False
        gbActiveHiLo.Enabled = False
        gbPhaseAB.Enabled = False
        gbOffState.Enabled = False
        gpRelay.Enabled = True
        gbSSP2000RelayFunct.Enabled = False
        gbSSP2000ActiveHiLo.Enabled = False
        gbSSP2000PhaseAB.Enabled = False
        gbSSP2000OffState.Enabled = False
        gp2Relay.Enabled = True
        CheckBoxEnable("FWarn0")
        CheckBoxEnable("RWarn0")
        CheckBoxEnable("Siren")
        gbSweepControl.Visible = False
        cbManualSweep.Enabled = True
        cbAutoSweep.Enabled = True
        cbPowerUp.Enabled = True
        gbSirenControl.Visible = False
        gbHornControl.Visible = False
        lblSirenMsg.Visible = False
        gbSirenInputControl.Visible = False
        gbSiren.Visible = True
        TabLightBar.SelectTab(0)
        cbExtActivateFlash.Enabled = True
        cbExtRelay1.Enabled = True
        cbExtRelay2.Enabled = True
        cbExtRelay3.Enabled = True
        cbExtRelay4.Enabled = True
        gbExtRelayFunct.Enabled = False
        cbExtAltFlashing.Enabled = False
        ' The menu is disabled before the two receive steps. ArrayPosition is set to 1 only after
        ' both TCP calls return.
        MenuStrip1.Enabled = False
        TCPFunction("Receive_TCP")
        TCPFunction("Receive_Filname")
        ArrayPosition = 1
    End Sub
    Public Sub Pattern_Inter(ByVal switch As String)
        ' "Slide" shows the pattern selectors and hides the intersection ones, and "Button" does
        ' the reverse. Any other value changes nothing. "Slide" does not show
        ' cmbILSFIntersection's counterpart label because none is referenced.
        Select Case switch
            Case "Slide"
                cmbPatternLB.Visible = True
                gbILSFront.Text = "   ILS Front Pattern"
                cmbILSFPattern.Visible = True
                lblILSRLPattern.Visible = True
                cmbILSRLPattern.Visible = True
                lblILSRUPattern.Visible = True
                cmbILSRUPattern.Visible = True
                lblSpecFSMPattern.Visible = True
                cmbSpecFSMPattern.Visible = True
                lblSpecRSMPattern.Visible = True
                cmbSpecRSMPattern.Visible = True
                cmbPatternIN.Visible = False
                gbAuxLBFunct.Text = "Select LightBar Pattern"
                cmbILSFIntersection.Visible = False
                lblILSRLIntersection.Visible = False
                cmbILSRLIntersection.Visible = False
                lblILSRUIntersection.Visible = False
                cmbILSRUIntersection.Visible = False
                lblSpecFSMIntersection.Visible = False
                cmbSpecFSMIntersection.Visible = False
                lblSpecRSMIntersection.Visible = False
                cmbSpecRSMIntersection.Visible = False
            Case "Button"
                cmbPatternLB.Visible = False
                cmbILSFPattern.Visible = False
                lblILSRLPattern.Visible = False
                cmbILSRLPattern.Visible = False
                lblILSRUPattern.Visible = False
                cmbILSRUPattern.Visible = False
                lblSpecFSMPattern.Visible = False
                cmbSpecFSMPattern.Visible = False
                lblSpecRSMPattern.Visible = False
                cmbSpecRSMPattern.Visible = False
                cmbPatternIN.Visible = True
                gbAuxLBFunct.Text = "Select Intersection Pattern"
                gbILSFront.Text = "ILS Front Intersection"
                cmbILSFIntersection.Visible = True
                lblILSRLIntersection.Visible = True
                cmbILSRLIntersection.Visible = True
                lblILSRUIntersection.Visible = True
                cmbILSRUIntersection.Visible = True
                lblSpecFSMIntersection.Visible = True
                cmbSpecFSMIntersection.Visible = True
                lblSpecRSMIntersection.Visible = True
                cmbSpecRSMIntersection.Visible = True
        End Select
    End Sub
    Private Sub TabLightBar_EnabledChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TabLightBar.EnabledChanged
        ' configChange is only ever set here, on enabling. Disabling the tab does not clear it.
        If TabLightBar.Enabled = True Then
            configChange = True
        End If
    End Sub
    Private Sub connectionTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles connectionTimer.Tick
        ' With the reset value of 2, DoEvents runs on every second tick.
        connectTimer -= 1
        If connectTimer = 0 Then
            Application.DoEvents()
            connectTimer = 2
        End If
    End Sub
    Private Sub rbSSP2000SteadyOn_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles rbSSP2000SteadyOn.MouseClick
        ' MouseClick also fires for a button that is already checked, so the handler does work
        ' only while the button is checked.
        If Not rbSSP2000SteadyOn.Checked Then
            Exit Sub
        End If
        relayFlag = True
        ' RelayHiLowEnable locks out the active high/low and off-state groups. When it is False,
        ' both groups are opened for input.
        If RelayHiLowEnable = True Then
            gbSSP2000ActiveHiLo.Enabled = False
            gbSSP2000OffState.Enabled = False
        End If
        If RelayHiLowEnable = False Then
            gbSSP2000ActiveHiLo.Enabled = True 'Enable this stuff
            gbSSP2000OffState.Enabled = True
        End If
        ' Steady On has no phase, so the phase group is disabled and both phase buttons are
        ' cleared. phaseFlag is set False further down.
        gbSSP2000PhaseAB.Enabled = False
        rbSSP2000PhaseA.Checked = False
        rbSSP2000PhaseB.Checked = False
        Dim strgString As String
        strgString = "Steady On"
        ' With no relay selected (RelayPos below 1), the handler stops here. The flags and group
        ' states set above stay changed, but nothing is written to the tree.
        If RelayPos < 1 Then
            Exit Sub
        End If
        ' RelayNodeTree takes the choice in one of four slots: mode first, phase second, active
        ' level third, off state fourth. Steady On then passes a single space in the phase slot.
        RelayNodeTree(strgString, "", "", "")
        RelayNodeTree("", " ", "", "")
        If rbSSP2000SteadyOn.Checked = True Then
            ' The text is added under child RelayPos - 1 of the relay node at index CBRelay. For
            ' example, RelayPos 1 adds it under the first relay child.
            BtnCfgView.Nodes.Item(CBRelay).Nodes.Item(RelayPos - 1).Nodes.Add(strgString)
            BtnCfgView.ExpandAll()
            rbSSP2000SteadyOn.Checked = True
            phaseFlag = False
            relayState = "Steady On"
            ' CheckRelayComplete runs after every choice that reaches the tree.
            CheckRelayComplete()
        End If
    End Sub
    Private Sub rbSSP2000_75FPM_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles rbSSP2000_75FPM.MouseClick
        If Not rbSSP2000_75FPM.Checked Then
            Exit Sub
        End If
        relayFlag = True
        If RelayHiLowEnable = True Then
            gbSSP2000ActiveHiLo.Enabled = False
            gbSSP2000OffState.Enabled = False
        End If
        If RelayHiLowEnable = False Then
            gbSSP2000ActiveHiLo.Enabled = True 'Enable this stuff
            gbSSP2000OffState.Enabled = True
        End If
        ' Every flashing rate enables the phase group because a flashing relay still needs Phase A
        ' or B. Unlike Steady On, the current phase choice is left as it is.
        gbSSP2000PhaseAB.Enabled = True
        Dim strgString As String
        strgString = "Flashing (75 FPM)"
        If RelayPos < 1 Then
            Exit Sub
        End If
        RelayNodeTree(strgString, "", "", "")
        If rbSSP2000_75FPM.Checked = True Then
            BtnCfgView.Nodes.Item(CBRelay).Nodes.Item(RelayPos - 1).Nodes.Add(strgString)
            BtnCfgView.ExpandAll()
            rbSSP2000_75FPM.Checked = True
            ' relayState is "Flashing" for every rate, so the rate is kept only in the node text.
            relayState = "Flashing"
            CheckRelayComplete()
        End If
    End Sub
    Private Sub rbSSP2000_90FPM_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles rbSSP2000_90FPM.MouseClick
        ' Follows the 75 FPM handler step for step, with the 90 FPM text.
        If Not rbSSP2000_90FPM.Checked Then
            Exit Sub
        End If
        relayFlag = True
        If RelayHiLowEnable = True Then
            gbSSP2000ActiveHiLo.Enabled = False
            gbSSP2000OffState.Enabled = False
        End If
        If RelayHiLowEnable = False Then
            gbSSP2000ActiveHiLo.Enabled = True 'Enable this stuff
            gbSSP2000OffState.Enabled = True
        End If
        gbSSP2000PhaseAB.Enabled = True
        Dim strgString As String
        strgString = "Flashing (90 FPM)"
        If RelayPos < 1 Then
            Exit Sub
        End If
        RelayNodeTree(strgString, "", "", "")
        If rbSSP2000_90FPM.Checked = True Then
            BtnCfgView.Nodes.Item(CBRelay).Nodes.Item(RelayPos - 1).Nodes.Add(strgString)
            BtnCfgView.ExpandAll()
            rbSSP2000_90FPM.Checked = True
            relayState = "Flashing"
            CheckRelayComplete()
        End If
    End Sub
    Private Sub rbSSP2000_120FPM_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles rbSSP2000_120FPM.MouseClick
        ' Follows the 75 FPM handler step for step, with the 120 FPM text.
        If Not rbSSP2000_120FPM.Checked Then
            Exit Sub
        End If
        relayFlag = True
        If RelayHiLowEnable = True Then
            gbSSP2000ActiveHiLo.Enabled = False
            gbSSP2000OffState.Enabled = False
        End If
        If RelayHiLowEnable = False Then
            gbSSP2000ActiveHiLo.Enabled = True 'Enable this stuff
            gbSSP2000OffState.Enabled = True
        End If
        gbSSP2000PhaseAB.Enabled = True
        Dim strgString As String
        strgString = "Flashing (120 FPM)"
        If RelayPos < 1 Then
            Exit Sub
        End If
        RelayNodeTree(strgString, "", "", "")
        If rbSSP2000_120FPM.Checked = True Then
            BtnCfgView.Nodes.Item(CBRelay).Nodes.Item(RelayPos - 1).Nodes.Add(strgString)
            BtnCfgView.ExpandAll()
            rbSSP2000_120FPM.Checked = True
            relayState = "Flashing"
            CheckRelayComplete()
        End If
    End Sub
    Private Sub rbSSP2000_200FPM_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles rbSSP2000_200FPM.MouseClick
        ' Follows the 75 FPM handler step for step, with the 200 FPM text.
        If Not rbSSP2000_200FPM.Checked Then
            Exit Sub
        End If
        relayFlag = True
        If RelayHiLowEnable = True Then
            gbSSP2000ActiveHiLo.Enabled = False
            gbSSP2000OffState.Enabled = False
        End If
        If RelayHiLowEnable = False Then
            gbSSP2000ActiveHiLo.Enabled = True 'Enable this stuff
            gbSSP2000OffState.Enabled = True
        End If
        gbSSP2000PhaseAB.Enabled = True
        Dim strgString As String
        strgString = "Flashing (200 FPM)"
        If RelayPos < 1 Then
            Exit Sub
        End If
        RelayNodeTree(strgString, "", "", "")
        If rbSSP2000_200FPM.Checked = True Then
            BtnCfgView.Nodes.Item(CBRelay).Nodes.Item(RelayPos - 1).Nodes.Add(strgString)
            BtnCfgView.ExpandAll()
            rbSSP2000_200FPM.Checked = True
            relayState = "Flashing"
            CheckRelayComplete()
        End If
    End Sub
    Private Sub rbSSP2000_300FPM_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles rbSSP2000_300FPM.MouseClick
        ' Follows the 75 FPM handler step for step, with the 300 FPM text.
        If Not rbSSP2000_300FPM.Checked Then
            Exit Sub
        End If
        relayFlag = True
        If RelayHiLowEnable = True Then
            gbSSP2000ActiveHiLo.Enabled = False
            gbSSP2000OffState.Enabled = False
        End If
        If RelayHiLowEnable = False Then
            gbSSP2000ActiveHiLo.Enabled = True 'Enable this stuff
            gbSSP2000OffState.Enabled = True
        End If
        gbSSP2000PhaseAB.Enabled = True
        Dim strgString As String
        strgString = "Flashing (300 FPM)"
        If RelayPos < 1 Then
            Exit Sub
        End If
        RelayNodeTree(strgString, "", "", "")
        If rbSSP2000_300FPM.Checked = True Then
            BtnCfgView.Nodes.Item(CBRelay).Nodes.Item(RelayPos - 1).Nodes.Add(strgString)
            BtnCfgView.ExpandAll()
            rbSSP2000_300FPM.Checked = True
            relayState = "Flashing"
            CheckRelayComplete()
        End If
    End Sub
    Private Sub rbSSP2000ActiveHi_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles rbSSP2000ActiveHi.MouseClick
        If Not rbSSP2000ActiveHi.Checked Then
            Exit Sub
        End If
        ' activeFlag is set even when no relay is selected. The level goes into the third
        ' RelayNodeTree slot, and the active error marker is cleared once the node is added.
        activeFlag = True
        Dim strgString As String
        strgString = "Active High"
        If RelayPos < 1 Then
            Exit Sub
        End If
        RelayNodeTree("", "", strgString, "")
        If rbSSP2000ActiveHi.Checked Then
            BtnCfgView.Nodes.Item(CBRelay).Nodes.Item(RelayPos - 1).Nodes.Add(strgString)
            BtnCfgView.ExpandAll()
            rbSSP2000ActiveHi.Checked = True
            ActiveErrorProvider.Clear()
            CheckRelayComplete()
        End If
    End Sub
    Private Sub rbSSP2000ActiveLo_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles rbSSP2000ActiveLo.MouseClick
        If Not rbSSP2000ActiveLo.Checked Then
            Exit Sub
        End If
        ' Mirrors Active High, with "Active Low" in the third slot.
        activeFlag = True
        Dim strgString As String
        strgString = "Active Low"
        If RelayPos < 1 Then
            Exit Sub
        End If
        RelayNodeTree("", "", strgString, "")
        If rbSSP2000ActiveLo.Checked Then
            BtnCfgView.Nodes.Item(CBRelay).Nodes.Item(RelayPos - 1).Nodes.Add(strgString)
            BtnCfgView.ExpandAll()
            rbSSP2000ActiveLo.Checked = True
            ActiveErrorProvider.Clear()
            CheckRelayComplete()
        End If
    End Sub
    Private Sub rbSSP2000PhaseA_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles rbSSP2000PhaseA.MouseClick
        If Not rbSSP2000PhaseA.Checked Then
            Exit Sub
        End If
        ' phaseFlag is set before the RelayPos check. The phase goes into the second slot, and
        ' only the phase error marker is cleared.
        phaseFlag = True
        Dim strgString As String
        strgString = "Phase A"
        If RelayPos < 1 Then
            Exit Sub
        End If
        RelayNodeTree("", strgString, "", "")
        If rbSSP2000PhaseA.Checked Then
            BtnCfgView.Nodes.Item(CBRelay).Nodes.Item(RelayPos - 1).Nodes.Add(strgString)
            BtnCfgView.ExpandAll()
            rbSSP2000PhaseA.Checked = True
            PhaseErrorProvider.Clear()
            CheckRelayComplete()
        End If
    End Sub
    Private Sub rbSSP2000PhaseB_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles rbSSP2000PhaseB.MouseClick
        If Not rbSSP2000PhaseB.Checked Then
            Exit Sub
        End If
        ' Mirrors Phase A, with "Phase B" in the second slot.
        phaseFlag = True
        Dim strgString As String
        strgString = "Phase B"
        If RelayPos < 1 Then
            Exit Sub
        End If
        RelayNodeTree("", strgString, "", "")
        If rbSSP2000PhaseB.Checked Then
            BtnCfgView.Nodes.Item(CBRelay).Nodes.Item(RelayPos - 1).Nodes.Add(strgString)
            BtnCfgView.ExpandAll()
            rbSSP2000PhaseB.Checked = True
            PhaseErrorProvider.Clear()
            CheckRelayComplete()
        End If
    End Sub
    Private Sub rbSSP2000Inverse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSSP2000Inverse.Click
        ' This handler uses Click rather than MouseClick, so it also runs on keyboard activation.
        ' The text fills the fourth slot and the off-state error marker is cleared.
        If Not rbSSP2000Inverse.Checked Then
            Exit Sub
        End If
        offStateFlag = True
        Dim strgString As String
        strgString = "Inverse Off"
        If RelayPos < 1 Then
            Exit Sub
        End If
        RelayNodeTree("", "", "", strgString)
        If rbSSP2000Inverse.Checked Then
            BtnCfgView.Nodes.Item(CBRelay).Nodes.Item(RelayPos - 1).Nodes.Add(strgString)
            BtnCfgView.ExpandAll()
            rbSSP2000Inverse.Checked = True
            OffErrorProvider.Clear()
            CheckRelayComplete()
        End If
    End Sub
    Public Sub InitializeTabLightBar(ByVal barType As String, Optional ByVal menuType As String = "")
        ' Each named bar type selects a fixed index in cmbLBControl. "empty" selects index 0 and
        ' also sets LightBarType. "None" and unknown names leave the combo unchanged.
        Select Case barType
            Case "Arjent"
                cmbLBControl.SelectedIndex = 1
            Case "Legend"
                cmbLBControl.SelectedIndex = 2
            Case "Legend LPX"
                cmbLBControl.SelectedIndex = 3
            Case "Integrity"
                cmbLBControl.SelectedIndex = 4
            Case "Valor"
                cmbLBControl.SelectedIndex = 5
            Case "Vision"
                cmbLBControl.SelectedIndex = 6
            Case "Navigator"
                cmbLBControl.SelectedIndex = 7
            Case "empty"
                cmbLBControl.SelectedIndex = 0
                LightBarType = "empty"
            Case "None"
        End Select
        ' menuType checks the matching menu item. When barType is "None", the method calls itself
        ' with that name as the bar type and an empty menuType, so the combo index is set too. The
        ' inner call matches Case "" and goes no deeper. For example, ("None", a bar name) checks
        ' that bar's menu item and then selects its combo index.
        Select Case menuType
            Case "Arjent"
                ArjentToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
                If barType = "None" Then
                    InitializeTabLightBar(menuType)
                End If
            Case "Legend"
                LegendToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
                If barType = "None" Then
                    InitializeTabLightBar(menuType)
                End If
            Case "Legend LPX"
                legendLPXToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
                If barType = "None" Then
                    InitializeTabLightBar(menuType)
                End If
            Case "Integrity"
                IntegrityToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
                If barType = "None" Then
                    InitializeTabLightBar(menuType)
                End If
            Case "Valor"
                ValorToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
                If barType = "None" Then
                    InitializeTabLightBar(menuType)
                End If
            Case "Vision"
                VisionToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
                If barType = "None" Then
                    InitializeTabLightBar(menuType)
                End If
            Case "Navigator"
                NavigatorToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
                If barType = "None" Then
                    InitializeTabLightBar(menuType)
                End If
            Case ""
        End Select
    End Sub
    '===========================================================================================================
    'During Intersection Pattern Selection if Patterns 29-56 are selected and PCB Board does not contain the
    'proper BIOS it has to be replaced.  If the BIOS is not upgraded the system will not operate properly.
    'An Error MSG is needed to inform the LDC Operator the Supervisor must be notified.
    'DeletePatterns and AddPatterns were modified and this made the process of retrieving the binary data into
    'the tree easier for decompiling purposes.
    Private Sub AddPatterns()
        ' The two extra entries go at the end of each list. With the usual 29 intersection
        ' entries, these become entries 30 and 31 at indexes 29 and 30.
        cmbPatternIN.Items.Add("Intersection Pattern 29")
        cmbPatternIN.Items.Add("Intersection Pattern 30")
        cmbPatternLB.Items.Add("Lightbar Pattern 29")
        cmbPatternLB.Items.Add("Lightbar Pattern 30")
    End Sub
    Private Sub DeletePatterns()
        ' Items are removed by their text, so calling this when the entries are absent changes
        ' nothing.
        cmbPatternIN.Items.Remove("Intersection Pattern 29")
        cmbPatternIN.Items.Remove("Intersection Pattern 30")
        cmbPatternLB.Items.Remove("Lightbar Pattern 29")
        cmbPatternLB.Items.Remove("Lightbar Pattern 30")
    End Sub
    Private Sub FixPatternRange()
        Dim alertFlag As String
        Dim rc As MsgBoxResult
        Dim Message As String
        Dim ms As Object
        Dim myTitle As Object
        Dim cntIN As Integer
        Dim cntLB As Integer
        alertFlag = ""
        ms = MsgBoxStyle.RetryCancel
        myTitle = "Unavailable Features !!!"
        ' Both counts are taken before any deletion, and all later checks use these saved values.
        ' A list longer than 31 entries loses the extra two at once.
        cntIN = cmbPatternIN.Items.Count
        cntLB = cmbPatternLB.Items.Count
        If (cntIN > 31) Or (cntLB > 31) Then
            DeletePatterns()
        End If
        ' An index above 28 means one of the added entries is selected. If both lists qualify,
        ' both turn red, but alertFlag ends as "LightBar Pattern" because it is set last.
        If cmbPatternIN.SelectedIndex > 28 Then
            alertFlag = "Intersection Pattern"
            cmbPatternIN.ForeColor = Color.Red
        End If
        If cmbPatternLB.SelectedIndex > 28 Then
            alertFlag = "LightBar Pattern"
            cmbPatternLB.ForeColor = Color.Red
        End If
        ' The message is built on every call but shown only when an alert was raised.
        Message = String.Format("You have {0}: {1} selected not available in {2} ", alertFlag, position, LightBarType)
        If (alertFlag <> "") Then
            rc = MsgBox(Message, ms, myTitle)
        End If
        ' With no message shown, rc keeps its default value, which is neither Cancel nor Retry.
        ' Control then goes to the Else branch, skips the Retry block, and reaches the
        ' LightBarType checks.
        If rc = MsgBoxResult.Cancel Then
            DeletePatterns()
            cmbPatternLB.ForeColor = Color.Black
            cmbPatternIN.ForeColor = Color.Black
            ' On Cancel the extra entries are removed and only the combo named by alertFlag is
            ' reset to index 0.
            If alertFlag = "Intersection Pattern" Then
                cmbPatternIN.SelectedIndex = 0
            End If
            If alertFlag = "LightBar Pattern" Then
                cmbPatternLB.SelectedIndex = 0
            End If
        Else
            If rc = MsgBoxResult.Retry Then
                cmbPatternLB.ForeColor = Color.Black
                cmbPatternIN.ForeColor = Color.Black
                If alertFlag = "Intersection Pattern" Then
                    cmbPatternIN.SelectedIndex = 0
                End If
                If alertFlag = "LightBar Pattern" Then
                    cmbPatternLB.SelectedIndex = 0
                End If
                cmbLBControl.SelectedIndex = 6    'Default to Vision
            End If
            ' For "None", the entries are added back only when index 6 is selected and the saved
            ' count was 29. Otherwise they are removed. For "empty", they are added when the count
            ' was 29. For example, 29 entries and no alert end with 31. Any other bar type removes
            ' them.
            If LightBarType = "None" Then
                If cmbLBControl.SelectedIndex = 6 Then
                    If cntIN = 29 Then
                        AddPatterns()
                    End If
                Else
                    DeletePatterns()
                End If
            ElseIf LightBarType = "empty" Then
                If cntIN = 29 Then
                    AddPatterns()
                End If
            Else
                DeletePatterns()
            End If
        End If
    End Sub
    '===========================================================================================================
    Private Sub BootLoaderModeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
End Class
