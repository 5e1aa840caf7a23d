' Startup and top-level click handling for the main configuration form. On Load, Form1_Load resets
' the shared state, prepares the message and log folders, routes Trace output to the console and a
' size-capped log file, and applies any saved default light bar type. In the same Load,
' formLoad_Load registers the top-level controls with the oResize scaler, and formLoad_Shown then
' fits the form to at most 1024 x 768 and refreshes that scaler. The active-button handlers toggle
' an entry in the control-head branch of the data tree between lime and red. The slide-switch and
' relay handlers save through saveData, point ArrayPosition at another allData slot and reload the
' tree for it.
Imports Ctl3d
Imports System
Imports System.Management
Imports System.IO
Imports System.IO.Ports
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D.Matrix
Imports System.Drawing.Font
Imports Brarevia
Imports System.Diagnostics

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on Load, before the form is shown, and seeds the shared flags, counters and indices the
    ''' other handlers read. The default file name is only set here, not opened.
    ''' </summary>
    Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load


        fileName = Application.StartupPath & "\Default_SSP3000.ssc"
        displayName = Path.GetFileName(fileName)
        maxParentNode = 9
        saveFlag = False
        isConnected = False
        ' Exactly one of the three hardware-version flags is True, and it matches the SSP3000
        ' default file named above.
        ctrlHDVerSSP3000Flag = True
        ctrlHDVerPA300CNFlag = False
        ctrlHDVerSSP2000Flag = False
        VersionOneFlag = False
        btnFSLogo.TextDescrCB.Text = displayName

        startupFlag = True
        ToolStripMenuItem10.Enabled = False
        ToolStripMenuItem11.Enabled = False
        ToolStripMenuItem12.Enabled = False
        openFlag = False
        configChange = False
        RelayPos = 0 'used when radio buttons are clicked not used in this version
        chRevision = ""

        ipPollTimer = 10
        pidData = 0 'need this
        funcPosition = 0
        sirenStepFlag = 1
        lbFlag = 0
        Sig1Flag = False
        escFlag = False
        errorFlag = False
        timerPop = 4
        tabCtrlPanel.Enabled = False
        preSwitchFlag = 2
        MinimizeFlag = False
        screenWidth = 800

        ' Integer division truncates: with an ArraySize of 12 the step is 8, so twelve steps reach
        ' 96 rather than 100.
        ProgressBar1.Step = 100 \ ArraySize

        ' These nine category indices, 0 through 8, are the same count as maxParentNode. The click
        ' handlers below pass CBControl_Head (1) as treePos for control-head button entries.
        CBButton_Control = 0
        CBControl_Head = 1
        CBLightbar = 2
        CBSignalMaster = 3
        CBSiren = 4
        CBRelay = 5
        CBExternal_Relay = 6
        CBILS_System = 7
        CBSpectraLux = 8

        ' Runs before the trace listeners below are replaced, so a directory failure is traced
        ' only to the listeners present at that moment and never reaches the log file.
        InitializeDirectories()

        ' Add trace listeners for (optional) writing to console or log file
        Trace.Listeners.Clear()
        Trace.Listeners.Add(New ConsoleTraceListener()) ' Debug output window in Visual Studio
        ' GetLogFileName is evaluated before this Add, so any rollover error it traces reaches
        ' only the console listener added on the line above.
        Trace.Listeners.Add(New TimestampFileTraceListener(GetLogFileName())) ' Write to log file with timestamp in file name
        Trace.WriteLine(String.Format("PROGRAM START (version {0})" & vbCrLf & "========================================================", Version))

        ' Initialize default light bar type
        InitializeDataArray()

        ' The defaults file holds the saved light bar type as its whole text. When the file is
        ' absent, an empty one is created so that later runs take the read branch.
        If File.Exists(_Defaults) Then
            Try
                defaultLBarType = File.ReadAllText(_Defaults)
                ' A read or setup failure is only traced, which leaves the light bar as
                ' InitializeDataArray prepared it.
                InitializeTabLightBar(LightBarType, defaultLBarType)
            Catch ex As Exception
                Trace.TraceInformation(ex.ToString())
            End Try
        Else
            ' File.Create returns an open stream, so Close releases the handle before anything
            ' else touches the file.
            File.Create(_Defaults).Close()
        End If

        ' Add event handler for the application's ApplicationExit event
        Try
            ' Pairs the PROGRAM EXIT line written by HandleApplicationExit with the start banner
            ' written above.
            AddHandler Application.ApplicationExit, AddressOf HandleApplicationExit
        Catch ex As Exception
            Trace.TraceError(ex.ToString())
            MessageBox.Show("Sorry, a serious unhandled error occurred. The program will now exit.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        'Position menu at the top of Form
        MenuStrip1.Location = New Point(0, 39)

    End Sub

    ''' <summary>
    ''' Fills in default folders only when the paths are still Nothing, so values assigned earlier
    ''' are kept. The log folder defaults to a Logs subfolder of the save folder, e.g.
    ''' C:\Messages\Logs.
    ''' </summary>
    Private Sub InitializeDirectories()
        If m_SavePath Is Nothing Then
            m_SavePath = "C:\Messages"
        End If
        If m_LogPath Is Nothing Then
            m_LogPath = m_SavePath & "\Logs"
        End If

        Try
            ' CreateDirectory also creates missing parent folders, and the Exists checks make
            ' repeat runs do nothing.
            If Not Directory.Exists(m_SavePath) Then Directory.CreateDirectory(m_SavePath)
            If Not Directory.Exists(m_LogPath) Then Directory.CreateDirectory(m_LogPath)
        Catch ex As Exception
            Trace.TraceError(ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Get path for log file, using existing file or creating a new one with optional rollover
    ''' </summary>
    ''' <returns></returns>
    Private Function GetLogFileName() As String
        ' Rollover keeps at most two files. Once the current log reaches MaxLoggingFileSize it
        ' becomes the _old file, replacing any earlier one. The current name is returned either
        ' way, and after a move no file exists under it.
        Dim logFileName = m_LogPath & "\ConvergenceConfigLog.txt"
        Dim oldFilename = m_LogPath & "\ConvergenceConfigLog_old.txt"
        If File.Exists(logFileName) Then
            ' Wrap all file commands in a try block for code safety (not thread-safe, but rare instance where error may persist in later logging)
            Try
                Dim fileInfo As New IO.FileInfo(logFileName)
                If fileInfo.Length >= MaxLoggingFileSize Then ' File too big, do a rollover
                    If File.Exists(oldFilename) Then
                        ' File.Move throws when the target already exists, so the previous old
                        ' file has to be deleted first.
                        File.Delete(oldFilename)
                    End If
                    File.Move(logFileName, oldFilename)
                End If
            Catch ex As Exception
                ' On any failure the existing log stays in place and keeps growing past the size
                ' limit.
                Trace.TraceError(ex.ToString())
            End Try
        End If
        Return logFileName
    End Function

    ''' <summary>
    ''' Event handler for logging the Application.ApplicationExit event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub HandleApplicationExit(ByVal sender As Object, ByVal e As EventArgs)
        Trace.WriteLine("PROGRAM EXIT" & vbCrLf & vbCrLf)
    End Sub

    ''' <summary>
    ''' Resizes the form once it is first shown and relies on oResize, which formLoad_Load created
    ''' during Load.
    ''' </summary>
    Private Sub formLoad_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Handled once: Mono raises Shown again when the form is shown at the end of this handler.
        RemoveHandler Me.Shown, AddressOf formLoad_Shown
        ' The form and each large control are hidden while the size changes, then all made visible
        ' again after the resize object is refreshed.
        Me.Hide()
        'Position form in the center of the screen.
        Me.StartPosition = FormStartPosition.CenterScreen

        ' Screen size is clamped to 1024 x 768. A 1920 x 1080 screen gives 1024 x 768, while 800 x
        ' 600 is kept; a width of 1025 to 1030 or a height of 769 to 770 passes through unchanged.
        Dim kr As Integer = Screen.PrimaryScreen.Bounds.Height()
        If kr > 770 Then kr = 768 'adjust to supported height
        Dim kw As Integer = Screen.PrimaryScreen.Bounds.Width()
        If kw > 1030 Then kw = 1024 'adjust to supported width
        cbSSP2000LBHRelay.Visible = False 'This is needed to sort out the overlapping of defined controls with the screen shot background
        tabCtrlPanel.Visible = False
        Me.Visible = False
        gbButtonPanel.Visible = False
        pnlHelp.Visible = False
        gp2Relay.Visible = False
        MenuStrip1.Visible = False
        btnFSLogo.Visible = False
        txtConnection.Visible = False
        btnEsc.Visible = False

        Me.Size = New Drawing.Size(kw, kr) 'ensure the screen is 1024 x 768 on two screen computer. New size for system recorcs
        ' Refresh is called only after the new Size is assigned, so it works from the clamped
        ' dimensions.
        oResize.Refresh()
        ' Close and minimize move to the right edge, and screenWidth rises from its Load value of
        ' 800, only when the width came out as exactly 1024.
        If kw = 1024 Then
            cmdClose.Location = New Point(1000, 4)
            cmdClose.Size = New Size(20, 18)
            cmdMinimize.Location = New Point(974, 4)
            cmdMinimize.Size = New Size(20, 18)
            screenWidth = 1024
        End If
        cbSSP2000LBHRelay.Visible = True
        tabCtrlPanel.Visible = True
        gbButtonPanel.Visible = True
        pnlHelp.Visible = True
        btnFSLogo.Visible = True
        gp2Relay.Visible = True
        txtConnection.Visible = True
        btnEsc.Visible = True
        MenuStrip1.Visible = True
        Me.Visible = True
        Me.Show()

    End Sub

    ''' <summary>
    ''' Creates the resize object and registers scaling properties by control type. It walks only
    ''' Me.Controls, so controls nested inside panels, group boxes or tab pages are not visited.
    ''' Only the custom push buttons, valdeRo controls, panels, the menu strip and tab controls get
    ''' entries.
    ''' </summary>
    Private Sub formLoad_Load(sender As [Object], e As EventArgs) Handles MyBase.Load
        Dim company_id As String = "<COMPANY_ID>"
        Dim email_address As String = "<LICENSE_EMAIL>"
        Dim security_code As String = "<SECURITY_CODE>"
        oResize = New Brarevia.NetResize(Me, company_id, email_address, security_code)
        oResize.FontResize = True
        oResize.ExcludedControls.Remove(54)

        ' Each If is tested separately, so a control matching more than one type would be
        ' registered once for each.
        For Each c As Object In Me.Controls
            If TypeOf c Is Ctl3dPushButton Then
                oResize.AddControlPropertyFont(c, "FontCaption")
                oResize.AddControlPropertyFont(c, "FontCenterTop")
                oResize.AddControlPropertyFont(c, "FontCenterBottom")
            End If

            If TypeOf c Is valdeRo.valdeRo Then
                oResize.AddControlPropertyFont(c, "FontCaption")
                oResize.AddControlPropertyFont(c, "FontCenterTop")
                oResize.AddControlPropertyFont(c, "FontCenterBottom")
            End If

            If TypeOf c Is System.Windows.Forms.Panel Then
                oResize.AddControlPropertyHeight(c, "Height")
                oResize.AddControlPropertyWidth(c, "Width")
            End If

            If TypeOf c Is System.Windows.Forms.MenuStrip Then
                oResize.AddControlPropertyHeight(c, "Height")
                oResize.AddControlPropertyWidth(c, "Width")
                oResize.AddControlPropertyFont(c, "Font")
            End If

            If TypeOf c Is TabControl Then
                oResize.AddControlPropertyHeight(c, "Height")
                oResize.AddControlPropertyWidth(c, "Width")
                oResize.AddControlPropertyFont(c, "FontCaption")
                oResize.AddControlPropertyFont(c, "FontCenterTop")
                oResize.AddControlPropertyFont(c, "FontCenterBottom")
            End If

        Next
    End Sub

    ''' <summary>
    ''' When the switch is lime, its entry is searched, the other two switches are re-enabled and
    ''' the GoTo turns it red. Otherwise the entry goes to FunctArrayIndex under CBControl_Head, and
    ''' unless overLoadBTN is set the switch turns lime, the other two entries are searched and
    ''' those switches are disabled, so one slide switch is active at a time.
    ''' </summary>
    Private Sub btnSW1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSW1.Click
        If btnSW1.BackColor = Color.Lime Then
            ' SearchTree takes no arguments, and SearchSet and findString are assigned immediately
            ' before every call in these handlers, so each search uses the name set just before
            ' it.
            SearchSet = True
            findString = "Active Slide Switch 1"
            SearchTree()
            btnSW2.Enabled = True
            btnSW3.Enabled = True
        End If
        If btnSW1.BackColor = Color.Lime Then GoTo 60
        treePos = CBControl_Head
        treeChildData = "Active Slide Switch 1"
        FunctArrayIndex(treePos, treeChildData, "")
        ' When overLoadBTN is True the handler leaves before any color or enable change, so the
        ' button keeps its previous color.
        If overLoadBTN = True Then Exit Sub
        btnSW1.BackColor = Color.Lime
        SearchSet = True
        findString = "Active Slide Switch 2"
        SearchTree()
        SearchSet = True
        findString = "Active Slide Switch 3"
        SearchTree()    ''added this SearchSet and findString for slide buttons
        btnSW2.Enabled = False
        btnSW3.Enabled = False
        Exit Sub
60:     btnSW1.BackColor = Color.Red
    End Sub

    ''' <summary>
    ''' Same toggle as btnSW1, with switch 2 as the active entry and switches 1 and 3 as the others.
    ''' </summary>
    Private Sub btnSW2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSW2.Click
        If btnSW2.BackColor = Color.Lime Then
            SearchSet = True
            findString = "Active Slide Switch 2"
            SearchTree()
            btnSW1.Enabled = True
            btnSW3.Enabled = True
        End If
        If btnSW2.BackColor = Color.Lime Then GoTo 60
        treePos = CBControl_Head
        treeChildData = "Active Slide Switch 2"
        FunctArrayIndex(treePos, treeChildData, "")
        If overLoadBTN = True Then Exit Sub
        btnSW2.BackColor = Color.Lime
        SearchSet = True
        findString = "Active Slide Switch 1"
        SearchTree()
        SearchSet = True
        findString = "Active Slide Switch 3"
        SearchTree()
        btnSW1.Enabled = False
        btnSW3.Enabled = False
        Exit Sub
60:     btnSW2.BackColor = Color.Red
    End Sub

    ''' <summary>
    ''' Same toggle as btnSW1, with switch 3 as the active entry and switches 1 and 2 as the others.
    ''' </summary>
    Private Sub btnSW3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSW3.Click
        If btnSW3.BackColor = Color.Lime Then
            SearchSet = True
            findString = "Active Slide Switch 3"
            SearchTree()
            btnSW1.Enabled = True
            btnSW2.Enabled = True
        End If
        If btnSW3.BackColor = Color.Lime Then GoTo 60
        treePos = CBControl_Head
        treeChildData = "Active Slide Switch 3"
        FunctArrayIndex(treePos, treeChildData, "")
        If overLoadBTN = True Then Exit Sub
        btnSW3.BackColor = Color.Lime
        SearchSet = True
        findString = "Active Slide Switch 1"
        SearchTree()
        SearchSet = True
        findString = "Active Slide Switch 2"
        SearchTree()
        btnSW1.Enabled = False
        btnSW2.Enabled = False
        Exit Sub
60:     btnSW3.BackColor = Color.Red
    End Sub

    ''' <summary>
    ''' Plain active buttons follow the slide-switch toggle but touch no other button. Lime means
    ''' search the entry and turn red; otherwise FunctArrayIndex is called and the button turns lime
    ''' unless overLoadBTN is set.
    ''' </summary>
    Private Sub btn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1.Click
        If btn1.BackColor = Color.Lime Then
            SearchSet = True
            findString = "Active Button 1"
            SearchTree()
        End If
        If btn1.BackColor = Color.Lime Then GoTo 70
        treePos = CBControl_Head
        treeChildData = "Active Button 1"
        FunctArrayIndex(treePos, treeChildData, "")
        If overLoadBTN = True Then Exit Sub
        btn1.BackColor = Color.Lime
        Exit Sub
70:     btn1.BackColor = Color.Red
    End Sub

    ''' <summary>
    ''' Same toggle as btn1 for Active Button 2.
    ''' </summary>
    Private Sub btn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn2.Click
        If btn2.BackColor = Color.Lime Then
            SearchSet = True
            findString = "Active Button 2"
            SearchTree()
        End If
        If btn2.BackColor = Color.Lime Then GoTo 70
        treePos = CBControl_Head
        treeChildData = "Active Button 2"
        FunctArrayIndex(treePos, treeChildData, "")
        If overLoadBTN = True Then Exit Sub
        btn2.BackColor = Color.Lime
        Exit Sub
70:     btn2.BackColor = Color.Red
    End Sub

    ''' <summary>
    ''' Same toggle as btn1 for Active Button 3.
    ''' </summary>
    Private Sub btn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn3.Click
        If btn3.BackColor = Color.Lime Then
            SearchSet = True
            findString = "Active Button 3"
            SearchTree()
        End If
        If btn3.BackColor = Color.Lime Then GoTo 70
        treePos = CBControl_Head
        treeChildData = "Active Button 3"
        FunctArrayIndex(treePos, treeChildData, "")
        If overLoadBTN = True Then Exit Sub
        btn3.BackColor = Color.Lime
        Exit Sub
70:     btn3.BackColor = Color.Red
    End Sub

    ''' <summary>
    ''' Same toggle as btn1 for Active Button 4.
    ''' </summary>
    Private Sub btn4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn4.Click
        If btn4.BackColor = Color.Lime Then
            SearchSet = True
            findString = "Active Button 4"
            SearchTree()
        End If
        If btn4.BackColor = Color.Lime Then GoTo 70
        treePos = CBControl_Head
        treeChildData = "Active Button 4"
        FunctArrayIndex(treePos, treeChildData, "")
        If overLoadBTN = True Then Exit Sub
        btn4.BackColor = Color.Lime
        Exit Sub
70:     btn4.BackColor = Color.Red
    End Sub

    ''' <summary>
    ''' Same toggle as btn1 for Active Button 5.
    ''' </summary>
    Private Sub btn5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn5.Click
        If btn5.BackColor = Color.Lime Then
            SearchSet = True
            findString = "Active Button 5"
            SearchTree()
        End If
        If btn5.BackColor = Color.Lime Then GoTo 70
        treePos = CBControl_Head
        treeChildData = "Active Button 5"
        FunctArrayIndex(treePos, treeChildData, "")
        If overLoadBTN = True Then Exit Sub
        btn5.BackColor = Color.Lime
        Exit Sub
70:     btn5.BackColor = Color.Red
    End Sub


    ''' <summary>
    ''' Same toggle as btn1 for Active Button 14.
    ''' </summary>
    Private Sub btn14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn14.Click
        If btn14.BackColor = Color.Lime Then
            SearchSet = True
            findString = "Active Button 14"
            SearchTree()
        End If
        If btn14.BackColor = Color.Lime Then GoTo 70
        treePos = CBControl_Head
        treeChildData = "Active Button 14"
        FunctArrayIndex(treePos, treeChildData, "")
        If overLoadBTN = True Then Exit Sub
        btn14.BackColor = Color.Lime
        Exit Sub
70:     btn14.BackColor = Color.Red
    End Sub

    ''' <summary>
    ''' Same toggle as btn1 for Active Button 15.
    ''' </summary>
    Private Sub btn15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn15.Click
        If btn15.BackColor = Color.Lime Then
            SearchSet = True
            findString = "Active Button 15"
            SearchTree()
        End If
        If btn15.BackColor = Color.Lime Then GoTo 70
        treePos = CBControl_Head
        treeChildData = "Active Button 15"
        FunctArrayIndex(treePos, treeChildData, "")
        If overLoadBTN = True Then Exit Sub
        btn15.BackColor = Color.Lime
        Exit Sub
70:     btn15.BackColor = Color.Red

    End Sub
    'below control the push buttons active selected
    Private Sub cbSlideSW1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSlideSW1.Click

        ' saveData is called while ArrayPosition still points at the previous slot, and
        ' DataTree.LoadTree is called last, after the new slot is set up. Slide switches use
        ' allData slots 1 to 3 and relays use slots 4 to 12, with PIDBtnNum set equal to the slot
        ' number.
        saveData()
        ArrayPosition = 1
        FunctPosition = 0
        ' Switches 1 and 2 use dataOffPos 10 with functionQty 10. Switch 3 uses dataOffPos 0 with
        ' functionQty 20 and also hides cbDimmingLB.
        dataOffPos = 10

        allData(ArrayPosition).MIDhd = 113
        allData(ArrayPosition).CTRLBtn = 1
        gbButtonControl.Visible = False 'disable the function sub controls
        gbButtonActive.Visible = True 'enable the active controls
        gbSiren.Visible = False
        functionQty = 10
        Pattern_Inter("Slide")

        allData(ArrayPosition).PIDBtnNum = 1
        gbButtonConfig.Text = btnSlideSW1.Text
        gbSirenControl.Visible = True
        GbSigShow(4) 'shows signals: lightbar, control head, siren outputs
        DataTree.LoadTree()
    End Sub

    ''' <summary>
    ''' Same setup as slide switch 1, for allData slot 2.
    ''' </summary>
    Private Sub cbSlideSW2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSlideSW2.Click

        saveData()
        ArrayPosition = 2
        FunctPosition = 0
        dataOffPos = 10

        allData(ArrayPosition).MIDhd = 113
        allData(ArrayPosition).CTRLBtn = 1
        gbButtonControl.Visible = False 'disable the function sub controls
        gbButtonActive.Visible = True 'enable the active controls
        gbSiren.Visible = False
        functionQty = 10
        Pattern_Inter("Slide")

        allData(ArrayPosition).PIDBtnNum = 2
        gbButtonConfig.Text = btnSlideSW2.Text
        gbSirenControl.Visible = True
        GbSigShow(4) 'shows signals: lightbar, control head, siren outputs
        DataTree.LoadTree()

    End Sub

    ''' <summary>
    ''' Slide switch 3 uses slot 3 and keeps the slide layout: Pattern_Inter("Slide") and
    ''' GbSigShow(4).
    ''' </summary>
    Private Sub cbSlideSW3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSlideSW3.Click

        saveData() 'comment answer save dialogue
        ArrayPosition = 3
        FunctPosition = 0 'this is index of level 3
        dataOffPos = 0
        allData(ArrayPosition).MIDhd = 113 'master hd of value 113
        allData(ArrayPosition).CTRLBtn = 1
        gbButtonControl.Visible = False 'disable the function sub controls
        cbDimmingLB.Visible = False
        functionQty = 20
        gbButtonActive.Visible = True 'enable the active controls
        Pattern_Inter("Slide")

        allData(ArrayPosition).PIDBtnNum = 3
        gbButtonConfig.Text = btnSlideSW3.Text
        gbSiren.Visible = False
        gbSirenControl.Visible = True
        GbSigShow(4) 'shows signals: lightbar, control head, siren outputs
        DataTree.LoadTree()

    End Sub
    ''' <summary>
    ''' Relay 1 sets up slot 4. Compared with the slide switches, it uses Pattern_Inter("Button")
    ''' instead of "Slide", shows the button-control group in place of the active group, and calls
    ''' GbSigShow(1) instead of GbSigShow(4). Only relays 1 to 5 call relaySiren.
    ''' </summary>
    Private Sub btnRelay1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelay1.Click

        saveData()
        ArrayPosition = 4
        functionQty = 10
        allData(ArrayPosition).MIDhd = 113
        gbButtonControl.Visible = True
        FunctPosition = 0
        dataOffPos = 10

        allData(ArrayPosition).PIDBtnNum = 4
        gbSiren.Visible = False
        gbButtonActive.Visible = False
        Pattern_Inter("Button")

        ' Visibility changes only for the controls named in this handler. Any other control keeps
        ' the state left by an earlier handler or by the called routines; for example, a cmbTimer
        ' hidden by relay 6 is shown again here.
        cbStandBy.Visible = True
        rbExclusive.Visible = True
        gbButtonConfig.Text = btnRelay1.Text
        gbSweepControl.Visible = True
        relaySiren() 'call function
        cbPowerUp.Visible = True
        cbManualSweep.Visible = False
        GbSigShow(1) 'show the signal diagram for triggger 1
        DataTree.LoadTree()
        cmbTimer.Visible = True

    End Sub

    ''' <summary>
    ''' Relay 2, slot 5, follows relay 1 but leaves the visibility of cbStandBy, rbExclusive and
    ''' gbSiren as it found it.
    ''' </summary>
    Private Sub btnRelay2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelay2.Click

        saveData()
        ArrayPosition = 5
        functionQty = 10 'for the paging array
        allData(ArrayPosition).MIDhd = 113
        gbButtonControl.Visible = True
        FunctPosition = 0
        dataOffPos = 10

        allData(ArrayPosition).PIDBtnNum = 5
        gbButtonActive.Visible = False
        Pattern_Inter("Button")
        relaySiren()

        gbButtonConfig.Text = btnRelay2.Text
        gbSweepControl.Visible = True
        cbPowerUp.Visible = True
        cbManualSweep.Visible = False
        GbSigShow(1) 'show the signal diagram for triggger 1
        DataTree.LoadTree()
        cmbTimer.Visible = True
    End Sub

    ''' <summary>
    ''' Relay 3, slot 6, follows relay 2.
    ''' </summary>
    Private Sub btnRelay3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelay3.Click

        saveData()
        ArrayPosition = 6
        functionQty = 10 'for the paging array
        allData(ArrayPosition).MIDhd = 113
        gbButtonControl.Visible = True
        FunctPosition = 0
        dataOffPos = 10

        allData(ArrayPosition).PIDBtnNum = 6
        gbButtonActive.Visible = False
        Pattern_Inter("Button")
        relaySiren()
        gbButtonConfig.Text = btnRelay3.Text
        gbSweepControl.Visible = True
        cbPowerUp.Visible = True
        cbManualSweep.Visible = False
        GbSigShow(1) 'show the signal diagram for triggger 1
        DataTree.LoadTree()
        cmbTimer.Visible = True
    End Sub

    ''' <summary>
    ''' Relay 4, slot 7, follows relay 2.
    ''' </summary>
    Private Sub btnRelay4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelay4.Click

        saveData()
        ArrayPosition = 7
        FunctPosition = 0
        allData(ArrayPosition).MIDhd = 113
        gbButtonControl.Visible = True
        functionQty = 10
        dataOffPos = 10

        allData(ArrayPosition).PIDBtnNum = 7
        gbButtonActive.Visible = False
        Pattern_Inter("Button")
        relaySiren()
        gbButtonConfig.Text = btnRelay4.Text
        gbSweepControl.Visible = True
        cbPowerUp.Visible = True
        cbManualSweep.Visible = False
        GbSigShow(1) 'show the signal diagram for triggger 1
        DataTree.LoadTree()
        cmbTimer.Visible = True
    End Sub

    ''' <summary>
    ''' Relay 5, slot 8, follows relay 2; it calls relaySiren after gbSweepControl is shown.
    ''' </summary>
    Private Sub btnRelay5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelay5.Click

        saveData()
        ArrayPosition = 8
        FunctPosition = 0
        allData(ArrayPosition).MIDhd = 113
        gbButtonControl.Visible = True
        functionQty = 10
        dataOffPos = 10

        allData(ArrayPosition).PIDBtnNum = 8
        gbButtonActive.Visible = False
        Pattern_Inter("Button")

        gbButtonConfig.Text = btnRelay5.Text
        gbSweepControl.Visible = True
        relaySiren()
        cbPowerUp.Visible = True
        cbManualSweep.Visible = False
        GbSigShow(1) 'show the signal diagram for triggger 1
        DataTree.LoadTree()
        cmbTimer.Visible = True

    End Sub

    ''' <summary>
    ''' Relay 6, slot 9, skips relaySiren and hides the timer radio buttons and cmbTimer. cmbTimer
    ''' stays hidden until one of relays 1 to 5 shows it again.
    ''' </summary>
    Private Sub btnRelay6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelay6.Click
        saveData()
        ArrayPosition = 9
        functionQty = 10
        allData(ArrayPosition).MIDhd = 113
        gbButtonControl.Visible = True
        FunctPosition = 0
        dataOffPos = 10

        allData(ArrayPosition).PIDBtnNum = 9
        gbButtonActive.Visible = False
        Pattern_Inter("Button")

        rbSecurityTimer.Visible = False
        rbTimer.Visible = False

        cmbTimer.Visible = False
        gbButtonConfig.Text = btnRelay6.Text
        gbSweepControl.Visible = True
        cbStandBy.Visible = True
        cbPowerUp.Visible = True
        cbManualSweep.Visible = False
        rbExclusive.Visible = True
        GbSigShow(1) 'show the signal diagram for triggger 1
        DataTree.LoadTree()

    End Sub


    ''' <summary>
    ''' Relay 7, slot 10, also shows gbSirenControl at (362, 120) and hides cbSirenDependent. Only
    ''' relays 7 and 8 set that Location, so the group stays at that point after any later handler
    ''' runs.
    ''' </summary>
    Private Sub btnRelay7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelay7.Click
        saveData()
        ArrayPosition = 10
        FunctPosition = 0
        allData(ArrayPosition).MIDhd = 113
        gbButtonControl.Visible = True
        functionQty = 10
        dataOffPos = 10
        Pattern_Inter("Button")
        gbButtonActive.Visible = False
        gbSweepControl.Visible = True
        gbSirenControl.Visible = True

        rbSecurityTimer.Visible = False
        rbTimer.Visible = False
        cmbTimer.Visible = False
        cbSirenDependent.Visible = False
        cbPowerUp.Visible = True
        cbManualSweep.Visible = False
        gbSirenControl.Location = New Point(362, 120)
        allData(ArrayPosition).PIDBtnNum = 10
        gbButtonConfig.Text = btnRelay7.Text
        rbExclusive.Visible = True

        GbSigShow(1) 'show the signal diagram for triggger 1
        DataTree.LoadTree()

    End Sub

    ''' <summary>
    ''' Relay 8 repeats relay 7's layout for slot 11, setting gbButtonConfig.Text before
    ''' Pattern_Inter is called.
    ''' </summary>
    Private Sub btnRelay8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelay8.Click

        saveData()
        ArrayPosition = 11
        FunctPosition = 0
        allData(ArrayPosition).MIDhd = 113
        gbButtonControl.Visible = True
        functionQty = 10
        dataOffPos = 10
        allData(ArrayPosition).PIDBtnNum = 11

        gbButtonActive.Visible = False
        gbButtonConfig.Text = btnRelay8.Text
        Pattern_Inter("Button")
        gbSirenControl.Location = New Point(362, 120)

        rbSecurityTimer.Visible = False
        rbTimer.Visible = False
        cmbTimer.Visible = False

        gbSirenControl.Visible = True
        gbSweepControl.Visible = True
        cbSirenDependent.Visible = False
        cbPowerUp.Visible = True
        cbManualSweep.Visible = False
        GbSigShow(1) 'show the signal diagram for triggger 1
        rbExclusive.Visible = True
        DataTree.LoadTree()


    End Sub


    ''' <summary>
    ''' Relay 9 sets up slot 12, the highest slot these handlers use. It matches relay 6 except that
    ''' it does not make cbStandBy visible.
    ''' </summary>
    Private Sub btnRelay9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelay9.Click

        saveData()
        ArrayPosition = 12
        FunctPosition = 0
        allData(ArrayPosition).MIDhd = 113
        gbButtonControl.Visible = True
        functionQty = 10

        dataOffPos = 10
        allData(ArrayPosition).PIDBtnNum = 12
        gbButtonActive.Visible = False
        Pattern_Inter("Button")

        rbSecurityTimer.Visible = False
        rbTimer.Visible = False
        cmbTimer.Visible = False
        gbButtonConfig.Text = btnRelay9.Text
        gbSweepControl.Visible = True
        cbPowerUp.Visible = True
        cbManualSweep.Visible = False
        rbExclusive.Visible = True
        GbSigShow(1) 'show the signal diagram for triggger 1
        DataTree.LoadTree()

    End Sub

End Class
