Imports project1

' The exchanges with the control head (TCPControl.vb), called as the menu handlers and the connection poll
' call them, against the stand-in control head (stubs/ControlHead) on 127.0.0.1.
Public Class ControlHeadTests
    Implements IDisposable

    Private head As Process

    Public Sub New()
        project1.My.Settings("ControlHeadAddress") = "127.0.0.1"
    End Sub

    ' Starts the stand-in beside the tests and waits for its first line, which it writes once it listens.
    Private Sub StartHead(revision As String)
        Dim info As New ProcessStartInfo("mono", "ControlHead.exe 127.0.0.1 9760 """ & revision & """")
        info.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        head = Process.Start(info)
        head.StandardOutput.ReadLine()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If head IsNot Nothing Then
            head.Kill()
            head.WaitForExit()
            head.Dispose()
        End If
        project1.My.MyProject.Forms.Main = Nothing
    End Sub

    ' Byte k of record n: every value 0-255 occurs, those from &H80 up too.
    Private Shared Function Value(n As Integer, k As Integer) As Byte
        Return CByte((n * 88 + k) Mod 256)
    End Function

    <Fact>
    Public Sub UpdateThenDownloadReturnsTheTableAndTheName()
        StartHead("Control Head Rev 2.0.0.0 01")
        Dim form As Main = project1.My.MyProject.Forms.Main
        For n As Integer = 1 To ArraySize
            allData(n).MIDhd = Value(n, 0)
            allData(n).PIDBtnNum = Value(n, 1)
            allData(n).CTRLBtn = Value(n, 2)
            allData(n).TMRBtn = Value(n, 3)
            allData(n).CHKSum = Value(n, 4)
            allData(n).Reserve1 = Value(n, 5)
            allData(n).Reserve2 = Value(n, 6)
            allData(n).Reserve3 = Value(n, 7)
            ReDim allData(n).funcData(20)
            For i As Integer = 0 To 19
                allData(n).funcData(i).functMID = Value(n, 8 + 4 * i)
                allData(n).funcData(i).functPID = Value(n, 9 + 4 * i)
                allData(n).funcData(i).functData = Value(n, 10 + 4 * i)
                allData(n).funcData(i).functckSum = Value(n, 11 + 4 * i)
            Next
        Next
        form.displayName = "Patrol_SSP3000.ssc"

        Using d As New Dialogs()
            TCPFunction("Send_TCP")
            TCPFunction("Send_FileName")
            Assert.Equal({"Updated Control Head Configuration Complete"}, d.Texts)
        End Using

        For n As Integer = 1 To ArraySize
            allData(n) = New ButtonData()
        Next
        form.displayName = ""
        form.TextBox2.Text = ""
        Using d As New Dialogs()
            TCPFunction("Receive_TCP")
            TCPFunction("Receive_Filname")
            Assert.Equal({"Download Control Head Configuration Complete"}, d.Texts)
        End Using

        ' Receive_TCP puts its own checksum in CHKSum (TotalUploadCkSum), one that makes the record's
        ' function checksums total 0 mod 256, so the byte sent is left out.
        For n As Integer = 1 To ArraySize
            Dim b As ButtonData = allData(n)
            Assert.Equal({Value(n, 0), Value(n, 1), Value(n, 2), Value(n, 3), Value(n, 5), Value(n, 6), Value(n, 7)},
                         {b.MIDhd, b.PIDBtnNum, b.CTRLBtn, b.TMRBtn, b.Reserve1, b.Reserve2, b.Reserve3})
            Assert.Equal(0, (b.CHKSum + b.funcData.Take(20).Sum(Function(f) f.functckSum)) Mod 256)
            For i As Integer = 0 To 19
                Assert.Equal({Value(n, 8 + 4 * i), Value(n, 9 + 4 * i), Value(n, 10 + 4 * i), Value(n, 11 + 4 * i)},
                             {b.funcData(i).functMID, b.funcData(i).functPID, b.funcData(i).functData, CByte(b.funcData(i).functckSum)})
            Next
        Next
        Assert.Equal("Patrol_SSP3000.ssc", form.displayName)
        Assert.StartsWith("Control Pad Was Last Programmed On: " & Environment.NewLine, form.TextBox2.Text)
    End Sub

    ' The download clears the whole table before it reads, every record's timer byte too.
    <Fact>
    Public Sub TheDownloadsClearingClearsEveryRecord()
        allData(19).TMRBtn = 3
        ClearAllData()
        Assert.All(allData.Skip(1).Take(ArraySize), Sub(b) Assert.Equal(CByte(&HFF), b.TMRBtn))
    End Sub

    ' Test sends the table with the button being edited, and End Testing leaves that button's records
    ' to the next pick.
    <Fact>
    Public Sub TestSendsTheShownButtonAndEndTestingKeepsIt()
        StartHead("Control Head Rev 2.0.0.0 01")
        Dim form As Main = project1.My.MyProject.Forms.Main
        Using d As New Dialogs()
            form.Show()
            ClickOn(form.btnRelay2)
            ClickOn(form.cbYelp)
            form.TestControlHeadConfigurationToolStripMenuItem.PerformClick()
            form.btnEndTesting.PerformClick()
            ClickOn(form.btnRelay1)
            Assert.Equal(CByte(&H20), allData(5).funcData(0).functData)
            allData(5) = New ButtonData()
            TCPFunction("Receive_TCP")
            form.Close()
        End Using
        Assert.Equal({CByte(115), CByte(112), CByte(&H20)}, {allData(5).funcData(0).functMID, allData(5).funcData(0).functPID, allData(5).funcData(0).functData})
    End Sub

    ' End Testing from the signal master's view, which hides the button controls, shows them again for the
    ' input button picked next.
    <Fact>
    Public Sub EndTestingShowsTheButtonControlsAgain()
        StartHead("Control Head Rev 2.0.0.0 01")
        Dim form As Main = project1.My.MyProject.Forms.Main
        Using New Dialogs()
            form.Show()
            ClickOn(form.btnSignalMaster)
            form.TestControlHeadConfigurationToolStripMenuItem.PerformClick()
            form.btnEndTesting.PerformClick()
            ClickOn(form.btnInput1)
            Assert.True(form.gbButtonControl.Visible)
            form.Close()
        End Using
    End Sub

    ' A head of the second generation; the loaded configuration is already of its model, so no defaults
    ' are loaded.
    <Theory>
    <InlineData("01", "SSP3000")>
    <InlineData("02", "PA300-CN")>
    <InlineData("03", "SSP2000")>
    Public Sub IdentitySetsTheHeadTypeOfTheModelCode(code As String, type As String)
        StartHead("Control Head Rev 2.0.0.0 " & code)
        Dim form As Main = project1.My.MyProject.Forms.Main
        form.controlHeadType = type
        form.connectionControlHDType = ""
        Using New Dialogs()
            TCPFunction("Receive_Revision")
        End Using
        Assert.Equal(type, form.connectionControlHDType)
        Assert.Equal("Control Head Rev 2.0", form.chRevision)
        Assert.True(form.errorFlag)
    End Sub

    <Fact>
    Public Sub StoppedHeadGivesTheConnectionError()
        Dim form As Main = project1.My.MyProject.Forms.Main
        For Each job As String In {"Send_TCP", "Receive_TCP"}
            form.txtConnection.Text = ""
            form.MenuStrip1.Enabled = False
            TCPFunction(job)
            Assert.Equal("Unable To Download Configuration. Please Check Network Connection.", form.txtConnection.Text)
            Assert.True(form.MenuStrip1.Enabled)
        Next
        ' The poll's identity request shows its own box and asks no more.
        Using d As New Dialogs()
            TCPFunction("Receive_Revision")
            Assert.Equal({"Unable to establish connection !!!"}, d.Texts)
        End Using
        Assert.True(form.errorFlag)
    End Sub

    ' Refresh Connection pings the head at the set address, shows that it answered, and lets the next
    ' poll identify the head again.
    <Fact>
    Public Sub RefreshConnectionFindsTheHeadAndLetsThePollAskAgain()
        Dim form As Main = project1.My.MyProject.Forms.Main
        form.errorFlag = True
        form.RefreshConnectionMenuItem.PerformClick()
        Assert.Equal("Control head found at 127.0.0.1", project1.My.MyProject.Forms.NetworkScan.lblResult.Text)
        Assert.False(form.errorFlag)
        Assert.True(form.MenuStrip1.Enabled)
        project1.My.MyProject.Forms.NetworkScan.Close()
    End Sub

    ' The Wizard opens its first page; a choice enables Next, which opens the second page, whose Correct
    ' button pings the head.
    <Fact>
    Public Sub TheWizardLeadsToThePingOfTheHead()
        Dim forms = project1.My.MyProject.Forms
        forms.Main.WizardToolStripMenuItem.PerformClick()
        Assert.True(forms.ConnWizardPage1.Visible)
        Assert.False(forms.ConnWizardPage1.btnNext.Enabled)
        forms.ConnWizardPage1.rbCorrect.Checked = True
        forms.ConnWizardPage1.btnNext.PerformClick()
        Assert.True(forms.ConnWizardPage2.Visible)
        Using d As New Dialogs()
            ClickOn(forms.ConnWizardPage2.cbCorrect)
            Assert.Equal({"Control head is connected"}, d.Texts)
        End Using
        Assert.False(forms.ConnWizardPage2.Visible)
    End Sub
End Class
