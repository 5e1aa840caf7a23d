' Main-form event code that edits a relay and button configuration held in shared form fields and
' shown in the BtnCfgView tree. CheckRelayComplete reads relayState and the phaseFlag, activeFlag
' and offStateFlag fields to decide whether plMain and plVRButton may be used, and marks each
' group box still needing input with its error provider. Radio-button handlers such as
' rbSSP2KOpenOff_Click record a choice, add it to the tree and then call CheckRelayComplete. The
' load handlers optionally offer a save, point fileName at a .ssc file beside the executable, then
' call saveData, XMLControl.XMLRead and DataTree.LoadSirenState in that order and reset
' configChange. The type menu items act as a single-choice group that mirrors the choice into a
' text file and into cmbLBControl.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.IO.Ports
Imports System.ComponentModel
Imports System.Math
Imports System.Diagnostics
Imports System.Drawing.Printing
Imports System.Management
Imports System.Runtime.InteropServices
Imports System.Windows.Forms


Partial Public Class Main
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Gates the two panels on relay input. ctrlHDVerSSP3000Flag is tested before
    ''' ctrlHDVerSSP2000Flag, and LBHRelayFlag before LBHLRelayFlag, so only the first flag that is
    ''' set counts. The two head branches apply the same rules and differ only in which group boxes
    ''' get the errors. If no matching flag is set, or relayState is neither "Steady On" nor
    ''' "Flashing", the panels and providers are left as they were.
    ''' </summary>
    Private Sub CheckRelayComplete()
        Dim ctr As Integer
        Dim RTitle, FinalNText As String
        FinalNText = String.Empty
        RTitle = "Incomplete relay configuration :"
        ctr = 0

        If ctrlHDVerSSP3000Flag = True Then

            ' For this relay kind "Steady On" needs no further input, so all four providers are
            ' cleared and both panels enabled.
            If LBHRelayFlag Then 'BBH relay
            If relayState = "Steady On" Then
                ' relayState is reset here, so a second call with no new state set matches neither
                ' branch and leaves the panels unchanged.
                relayState = ""
                RelayErrorProvider.Clear()
                PhaseErrorProvider.Clear()
                ActiveErrorProvider.Clear()
                OffErrorProvider.Clear()
                plVRButton.Enabled = True
                plMain.Enabled = True
                Exit Sub
            ElseIf relayState = "Flashing" Then
                If phaseFlag Then
                    plMain.Enabled = True
                    plVRButton.Enabled = True
                Else
                    plMain.Enabled = False
                    plVRButton.Enabled = False
                    RelayErrorProvider.Clear()
                    PhaseErrorProvider.SetError(gbPhaseAB, "Input required")
                End If
            End If
        ElseIf LBHLRelayFlag Then 'BBHL relay

            ' For this relay kind "Steady On" needs the off state and the active level but no
            ' phase, so the phase error is cleared. The off and active errors are only ever set
            ' here, never cleared; callers clear them when that input arrives.
            If relayState = "Steady On" Then
                RelayErrorProvider.Clear()
                PhaseErrorProvider.Clear()
                If offStateFlag = True AndAlso activeFlag = True Then
                    plMain.Enabled = True
                    plVRButton.Enabled = True
                ElseIf activeFlag = False AndAlso offStateFlag = False Then
                    plMain.Enabled = False
                    plVRButton.Enabled = False
                    OffErrorProvider.SetError(gbOffState, "Input required")
                    ActiveErrorProvider.SetError(gbActiveHiLo, "Input required")
                ElseIf offStateFlag = False Then
                    plMain.Enabled = False
                    plVRButton.Enabled = False
                    OffErrorProvider.SetError(gbOffState, "Input required")
                ElseIf activeFlag = False Then
                    plMain.Enabled = False
                    plVRButton.Enabled = False
                    ActiveErrorProvider.SetError(gbActiveHiLo, "Input required")
                End If
            ElseIf relayState = "Flashing" Then
                RelayErrorProvider.Clear()
                If activeFlag = False Then
                    ActiveErrorProvider.SetError(gbActiveHiLo, "Input required")
                End If
                If phaseFlag = False Then
                    PhaseErrorProvider.SetError(gbPhaseAB, "Input required")
                End If
                If offStateFlag = False Then
                    OffErrorProvider.SetError(gbOffState, "Input required")
                End If
                If offStateFlag = True AndAlso activeFlag = True AndAlso phaseFlag = True Then
                    plMain.Enabled = True
                    plVRButton.Enabled = True
                Else
                    plMain.Enabled = False
                    plVRButton.Enabled = False
                End If

            End If

            End If
        Else
            ' Same rules as the branch above, with errors attached to the gbSSP2000 group boxes
            ' instead.
            If ctrlHDVerSSP2000Flag = True Then
                If LBHRelayFlag Then 'BBH relay
                    If relayState = "Steady On" Then
                        relayState = ""
                        RelayErrorProvider.Clear()
                        PhaseErrorProvider.Clear()
                        ActiveErrorProvider.Clear()
                        OffErrorProvider.Clear()
                        plVRButton.Enabled = True
                        plMain.Enabled = True
                        Exit Sub
                    ElseIf relayState = "Flashing" Then
                        If phaseFlag Then
                            plMain.Enabled = True
                            plVRButton.Enabled = True
                        Else
                            plMain.Enabled = False
                            plVRButton.Enabled = False
                            RelayErrorProvider.Clear()
                            PhaseErrorProvider.SetError(gbSSP2000PhaseAB, "Input required")
                        End If
                    End If
                ElseIf LBHLRelayFlag Then 'BBHL relay

                    If relayState = "Steady On" Then
                        RelayErrorProvider.Clear()
                        PhaseErrorProvider.Clear()
                        If offStateFlag = True AndAlso activeFlag = True Then
                            plMain.Enabled = True
                            plVRButton.Enabled = True
                        ElseIf activeFlag = False AndAlso offStateFlag = False Then
                            plMain.Enabled = False
                            plVRButton.Enabled = False
                            OffErrorProvider.SetError(gbSSP2000OffState, "Input required")
                            ActiveErrorProvider.SetError(gbSSP2000ActiveHiLo, "Input required")
                        ElseIf offStateFlag = False Then
                            plMain.Enabled = False
                            plVRButton.Enabled = False
                            OffErrorProvider.SetError(gbSSP2000OffState, "Input required")
                        ElseIf activeFlag = False Then
                            plMain.Enabled = False
                            plVRButton.Enabled = False
                            ActiveErrorProvider.SetError(gbSSP2000ActiveHiLo, "Input required")
                        End If
                    ElseIf relayState = "Flashing" Then
                        RelayErrorProvider.Clear()
                        If activeFlag = False Then
                            ActiveErrorProvider.SetError(gbSSP2000ActiveHiLo, "Input required")
                        End If
                        If phaseFlag = False Then
                            PhaseErrorProvider.SetError(gbSSP2000PhaseAB, "Input required")
                        End If
                        If offStateFlag = False Then
                            OffErrorProvider.SetError(gbSSP2000OffState, "Input required")
                        End If
                        If offStateFlag = True AndAlso activeFlag = True AndAlso phaseFlag = True Then
                            plMain.Enabled = True
                            plVRButton.Enabled = True
                        Else
                            plMain.Enabled = False
                            plVRButton.Enabled = False
                        End If

                    End If

                End If
            Else
                ' This head has no relay checks, and the method returns without touching any panel
                ' or provider.
                If ctrlHDVerPA300CNFlag = True Then
                    Exit Sub
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Rewrites the timer child of every node under the CBSiren root whose text is "Unitrol Sweep"
    ''' or "Unitrol Intersection". Each match loses all its children and gets the selected item as
    ''' its only child, so both entries always show the same value. Nodes that do not match are left
    ''' alone.
    ''' </summary>
    Private Sub cbUnitrolTimer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        cmbUnitrolTimer.SelectedIndexChanged
        ' Under Option Strict Off, SelectedItem is converted to String implicitly.
        Dim UnitrolChange As String = cmbUnitrolTimer.SelectedItem
        Dim sirenNode As System.Windows.Forms.TreeNode
        Dim subCount As Integer
        Dim i As Integer
        sirenNode = BtnCfgView.Nodes(CBSiren)
        subCount = sirenNode.Nodes.Count
        For i = 0 To subCount - 1
            If BtnCfgView.Nodes(CBSiren).Nodes(i).Text = "Unitrol Sweep" Then
                BtnCfgView.Nodes(CBSiren).Nodes(i).Nodes.Clear()
                BtnCfgView.Nodes(CBSiren).Nodes(i).Nodes.Add(UnitrolChange)
                BtnCfgView.ExpandAll()
            ElseIf BtnCfgView.Nodes(CBSiren).Nodes(i).Text = "Unitrol Intersection" Then
                BtnCfgView.Nodes(CBSiren).Nodes(i).Nodes.Clear()
                BtnCfgView.Nodes(CBSiren).Nodes(i).Nodes.Add(UnitrolChange)
                BtnCfgView.ExpandAll()
            End If
        Next
    End Sub

    ''' <summary>
    ''' The seven type menu items behave as one single-choice group. Checking one overwrites
    ''' Data.txt with its name, selects its cmbLBControl index (1 to 7 in menu order) and unchecks
    ''' the other six. Unchecking empties the file, clears defaultLBarType and returns the combo to
    ''' index 0. WriteAllText replaces the whole file and throws if the C:\Messages\Logs folder does
    ''' not exist.
    ''' </summary>
    Private Sub ArjentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        ArjentToolStripMenuItem.Click
        If ArjentToolStripMenuItem.CheckState = CheckState.Checked Then
            System.IO.File.WriteAllText("C:\Messages\Logs\Data.txt", "Arjent")
            cmbLBControl.SelectedIndex = 1
            ' With Option Strict Off, False converts to 0, which is CheckState.Unchecked.
            LegendToolStripMenuItem.CheckState = False
            legendLPXToolStripMenuItem.CheckState = False
            IntegrityToolStripMenuItem.CheckState = False
            ValorToolStripMenuItem.CheckState = False
            VisionToolStripMenuItem.CheckState = False
            NavigatorToolStripMenuItem.CheckState = False
        ElseIf ArjentToolStripMenuItem.CheckState = False Then
            defaultLBarType = ""
            System.IO.File.WriteAllText("C:\Messages\Logs\Data.txt", "")
            cmbLBControl.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Same group behaviour as above, using combo index 2.
    ''' </summary>
    Private Sub LegendToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        LegendToolStripMenuItem.Click
        If LegendToolStripMenuItem.CheckState = CheckState.Checked Then
            System.IO.File.WriteAllText("C:\Messages\Logs\Data.txt", "Legend")
            cmbLBControl.SelectedIndex = 2
            ArjentToolStripMenuItem.CheckState = False
            legendLPXToolStripMenuItem.CheckState = False
            IntegrityToolStripMenuItem.CheckState = False
            ValorToolStripMenuItem.CheckState = False
            VisionToolStripMenuItem.CheckState = False
            NavigatorToolStripMenuItem.CheckState = False
        ElseIf LegendToolStripMenuItem.CheckState = False Then
            defaultLBarType = ""
            System.IO.File.WriteAllText("C:\Messages\Logs\Data.txt", "")
            cmbLBControl.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Same group behaviour, using combo index 3.
    ''' </summary>
    Private Sub legendLPXToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        legendLPXToolStripMenuItem.Click
        If legendLPXToolStripMenuItem.CheckState = CheckState.Checked Then
            System.IO.File.WriteAllText("C:\Messages\Logs\Data.txt", "Legend LPX")
            cmbLBControl.SelectedIndex = 3
            ArjentToolStripMenuItem.CheckState = False
            LegendToolStripMenuItem.CheckState = False
            IntegrityToolStripMenuItem.CheckState = False
            ValorToolStripMenuItem.CheckState = False
            VisionToolStripMenuItem.CheckState = False
            NavigatorToolStripMenuItem.CheckState = False
        ElseIf legendLPXToolStripMenuItem.CheckState = False Then
            defaultLBarType = ""
            System.IO.File.WriteAllText("C:\Messages\Logs\Data.txt", "")
            cmbLBControl.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Same group behaviour, using combo index 4.
    ''' </summary>
    Private Sub IntegrityToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        IntegrityToolStripMenuItem.Click
        If IntegrityToolStripMenuItem.CheckState = CheckState.Checked Then
            System.IO.File.WriteAllText("C:\Messages\Logs\Data.txt", "Integrity")
            cmbLBControl.SelectedIndex = 4
            ArjentToolStripMenuItem.CheckState = False
            LegendToolStripMenuItem.CheckState = False
            legendLPXToolStripMenuItem.CheckState = False
            ValorToolStripMenuItem.CheckState = False
            VisionToolStripMenuItem.CheckState = False
            NavigatorToolStripMenuItem.CheckState = False
        ElseIf IntegrityToolStripMenuItem.CheckState = False Then
            defaultLBarType = ""
            System.IO.File.WriteAllText("C:\Messages\Logs\Data.txt", "")
            cmbLBControl.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Same group behaviour, using combo index 5.
    ''' </summary>
    Private Sub ValorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        ValorToolStripMenuItem.Click
        If ValorToolStripMenuItem.CheckState = CheckState.Checked Then
            System.IO.File.WriteAllText("C:\Messages\Logs\Data.txt", "Valor")
            cmbLBControl.SelectedIndex = 5
            ArjentToolStripMenuItem.CheckState = False
            LegendToolStripMenuItem.CheckState = False
            legendLPXToolStripMenuItem.CheckState = False
            IntegrityToolStripMenuItem.CheckState = False
            VisionToolStripMenuItem.CheckState = False
            NavigatorToolStripMenuItem.CheckState = False
        ElseIf ValorToolStripMenuItem.CheckState = False Then
            defaultLBarType = ""
            System.IO.File.WriteAllText("C:\Messages\Logs\Data.txt", "")
            cmbLBControl.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Same group behaviour, using combo index 6.
    ''' </summary>
    Private Sub VisionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        VisionToolStripMenuItem.Click
        If VisionToolStripMenuItem.CheckState = CheckState.Checked Then
            System.IO.File.WriteAllText("C:\Messages\Logs\Data.txt", "Vision")
            cmbLBControl.SelectedIndex = 6
            ArjentToolStripMenuItem.CheckState = False
            LegendToolStripMenuItem.CheckState = False
            legendLPXToolStripMenuItem.CheckState = False
            IntegrityToolStripMenuItem.CheckState = False
            ValorToolStripMenuItem.CheckState = False
            NavigatorToolStripMenuItem.CheckState = False

        ElseIf VisionToolStripMenuItem.CheckState = False Then
            defaultLBarType = ""
            System.IO.File.WriteAllText("C:\Messages\Logs\Data.txt", "")
            cmbLBControl.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Same group behaviour, using combo index 7, the last item in the group.
    ''' </summary>
    Private Sub NavigatorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        NavigatorToolStripMenuItem.Click
        If NavigatorToolStripMenuItem.CheckState = CheckState.Checked Then
            System.IO.File.WriteAllText("C:\Messages\Logs\Data.txt", "Navigator")
            cmbLBControl.SelectedIndex = 7
            ArjentToolStripMenuItem.CheckState = False
            LegendToolStripMenuItem.CheckState = False
            legendLPXToolStripMenuItem.CheckState = False
            IntegrityToolStripMenuItem.CheckState = False
            ValorToolStripMenuItem.CheckState = False
            VisionToolStripMenuItem.CheckState = False
        ElseIf NavigatorToolStripMenuItem.CheckState = False Then
            defaultLBarType = ""
            System.IO.File.WriteAllText("C:\Messages\Logs\Data.txt", "")
            cmbLBControl.SelectedIndex = 0
        End If
    End Sub


    ''' <summary>
    ''' Timer3 is stopped and the menu disabled around opening NetworkScan. Show returns without
    ''' waiting for the window to close, so both are restored right after the window opens, not
    ''' after the scan ends.
    ''' </summary>
    Private Sub RefreshConnectionMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        RefreshConnectionMenuItem.Click
        Trace.TraceInformation("Connection Refreshed..")
        Timer3.Stop()
        Me.MenuStrip1.Enabled = False
        NetworkScan.Show()
        Timer3.Start()
        Me.MenuStrip1.Enabled = True
    End Sub

    ''' <summary>
    ''' destX and destY are never assigned before SetDesktopLocation, so they are 0 and the wizard
    ''' page is placed at desktop position (0, 0) on every click.
    ''' </summary>
    Private Sub WizardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        WizardToolStripMenuItem.Click
        Trace.TraceInformation("Connection Wizard Started -------------------")
        Timer3.Stop()
        Dim destX As Integer
        Dim destY As Integer
        Me.MenuStrip1.Enabled = False
        ConnWizardPage1.Show()
        ConnWizardPage1.SetDesktopLocation(destX, destY)
        destX += 30
        destY += 30
        Timer3.Start()
        Me.MenuStrip1.Enabled = True
    End Sub

    ''' <summary>
    ''' Loads a named default without the save prompt or the FixPatternRange step the menu handlers
    ''' use. Example: defaultName "X" gives StartupPath + "\Default_X.ssc", and displayName becomes
    ''' "Default_X.ssc".
    ''' </summary>
    Public Sub LoadDefaults(ByVal defaultName As String)

        fileName = System.Windows.Forms.Application.StartupPath + "\Default_" + defaultName + ".ssc"
        displayName = Path.GetFileName(fileName)
        btnFSLogo.TextDescrCB.Text = displayName

        ' fileName, displayName and openFlag are all set before saveData, XMLControl.XMLRead and
        ' DataTree.LoadSirenState run, so those calls see the new file's values.
        openFlag = True

        saveData()


        XMLControl.XMLRead()
        DataTree.LoadSirenState()

        gbButtonConfig.Text = "Button Configuration"
        btnFSLogo.TextDescrCB.Text = displayName
        TextBox2.Text = ""
        ' Clearing configChange last makes the freshly loaded configuration count as unchanged, so
        ' the next load does not prompt.
        configChange = False

    End Sub

    ''' <summary>
    ''' The save prompt appears only when configChange is set. Yes runs the Save As menu item's
    ''' Click handlers through PerformClick before loading, and No goes straight on, so unsaved
    ''' edits are replaced either way.
    ''' </summary>
    Private Sub LoadDefaultSSP3000ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        LoadDefaultSSP3000ToolStripMenuItem.Click

        If configChange Then
            Dim result As Object
            result = MsgBox("Loading SSP3000 Default Configuration, Please Save Current Configuration", MsgBoxStyle.YesNo, "Changing Control Head Defaults")
            ' result is an Object, and this comparison with MsgBoxResult.Yes relies on Option
            ' Strict Off.
            If result = MsgBoxResult.Yes Then
                Call SaveAsToolStripMenuItem.PerformClick()
            End If
        End If
        fileName = System.Windows.Forms.Application.StartupPath + "\Default_SSP3000.ssc"
        displayName = Path.GetFileName(fileName)
        btnFSLogo.TextDescrCB.Text = displayName
        openFlag = True

        ' The head flag is cleared before FixPatternRange and the reload, so CheckRelayComplete
        ' skips this head's branch until the flag is set again.
        ctrlHDVerSSP3000Flag = False

        FixPatternRange()

        saveData()

        XMLControl.XMLRead()
        DataTree.LoadSirenState()

        gbButtonConfig.Text = "Button Configuration"
        btnFSLogo.TextDescrCB.Text = displayName
        TextBox2.Text = ""
        configChange = False
    End Sub

    ''' <summary>
    ''' Same prompt-then-load sequence as the handler above, for Default_PA300-CN.ssc, clearing
    ''' ctrlHDVerPA300CNFlag first.
    ''' </summary>
    Private Sub LoadDefaultPA300CNToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles LoadDefaultPA300CNToolStripMenuItem.Click
        If configChange Then
            Dim result As Object
            result =
                MsgBox("Loading PA300-CN Default Configuration, Please save current configuration", MsgBoxStyle.YesNo,
                       "Changing Control Head Defaults")
            If result = MsgBoxResult.Yes Then
                Call SaveAsToolStripMenuItem.PerformClick()
            End If
        End If
        fileName = System.Windows.Forms.Application.StartupPath + "\Default_PA300-CN.ssc"
        displayName = Path.GetFileName(fileName)
        btnFSLogo.TextDescrCB.Text = displayName
        openFlag = True

        ctrlHDVerPA300CNFlag = False

        FixPatternRange()

        saveData()

        XMLControl.XMLRead()
        DataTree.LoadSirenState()

        gbButtonConfig.Text = "Button Configuration"
        btnFSLogo.TextDescrCB.Text = displayName
        TextBox2.Text = ""
        configChange = False
    End Sub

    ''' <summary>
    ''' Same sequence for Blank_PA300-CN.ssc. It clears the same head flag as the default load
    ''' above, so it differs from that handler only in the file and the message text.
    ''' </summary>
    Private Sub LoadBlankPA300CNConfigurationToolStripMenuItem_Click(ByVal sender As System.Object, _
                                                                     ByVal e As System.EventArgs) Handles _
        LoadBlankPA300CNConfigurationToolStripMenuItem.Click
        If configChange Then
            Dim result As Object
            result =
                MsgBox("Loading PA300-CN Blank Configuration, Please Save Current Configuration", MsgBoxStyle.YesNo,
                       "Changing Control Head Defaults")
            If result = MsgBoxResult.Yes Then
                Call SaveAsToolStripMenuItem.PerformClick()
            End If
        End If
        fileName = System.Windows.Forms.Application.StartupPath + "\Blank_PA300-CN.ssc"
        displayName = Path.GetFileName(fileName)
        btnFSLogo.TextDescrCB.Text = displayName
        openFlag = True

        ctrlHDVerPA300CNFlag = False

        FixPatternRange()

        saveData()

        XMLControl.XMLRead()
        DataTree.LoadSirenState()

        gbButtonConfig.Text = "Button Configuration"
        btnFSLogo.TextDescrCB.Text = displayName
        TextBox2.Text = ""
        configChange = False
    End Sub

    ''' <summary>
    ''' Same sequence for Default_SSP2000.ssc, clearing ctrlHDVerSSP2000Flag before FixPatternRange.
    ''' </summary>
    Private Sub LoadDefaultSSP2000ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles LoadDefaultSSP2000ToolStripMenuItem.Click
        If configChange Then
            Dim result As Object
            result =
                MsgBox("Loading SSP2000 Default Configuration, Please Save Current Configuration", MsgBoxStyle.YesNo,
                       "Changing Control Head Defaults")
            If result = MsgBoxResult.Yes Then
                Call SaveAsToolStripMenuItem.PerformClick()
            End If
        End If
        fileName = System.Windows.Forms.Application.StartupPath + "\Default_SSP2000.ssc"
        displayName = Path.GetFileName(fileName)
        btnFSLogo.TextDescrCB.Text = displayName
        openFlag = True

        ctrlHDVerSSP2000Flag = False
        FixPatternRange()

        saveData()

        XMLControl.XMLRead()
        DataTree.LoadSirenState()

        gbButtonConfig.Text = "Button Configuration"
        btnFSLogo.TextDescrCB.Text = displayName
        TextBox2.Text = ""
        configChange = False
    End Sub

    ''' <summary>
    ''' Same sequence for Blank_SSP3000.ssc, clearing ctrlHDVerSSP3000Flag.
    ''' </summary>
    Private Sub LoadBlankSSP3000ConfigurationToolStripMenuItem_Click(ByVal sender As System.Object, _
                                                                     ByVal e As System.EventArgs) Handles _
        LoadBlankSSP3000ConfigurationToolStripMenuItem.Click
        If configChange Then
            Dim result As Object
            result =
                MsgBox("Loading SSP3000 Blank Configuration, Please Save Current Configuration", MsgBoxStyle.YesNo,
                       "Changing Control Head Defaults")
            If result = MsgBoxResult.Yes Then
                Call SaveAsToolStripMenuItem.PerformClick()
            End If
        End If
        fileName = System.Windows.Forms.Application.StartupPath + "\Blank_SSP3000.ssc"
        displayName = Path.GetFileName(fileName)
        btnFSLogo.TextDescrCB.Text = displayName
        openFlag = True

        ctrlHDVerSSP3000Flag = False

        FixPatternRange()

        saveData()

        XMLControl.XMLRead()
        DataTree.LoadSirenState()

        gbButtonConfig.Text = "Button Configuration"
        btnFSLogo.TextDescrCB.Text = displayName
        TextBox2.Text = ""
        configChange = False
    End Sub

    ''' <summary>
    ''' Same sequence for Blank_SSP2000.ssc, clearing ctrlHDVerSSP2000Flag.
    ''' </summary>
    Private Sub LoadBlankSSP2000ConfigurationToolStripMenuItem_Click(ByVal sender As System.Object, _
                                                                     ByVal e As System.EventArgs) Handles _
        LoadBlankSSP2000ConfigurationToolStripMenuItem.Click

        If configChange Then
            Dim result As Object
            result =
                MsgBox("Loading SSP2000 Blank Configuration, Please Save Current Configuration", MsgBoxStyle.YesNo,
                       "Changing Control Head Defaults")
            If result = MsgBoxResult.Yes Then
                Call SaveAsToolStripMenuItem.PerformClick()
            End If
        End If
        fileName = System.Windows.Forms.Application.StartupPath + "\Blank_SSP2000.ssc"
        displayName = Path.GetFileName(fileName)
        btnFSLogo.TextDescrCB.Text = displayName
        openFlag = True

        ctrlHDVerSSP2000Flag = False

        FixPatternRange()

        saveData()

        XMLControl.XMLRead()
        DataTree.LoadSirenState()

        gbButtonConfig.Text = "Button Configuration"
        btnFSLogo.TextDescrCB.Text = displayName
        TextBox2.Text = ""
        configChange = False
    End Sub

    Private Sub rbAdvanced_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAdvanced.Click
        ' Masking with &HFE clears only bit 0 of the current entry's Reserve2 and keeps the other
        ' bits. Example: &H03 becomes &H02. ArrayPosition must be a valid index into allData.
        allData(ArrayPosition).Reserve2 = allData(ArrayPosition).Reserve2 And &HFE
        DataControl.ClearFunctData()
        ClearTree()
        Me.Hide()
        ' The function data and the tree are cleared before the main form hides and AdvButtonType
        ' opens.
        AdvButtonType.Show()

    End Sub

    ''' <summary>
    ''' Colours one button orange by its slot index. Slots 4 to 24 and 28 to 31 are mapped, and any
    ''' other value changes nothing. Slots 28 and 29 map to btnAux2 and btnAux1, in that order.
    ''' Nothing is reset to its previous colour, so earlier highlights remain.
    ''' </summary>
    Public Sub ColorFillButtons(ByVal index As Integer)

        Select Case index

            Case 4 : btnRelay1.BackColor = Drawing.Color.Orange
            Case 5 : btnRelay2.BackColor = Drawing.Color.Orange
            Case 6 : btnRelay3.BackColor = Drawing.Color.Orange
            Case 7 : btnRelay4.BackColor = Drawing.Color.Orange
            Case 8 : btnRelay5.BackColor = Drawing.Color.Orange
            Case 9 : btnRelay6.BackColor = Drawing.Color.Orange
            Case 10 : btnRelay7.BackColor = Drawing.Color.Orange
            Case 11 : btnRelay8.BackColor = Drawing.Color.Orange
            Case 12 : btnRelay9.BackColor = Drawing.Color.Orange
            Case 13 : btnRelay10.BackColor = Drawing.Color.Orange
            Case 14 : btnRelay11.BackColor = Drawing.Color.Orange
            Case 15 : btnRelay12.BackColor = Drawing.Color.Orange
            Case 16 : btnRelay13.BackColor = Drawing.Color.Orange
            Case 17 : btnSignalMaster.BackColor = Drawing.Color.Orange
            Case 18 : btnWarn.BackColor = Drawing.Color.Orange
            Case 19 : btnRelay14.BackColor = Drawing.Color.Orange
            Case 20 : btnRelay15.BackColor = Drawing.Color.Orange
            Case 21 : btnInput1.BackColor = Drawing.Color.Orange
            Case 22 : btnInput2.BackColor = Drawing.Color.Orange
            Case 23 : btnInput3.BackColor = Drawing.Color.Orange
            Case 24 : btnInput4.BackColor = Drawing.Color.Orange
            Case 28 : btnAux2.BackColor = Drawing.Color.Orange
            Case 29 : btnAux1.BackColor = Drawing.Color.Orange
            Case 30 : btnAux3.BackColor = Drawing.Color.Orange
            Case 31 : btnAux4.BackColor = Drawing.Color.Orange

        End Select
    End Sub

    Private Sub rbSSP2KOpenOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        rbSSP2KOpenOff.Click
        Dim OpenOff As String
        ' Click handlers also run when the button ends up unchecked, and only the checked state is
        ' acted on.
        If rbSSP2KOpenOff.Checked = False Then
            Return
        End If
        ' The flag is recorded before the RelayPos test, so the choice is kept even when no relay
        ' position is selected yet.
        offStateFlag = True 'True = open off, False = controlled off
        OpenOff = "Open Off"
        ' RelayPos is 1-based. Below 1 there is no relay node to add to, and the method stops
        ' before the tree or the panels change.
        If RelayPos < 1 Then
            Exit Sub
        End If
        RelayNodeTree("", "", "", OpenOff)
        ' The panels are enabled provisionally; CheckRelayComplete below may disable them again if
        ' other inputs are still missing.
        plMain.Enabled = True
        plVRButton.Enabled = True
        If rbSSP2KOpenOff.Checked = True Then
            ' RelayPos maps to a 0-based child of the CBRelay root. Example: RelayPos 3 adds "Open
            ' Off" under Nodes(CBRelay).Nodes(2).
            BtnCfgView.Nodes(CBRelay).Nodes(RelayPos - 1).Nodes.Add(OpenOff)
            BtnCfgView.ExpandAll()
            rbSSP2KOpenOff.Checked = True
            ' The off-state error is cleared before the recheck. Because offStateFlag is now True,
            ' CheckRelayComplete does not set it again, and it only reports the active or phase
            ' inputs that are still missing.
            OffErrorProvider.Clear()
            CheckRelayComplete()
        Else
            Exit Sub
        End If
    End Sub


End Class
