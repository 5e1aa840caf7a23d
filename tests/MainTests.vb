Imports System.IO
Imports project1
Imports Interop
Imports Licensing

' The program's main form, reached through its default instance as the modules reach it, shown as the
' program shows it and driven through its controls' own events. Each test closes the form, so the next
' one starts a new instance; the resize library's licence message at load is closed by Dialogs.
Public Class MainTests

    ' The program's own path; under Mono it is the C:/Messages/Logs folder beside the tests.
    Private Const DataTxt As String = "C:\Messages\Logs\Data.txt"

    ' Shows the form, runs a job on it while message boxes are closed, and closes it.
    Private Shared Sub WithMain(job As Action(Of Main, Dialogs), Optional answer As DialogResult = DialogResult.OK)
        Using d As New Dialogs(answer)
            Dim m As Main = project1.My.MyProject.Forms.Main
            m.Show()
            Application.DoEvents()
            Try
                job(m, d)
            Finally
                m.Close()
            End Try
        End Using
    End Sub

    Private Shared Function Texts(nodes As TreeNodeCollection) As String()
        Return nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray()
    End Function

    Private Shared Function TabNames(m As Main) As String()
        Return m.TabLightBar.TabPages.Cast(Of TabPage)().Select(Function(p) p.Name).ToArray()
    End Function

    ' The load reads Default_SSP3000.ssc: a caption and a control byte put into the file show on the
    ' button and in allData, and the 255 of the other buttons is read as 0.
    <Fact>
    Public Sub TheProgramStartsOnDefaultSSP3000()
        Dim file As String = Path.Combine(Application.StartupPath, "Default_SSP3000.ssc")
        Dim shipped As Byte() = IO.File.ReadAllBytes(file)
        IO.File.WriteAllText(file, IO.File.ReadAllText(file).
            Replace("<Button1>Relay 1</Button1>", "<Button1>Takedown</Button1>").
            Replace("<PIDBtn>1</PIDBtn><CtrlBtn>255</CtrlBtn>", "<PIDBtn>1</PIDBtn><CtrlBtn>2</CtrlBtn>"))
        Try
            WithMain(
                Sub(m, d)
                    Assert.Equal({LicenseMessages.GetLicenseMessage(LicenseMessageKind.InvalidLicense)}, d.Texts)
                    Assert.True(m.Visible)
                    Assert.Equal("Default_SSP3000.ssc", m.btnFSLogo.TextDescrCB.Text)
                    Assert.Equal("Takedown", m.btnRelay1.Text)
                    Assert.Equal("SSW 1", m.btnSlideSW1.Text)
                    Assert.Equal(CByte(2), Module1.allData(1).CTRLBtn)
                    Assert.Equal(CByte(0), Module1.allData(2).CTRLBtn)
                    Assert.Equal("SSP3000", m.controlHeadType)
                    Assert.Equal({"Button Control", "Control Head", "Lightbar", "Signal Master", "Siren", "Relay", "External Relay", "ILS System", "SpectraLux"}, Texts(m.BtnCfgView.Nodes))
                    Assert.Equal({"TabPage1", "TabPage2", "TabPage3", "TabPage4", "TabPage5", "TabPage6", "TabPage7"}, TabNames(m))
                End Sub)
        Finally
            IO.File.WriteAllBytes(file, shipped)
        End Try
    End Sub

    ' A pick names the button, opens the tabs (the configuration now counts as changed) and shows the
    ' controls of the button's kind: a slide switch its active-button toggles, the horn ring the siren
    ' tab with its horn controls.
    <Fact>
    Public Sub PickingAButtonShowsItsKindsControls()
        WithMain(
            Sub(m, d)
                Assert.False(m.tabCtrlPanel.Enabled)
                m.btnSlideSW1.PerformClick()
                Assert.Equal("SSW 1", m.gbButtonConfig.Text)
                Assert.True(m.tabCtrlPanel.Enabled)
                Assert.True(m.configChange)
                Assert.True(m.gbButtonActive.Visible)
                Assert.False(m.gbButtonControl.Visible)
                Assert.Equal(1, Module1.ArrayPosition)
                Assert.Equal(CByte(113), Module1.allData(1).MIDhd)

                m.btnHornRing.PerformClick()
                Assert.Equal("Horn Ring", m.gbButtonConfig.Text)
                Assert.Equal(2, m.TabLightBar.SelectedIndex)
                Assert.True(m.gbHornControl.Visible)
                Assert.False(m.gbButtonActive.Visible)
                Assert.Equal(25, Module1.ArrayPosition)
            End Sub)
    End Sub

    ' A lightbar box adds its leaf when ticked (its handler reads the box after the click); a siren
    ' box sets itself and greys the other tones. Unticking removes the leaf and undoes both. A tone
    ' used elsewhere (its exclusive flag) greys its boxes, and they come back when the flag clears.
    <Fact>
    Public Sub TickingAFunctionAddsItToTheTreeAndUntickingRemovesIt()
        WithMain(
            Sub(m, d)
                m.btnRelay1.PerformClick()
                m.cmbLBControl.SelectedIndex = 2
                ClickOn(m.cbTD)
                ClickOn(m.cbWail)
                Assert.Equal({"Takedowns"}, Texts(m.BtnCfgView.Nodes(2).Nodes))
                Assert.Equal({"Wail"}, Texts(m.BtnCfgView.Nodes(4).Nodes))
                Assert.True(m.cbTD.Checked)
                Assert.True(m.cbWail.Checked)
                Assert.False(m.cbYelp.Enabled)

                ClickOn(m.cbTD)
                ClickOn(m.cbWail)
                Assert.Empty(m.BtnCfgView.Nodes(2).Nodes)
                Assert.Empty(m.BtnCfgView.Nodes(4).Nodes)
                Assert.False(m.cbTD.Checked)
                Assert.False(m.cbWail.Checked)
                Assert.True(m.cbYelp.Enabled)
                Assert.Equal(0, m.funcPosition)

                m.exclusiveUHiLow = True
                m.SirenState()
                Assert.False(m.cbHiLow.Enabled Or m.cbUnitrolHiLo.Enabled)
                m.exclusiveUHiLow = False
                m.SirenState()
                Assert.True(m.cbHiLow.Enabled And m.cbUnitrolHiLo.Enabled)
            End Sub)
    End Sub

    ' Exit and the close button, answered Yes to "save changes?", save a configuration opened under its
    ' own name, and an unnamed one (an Open cancelled) under the name picked in Save's dialog.
    <Fact>
    Public Sub ExitSavesTheChangedConfigurationWhenAskedTo()
        Dim file As String = Path.Combine(Path.GetTempPath(), "exit-save.ssc")
        For Each name As String In {file, ""}
            For Each quit As Action(Of Main) In {Sub(m As Main) m.ExitToolStripMenuItem.PerformClick(), Sub(m As Main) ClickOn(m.cmdClose)}
                IO.File.Delete(file)
                Using d As New Dialogs(DialogResult.Yes, file)
                    Dim m As Main = project1.My.MyProject.Forms.Main
                    m.Show()
                    m.fileName = name
                    m.btnRelay1.PerformClick()
                    ClickOn(m.cbTD)
                    quit(m)
                    Assert.Contains("Do you want to save changes to configuration?", d.Texts)
                    Assert.False(m.Visible)
                End Using
                Assert.Contains("<BtnFuncMID>114</BtnFuncMID><BtnFuncPID>66</BtnFuncPID>", Text.RegularExpressions.Regex.Replace(IO.File.ReadAllText(file), "\s", ""))
            Next
        Next
    End Sub

    ' A Save or Save As that fails, here on a full disk, is shown as failed, and the configuration stays
    ' changed.
    <Fact>
    Public Sub AFailedSaveIsShownAndTheConfigurationStaysChanged()
        Using d As New Dialogs(DialogResult.OK, "/dev/full")
            Dim m As Main = project1.My.MyProject.Forms.Main
            m.Show()
            m.btnRelay1.PerformClick()
            m.fileName = "/dev/full"
            For Each save As ToolStripMenuItem In {m.SaveToolStripMenuItem, m.SaveAsToolStripMenuItem}
                d.Texts.Clear()
                save.PerformClick()
                Assert.StartsWith("File Not Saved: ", Assert.Single(d.Texts))
                Assert.True(m.configChange)
            Next
            m.Close()
        End Using
    End Sub

    ' On a first start, which creates Data.txt, the lightbar models act as one group: a model ticked
    ' is written to Data.txt and chosen in the lightbar list, the one ticked before is unticked, and
    ' unticking empties the file.
    <Fact>
    Public Sub ALightbarModelIsWrittenToDataTxt()
        Dim before As Byte() = If(File.Exists(DataTxt), File.ReadAllBytes(DataTxt), Nothing)
        File.Delete(DataTxt)
        Try
            WithMain(
                Sub(m, d)
                    m.ValorToolStripMenuItem.PerformClick()
                    Assert.Equal("Valor", File.ReadAllText(DataTxt))
                    Assert.Equal(5, m.cmbLBControl.SelectedIndex)

                    m.LegendToolStripMenuItem.PerformClick()
                    Assert.Equal("Legend", File.ReadAllText(DataTxt))
                    Assert.Equal(2, m.cmbLBControl.SelectedIndex)
                    Assert.False(m.ValorToolStripMenuItem.Checked)

                    m.LegendToolStripMenuItem.PerformClick()
                    Assert.Equal("", File.ReadAllText(DataTxt))
                    Assert.Equal(0, m.cmbLBControl.SelectedIndex)
                End Sub)
        Finally
            If before Is Nothing Then File.Delete(DataTxt) Else File.WriteAllBytes(DataTxt, before)
        End Try
    End Sub

    ' Each head's default file sets its head: SSP2000 has its own relay tab, PA300-CN has no relay
    ' root or tab, and SSP3000 brings the first layout back.
    <Fact>
    Public Sub LoadingEachHeadsDefaultSwitchesTabsAndTreeRoots()
        WithMain(
            Sub(m, d)
                m.LoadDefaultSSP2000ToolStripMenuItem.PerformClick()
                Assert.Equal("Default_SSP2000.ssc", m.btnFSLogo.TextDescrCB.Text)
                Assert.Equal("SSP2000", m.controlHeadType)
                Assert.Equal({"TabPage1", "TabPage2", "TabPage3", "TabPage5", "TabPage6", "TabPage7", "TabPage8"}, TabNames(m))
                Assert.Equal(9, m.BtnCfgView.Nodes.Count)
                Assert.Equal("Relay", m.BtnCfgView.Nodes(5).Text)

                m.LoadDefaultPA300CNToolStripMenuItem.PerformClick()
                Assert.Equal("Default_PA300-CN.ssc", m.btnFSLogo.TextDescrCB.Text)
                Assert.Equal("PA300-CN", m.controlHeadType)
                Assert.Equal({"TabPage1", "TabPage2", "TabPage3", "TabPage5", "TabPage6", "TabPage7"}, TabNames(m))
                ' A second PA300-CN file, read while PA300-CN is the head, keeps the roots.
                m.LoadBlankPA300CNConfigurationToolStripMenuItem.PerformClick()
                Assert.Equal({"Button Control", "Control Head", "Lightbar", "Signal Master", "Siren", "External Relay", "ILS System", "SpectraLux"}, Texts(m.BtnCfgView.Nodes))

                m.LoadDefaultSSP3000ToolStripMenuItem.PerformClick()
                Assert.Equal("Default_SSP3000.ssc", m.btnFSLogo.TextDescrCB.Text)
                Assert.Equal({"TabPage1", "TabPage2", "TabPage3", "TabPage4", "TabPage5", "TabPage6", "TabPage7"}, TabNames(m))
                Assert.Equal(9, m.BtnCfgView.Nodes.Count)
                Assert.Equal("Relay", m.BtnCfgView.Nodes(5).Text)
            End Sub)
    End Sub

    ' A cancelled save dialog writes nothing, though another dialog was given a name before, and the
    ' configuration keeps its file name.
    <Fact>
    Public Sub CancellingASaveDialogWritesNothing()
        Dim other As String = Path.Combine(Path.GetTempPath(), "cancelled.ssc")
        File.Delete(other)
        WithMain(
            Sub(m, d)
                Dim shown As String = m.fileName
                m.SaveFileDialog1.FileName = other
                m.btnRelay1.PerformClick()
                m.SaveAsToolStripMenuItem.PerformClick()
                Assert.False(File.Exists(other))
                Assert.Equal(shown, m.fileName)
                Assert.Equal("Default_SSP3000.ssc", m.btnFSLogo.TextDescrCB.Text)
            End Sub)
    End Sub

    ' A file of 27 buttons is a 1.0 file: converted, it hides Aux 1-4; the next 2.0 file shows them again.
    <Fact>
    Public Sub AuxButtonsComeBackAfterAConvertedFile()
        Dim old As String = Path.Combine(Path.GetTempPath(), "version1.ssc")
        File.WriteAllText(old, Text.RegularExpressions.Regex.Replace(File.ReadAllText(Path.Combine(Application.StartupPath, "Blank_SSP3000.ssc")),
                                                                      "<Button(2[89]|3[012])>.*?</Button\1>", "", Text.RegularExpressions.RegexOptions.Singleline))
        WithMain(
            Sub(m, d)
                m.fileName = old
                m.openFlag = True
                m.saveData()
                XMLControl.XMLRead()
                Assert.False(m.btnAux1.Visible)
                m.VersionOneFlag = False
                m.LoadDefaultSSP3000ToolStripMenuItem.PerformClick()
                Assert.True(m.btnAux1.Visible And m.btnAux4.Visible)
            End Sub, DialogResult.Yes)
        File.Delete(old)
    End Sub

    ' On relays 6-13 the siren message stays; the Sweep group, moved over it, is the one that takes a click.
    <Fact>
    Public Sub TheSweepGroupLiesOverTheSirenMessage()
        WithMain(
            Sub(m, d)
                m.btnRelay6.PerformClick()
                m.TabLightBar.SelectedTab = m.TabPage3
                Assert.True(m.gbSiren.Visible And m.gbSweepControl.Visible)
                Dim p As Point = m.TabPage3.PointToClient(m.cbAutoSweep.PointToScreen(New Point(3, 3)))
                Assert.Same(m.gbSweepControl, m.TabPage3.GetChildAtPoint(p, GetChildAtPointSkip.Invisible))
            End Sub)
    End Sub
End Class
