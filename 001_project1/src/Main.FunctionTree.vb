' Event handlers and helpers for the main form keep the button-configuration tree BtnCfgView in
' step with the function checkboxes and signal-step combo boxes, and timers refresh the window
' controls, a progress bar, a send flag and the control-head connection status. Entries are added
' through FunctArrayIndex and removed through SearchTree, which acts only after the caller sets
' SearchSet to True and findString to the text to delete. Both keep the shared counter
' funcPosition, and an add that would pass functionQty is refused with overLoadBTN set to True, so
' callers check that flag before marking their control as selected. ButtonFuctionScan recounts
' funcPosition from the tree. Timer3 pings the configured control-head address and updates the
' status text and menu items.
Imports System.IO.Ports
Imports Microsoft.Win32
Imports System.Xml.XPath
Imports System.Diagnostics
Imports System.Net.Sockets
Imports System.Math
Imports System.Management
Imports System.Net.NetworkInformation


Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Toggles the rear cruise entry. If the box is Checked on entry, the entry is removed and the
    ''' box ends Unchecked. If it is Unchecked, the entry is added and the box ends Checked, unless
    ''' the add is refused.
    ''' </summary>
    Private Sub cbSpecRSMCruiseLight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSpecRSMCruiseLight.Click

        If cbSpecRSMCruiseLight.CheckState = CheckState.Checked Then
            SearchSet = True
            findString = "CN SignalMaster Rear Cruise"
            SearchTree()
        End If

        ' After the removal branch the box is still Checked, so this test fails and the Else
        ' clears it. An Indeterminate state also falls to the Else and ends Unchecked.
        If cbSpecRSMCruiseLight.CheckState = CheckState.Unchecked Then
            treePos = CBSpectraLux
            ILSParent = "CN SignalMaster Rear" 'first boot reads all connectors as rear
            ' The entry goes under the "CN SignalMaster Rear" child of CBSpectraLux. If that child
            ' is missing, the parent text is added instead.
            treeChildData = "CN SignalMaster Rear Cruise"
            FunctArrayIndex(treePos, ILSParent, treeChildData)
            ' On a refused add the handler returns before the state is set, so the box stays
            ' Unchecked and matches the tree.
            If overLoadBTN = True Then
                Exit Sub
            End If
            cbSpecRSMCruiseLight.CheckState = CheckState.Checked
        Else
            cbSpecRSMCruiseLight.CheckState = CheckState.Unchecked
        End If
    End Sub
    ''' <summary>
    ''' Same toggle as the cruise handler, for the rear dimming entry under the same rear parent.
    ''' </summary>
    Private Sub cbSpecRSMDimming_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSpecRSMDimming.Click

        If cbSpecRSMDimming.CheckState = CheckState.Checked Then
            SearchSet = True
            findString = "CN SignalMaster Rear Dimming"
            SearchTree()
        End If

        If cbSpecRSMDimming.CheckState = CheckState.Unchecked Then
            treePos = CBSpectraLux
            ILSParent = "CN SignalMaster Rear" 'first boot reads all connectors as rear
            treeChildData = "CN SignalMaster Rear Dimming"
            FunctArrayIndex(treePos, ILSParent, treeChildData)
            If overLoadBTN = True Then
                Exit Sub
            End If
            cbSpecRSMDimming.CheckState = CheckState.Checked
        Else
            cbSpecRSMDimming.CheckState = CheckState.Unchecked
        End If
    End Sub
    ''' <summary>
    ''' Same toggle as the cruise handler, for the rear cutoff entry.
    ''' </summary>
    Private Sub cbSpecRSMRLCutoff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSpecRSMRLCutoff.Click

        If cbSpecRSMRLCutoff.CheckState = CheckState.Checked Then
            'check if selected item is equal to any functions in the array

            SearchSet = True
            findString = "CN SignalMaster Rear Cutoff"
            SearchTree()

        End If

        If cbSpecRSMRLCutoff.CheckState = CheckState.Unchecked Then
            treePos = CBSpectraLux
            ILSParent = "CN SignalMaster Rear" 'first boot reads all connectors as rear
            treeChildData = "CN SignalMaster Rear Cutoff"
            FunctArrayIndex(treePos, ILSParent, treeChildData)
            If overLoadBTN = True Then
                Exit Sub
            End If
            cbSpecRSMRLCutoff.CheckState = CheckState.Checked
        Else
            cbSpecRSMRLCutoff.CheckState = CheckState.Unchecked
        End If
    End Sub
    ''' <summary>
    ''' Same toggle for the work-light entry, which is also placed under the "CN SignalMaster Rear"
    ''' parent.
    ''' </summary>
    Private Sub cbSpecRSMWorkLight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSpecRSMWorkLight.Click
        If cbSpecRSMWorkLight.CheckState = CheckState.Checked Then
            SearchSet = True
            findString = "CN SignalMaster Work Light"
            SearchTree()
        End If
        If cbSpecRSMWorkLight.CheckState = CheckState.Unchecked Then
            treePos = CBSpectraLux
            ILSParent = "CN SignalMaster Rear" 'first boot reads all connectors as rear
            treeChildData = "CN SignalMaster Work Light"
            FunctArrayIndex(treePos, ILSParent, treeChildData)
            If overLoadBTN = True Then
                Exit Sub
            End If
            cbSpecRSMWorkLight.CheckState = CheckState.Checked
        Else
            cbSpecRSMWorkLight.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Swaps this step's entry under the CBSignalMaster parent for the newly selected item. The
    ''' flag is cleared after the removal, so the add below runs on the same call.
    ''' </summary>
    Private Sub cbSigStep1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSigStep1.SelectedIndexChanged

        Dim selectedCB As String
        Dim parentData As Integer

        ' A true flag means an earlier selection from this box, kept in its Tag, was added to the
        ' tree. Only that one is removed before the new selection is added, so the other boxes'
        ' steps stay.
        If Sig1Flag = True Then
            SearchSet = True
            findString = cbSigStep1.Tag
            SearchTree()
            Sig1Flag = False
        End If

        If Sig1Flag = False Then

            parentData = CBSignalMaster
            selectedCB = cbSigStep1.SelectedItem
            ' Choosing "None" leaves the step empty: the old entry is already removed and the flag
            ' stays False, so the next change has nothing to remove.
            If selectedCB = "None" Then
                Exit Sub
            End If
            ' An empty second argument makes FunctArrayIndex add the selection directly as a child
            ' of the parent.
            FunctArrayIndex(parentData, selectedCB, "")
            ' When the add is refused, the flag stays False and the Tag keeps a name that is no
            ' longer in the tree, so the next change skips the removal.
            If overLoadBTN = True Then
                Exit Sub
            End If
            ' The Tag records exactly what was added, so the next change can find and remove it by
            ' text.
            cbSigStep1.Tag = selectedCB
            Sig1Flag = True
        End If
    End Sub
    ''' <summary>
    ''' Same swap as step 1, using Sig3Flag and this box's Tag.
    ''' </summary>
    Private Sub cbSigStep3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSigStep3.SelectedIndexChanged

        Dim selectedCB As String
        Dim parentData As Integer
        If Sig3Flag = True Then
            'check if selected item is equal to any functions in the array
            SearchSet = True
            findString = cbSigStep3.Tag
            SearchTree()
            Sig3Flag = False
        End If
        If Sig3Flag = False Then
            parentData = CBSignalMaster
            selectedCB = cbSigStep3.SelectedItem
            If selectedCB = "None" Then
                Exit Sub
            End If
            FunctArrayIndex(parentData, selectedCB, "")
            If overLoadBTN = True Then
                Exit Sub
            End If
            cbSigStep3.Tag = selectedCB
            Sig3Flag = True
        End If
    End Sub
    ''' <summary>
    ''' Same swap as step 1, using Sig4Flag and this box's Tag.
    ''' </summary>
    Private Sub cbSigStep4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSigStep4.SelectedIndexChanged

        Dim selectedCB As String
        Dim parentData As Integer
        If Sig4Flag = True Then
            SearchSet = True
            findString = cbSigStep4.Tag
            SearchTree()
            Sig4Flag = False
        End If
        If Sig4Flag = False Then
            parentData = CBSignalMaster
            selectedCB = cbSigStep4.SelectedItem
            If selectedCB = "None" Then
                Exit Sub
            End If
            FunctArrayIndex(parentData, selectedCB, "")
            If overLoadBTN = True Then
                Exit Sub
            End If
            cbSigStep4.Tag = selectedCB
            Sig4Flag = True
        End If
    End Sub
    ''' <summary>
    ''' Same swap as step 1, using Sig2Flag and this box's Tag.
    ''' </summary>
    Private Sub cbSigStep2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSigStep2.SelectedIndexChanged
        Dim selectedCB As String
        Dim parentData As Integer
        If Sig2Flag = True Then
            SearchSet = True
            findString = cbSigStep2.Tag
            SearchTree()
            Sig2Flag = False
        End If
        If Sig2Flag = False Then
            parentData = CBSignalMaster
            selectedCB = cbSigStep2.SelectedItem
            If selectedCB = "None" Then
                Exit Sub
            End If
            FunctArrayIndex(parentData, selectedCB, "")
            If overLoadBTN = True Then
                Exit Sub
            End If
            cbSigStep2.Tag = selectedCB
            Sig2Flag = True
        End If
    End Sub

    ''' <summary>
    ''' On the first tick after MinimizeFlag is set while the window is Normal, the close and
    ''' minimize buttons are placed for a 1024- or 800-pixel screen width. Any other width leaves
    ''' them where they are, but the flag is still cleared.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If MinimizeFlag = True And Me.WindowState = FormWindowState.Normal Then

            If screenWidth = 1024 Then
                cmdClose.Location = New Point(1000, 4)
                cmdClose.Size = New Size(20, 18)
                cmdMinimize.Location = New Point(974, 4)
                cmdMinimize.Size = New Size(20, 18)
                gbButtonControl.Refresh()
            End If
            If screenWidth = 800 Then
                cmdClose.Location = New Point(775, 4)
                cmdClose.Size = New Size(18, 16)
                cmdMinimize.Location = New Point(752, 4)
                cmdMinimize.Size = New Size(18, 16)
            End If

            MinimizeFlag = False
        End If

        'progress bar timer
        ProgressTimer = ProgressTimer - 1
        ' The bar is reset only on the tick where the counter lands exactly on 0 and the bar is at
        ' 100. It then stays at 0 until something else changes ProgressTimer, because the next
        ' tick takes it below zero.
        If ProgressTimer = 0 Then
            Application.DoEvents()

            If ProgressBar1.Value = 100 Then
                ProgressTimer = 0
                ProgressBar1.Value = 0
            Else
                Exit Sub
            End If
        Else
            Exit Sub
        End If
    End Sub
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        ' Counts down from 4 and reloads, so sendFlag is raised every fourth tick. This handler
        ' never clears the flag.
        timerPop = timerPop - 1

        If timerPop = 0 Then
            Application.DoEvents()
            timerPop = 4
            sendFlag = True
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Runs the connection check once every 20 ticks. isConnected changes only when an Ethernet
    ''' adapter has the control head's address as gateway; otherwise it keeps the result of the previous poll.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        ' Declared once per tick and starts False. After any matching gateway answers a ping, the
        ' flag stays True for the rest of this tick, even when a later ping is skipped.
        Dim ping4Flag As Boolean
        ' With the reload to 20 at the end, the body below runs on every twentieth tick.
        ipPollTimer = ipPollTimer - 1
        If ipPollTimer = 0 Then
            TextBox1.Text = ""
            Dim properties As IPGlobalProperties = IPGlobalProperties.GetIPGlobalProperties()

            ' The host name is logged only when it differs from the last one seen, so repeated
            ' polls do not flood the trace.
            If computerName <> properties.HostName Then
                computerName = properties.HostName
                Trace.TraceInformation("Computer Name : " + properties.HostName)
            End If

            Dim adapters As NetworkInterface() = NetworkInterface.GetAllNetworkInterfaces()
            Dim adapter As NetworkInterface
            For Each adapter In adapters
                ' Only Ethernet adapters are examined. Gateways on other adapter types never
                ' change isConnected.
                If adapter.NetworkInterfaceType = System.Net.NetworkInformation.NetworkInterfaceType.Ethernet Then
                    Dim gateway As GatewayIPAddressInformation
                    For Each gateway In adapter.GetIPProperties.GatewayAddresses
                        ' ipHost is overwritten for every gateway, so after the loop it holds the
                        ' last gateway examined, matching or not.
                        ipHost = gateway.Address.ToString
                        If ipHost <> My.Settings.ControlHeadAddress Then
                        Else
                            ' When the network is unavailable, no ping is sent and ping4Flag keeps
                            ' its earlier value for this tick.
                            If My.Computer.Network.IsAvailable Then
                                ping4Flag = My.Computer.Network.Ping(My.Settings.ControlHeadAddress)
                            End If

                            If ping4Flag = True Then
                                isConnected = True
                                ' While errorFlag is True, a successful ping still sets
                                ' isConnected but sends no revision request and leaves the menu
                                ' items as they are.
                                If errorFlag = False Then
                                    If firstPass = False Then
                                        firstPass = True
                                        Trace.TraceInformation("Static ipHost set")
                                    End If
                                    TextBox1.Text = "Connecting...."
                                    ' chRevision is set to a placeholder before the revision
                                    ' request, so the connected message below is shown only after
                                    ' chRevision and responseData agree.
                                    chRevision = "connecting"
                                    Call TCPFunction("Receive_Revision")
                                    ToolStripMenuItem10.Enabled = True
                                    ToolStripMenuItem11.Enabled = True
                                    ToolStripMenuItem12.Enabled = True
                                End If
                            Else
                                isConnected = False 'set not connected timer starts when it is actually connected 
                            End If
                        End If
                    Next
                End If
            Next
            ' These tests run in order and each may overwrite TextBox1, so the last match wins.
            ' For example, VersionOneCHFlag True with an empty responseData ends on "Not Connected
            ' to Control Head." and the menu items disabled.
            If isConnected = True Then
                If chRevision = responseData Then
                    If responseData <> "" Then
                        TextBox1.Text = "Connected to " + connectionControlHDType + " Control Head." & Environment.NewLine & Environment.NewLine & chRevision
                        txtConnection.Text = ""
                        ToolStripMenuItem10.Enabled = True
                        ToolStripMenuItem11.Enabled = True
                        ToolStripMenuItem12.Enabled = True
                    End If
                End If
                If VersionOneCHFlag = True Then
                    TextBox1.Text = "Connected To " + connectionControlHDType + " Control Head." & Environment.NewLine & Environment.NewLine & chRevision
                    txtConnection.Text = ""
                End If
                If responseData = "" Then
                    TextBox1.Text = "Not Connected to Control Head."
                    TextBox2.Text = ""
                    ToolStripMenuItem10.Enabled = False
                    ToolStripMenuItem11.Enabled = False
                    ToolStripMenuItem12.Enabled = False
                End If
            End If
            ' Also reached when no Ethernet gateway matched on any poll so far, because
            ' isConnected then keeps its starting value.
            If isConnected = False Then
                TextBox1.Text = "Control head not found."
                TextBox2.Text = ""
                ToolStripMenuItem10.Enabled = False
                ToolStripMenuItem11.Enabled = False
                ToolStripMenuItem12.Enabled = False
            End If
            ipPollTimer = 20
        End If
    End Sub
    ''' <summary>
    ''' Hover and leave both show the same text, built from chString rather than chRevision, and
    ''' only once chRevision is not empty.
    ''' </summary>
    Private Sub TextBox1_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.MouseHover
        If isConnected = True Then
            If chRevision <> "" Then
                TextBox1.Text = ""
                ' Clearing first makes this concatenation the same as a plain assignment.
                TextBox1.Text = TextBox1.Text + "Connected to " + connectionControlHDType + " Control Head." & Environment.NewLine & Environment.NewLine & chString
            End If
        End If
    End Sub
    Private Sub TextBox1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.MouseLeave
        If isConnected = True Then
            If chRevision <> "" Then
                TextBox1.Text = ""
                TextBox1.Text = TextBox1.Text + "Connected to " + connectionControlHDType + " Control Head." & Environment.NewLine & Environment.NewLine & chString
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills records 1 through ArraySize of allData with defaults. Record 0 is not touched. It then
    ''' loads the saved data, computes the upload checksum and loads the siren state, in that order.
    ''' </summary>
    Private Sub InitializeDataArray()
        ArrayPosition = 1
        While ArrayPosition <= ArraySize
            ' Initialize Data
            allData(ArrayPosition).funcData = New FunctionData(20) {}
            allData(ArrayPosition).MIDhd = 255
            ' Each record holds its own index as PIDBtnNum. All its other byte fields, and all 21
            ' function entries, start at 255.
            allData(ArrayPosition).PIDBtnNum = ArrayPosition
            allData(ArrayPosition).CTRLBtn = 255
            allData(ArrayPosition).TMRBtn = 255
            allData(ArrayPosition).CHKSum = 255
            allData(ArrayPosition).Reserve1 = 255
            allData(ArrayPosition).Reserve2 = 255
            allData(ArrayPosition).Reserve3 = 255
            FunctPosition = 0
            While FunctPosition <= 20
                allData(ArrayPosition).funcData(FunctPosition).functMID = 255
                allData(ArrayPosition).funcData(FunctPosition).functPID = 255
                allData(ArrayPosition).funcData(FunctPosition).functData = 255
                allData(ArrayPosition).funcData(FunctPosition).functckSum = 255
                FunctPosition = FunctPosition + 1
            End While
            ArrayPosition = ArrayPosition + 1
        End While

        ' FunctPosition and ArrayPosition are shared fields, so they are put back to 0 and 1 for
        ' the routines that use them after this one.
        FunctPosition = 0
        Call XMLReadNew()
        Call TotalUploadCkSum()
        ArrayPosition = 1
        Call LoadSirenState()
    End Sub
    ''' <summary>
    ''' Adds one function to the tree and counts it in funcPosition. With an empty childData2,
    ''' childData becomes a new child of parent node parentData. Otherwise childData2 is placed
    ''' under the first existing child whose text equals childData.
    ''' </summary>
    Public Sub FunctArrayIndex(ByVal parentData As Integer, ByVal childData As String, ByVal childData2 As String)
        ' The count is raised before the limit check and lowered again on refusal. With
        ' functionQty of 8, a ninth add makes funcPosition 9, equal to 8 + 1, and is refused.
        funcPosition = funcPosition + 1
        If funcPosition = functionQty + 1 Then
            Dim msg As String = "A Maximum of " & CStr(functionQty) & " Functions allowed Per Button" ' Define message.
            Dim style As MsgBoxStyle = Microsoft.VisualBasic.MsgBoxStyle.OkOnly   ' Show OK button.
            Dim title As String = "Button Function Overload"  ' Define title.
            MsgBox(msg, style, title)
            funcPosition = funcPosition - 1
            overLoadBTN = True
            Exit Sub
        End If

        Dim subNode As Object
        ' overLoadBTN is cleared on each successful path, so a refusal is seen only by the caller
        ' that caused it.
        If childData2 <> "" Then
            subNode = New System.Windows.Forms.TreeNode(childData2)
            overLoadBTN = False
            ' subNode is a new node with no children, so temp is always 0 and every child of the parent
            ' is compared.
            Dim temp As Object = subNode.Nodes.Count
            'search 
            Dim i As Integer
            ' When the parent has no children, the bound is -1 and the loop does not run, so the
            ' code falls through to the plain add below.
            For i = 0 To temp + BtnCfgView.Nodes(parentData).Nodes.Count - 1
                Try
                    node = BtnCfgView.Nodes(parentData).Nodes(i)
                Catch ex As Exception
                    Trace.TraceError(ex.ToString)
                End Try
                ' Only the first child with matching text gets the new grandchild, and the method
                ' returns at once without adding childData again.
                If childData = node.Text Then
                    i = node.Index
                    BtnCfgView.Nodes(parentData).Nodes(i).Nodes.Add(childData2)
                    BtnCfgView.ExpandAll()
                    Exit Sub
                End If
            Next
        End If
        ' node is a shared form field, so this overwrites whatever the search loop left in it.
        node = New System.Windows.Forms.TreeNode(childData)
        overLoadBTN = False
        BtnCfgView.Nodes(parentData).Nodes.Add(node)
        BtnCfgView.ExpandAll()

    End Sub
    ''' <summary>
    ''' Recounts funcPosition from the tree so that it matches the entries actually present, such as
    ''' after the tree was loaded or edited.
    ''' </summary>
    Public Sub ButtonFuctionScan()
        funcPosition = 0
        Dim e1 As System.Windows.Forms.TreeNode
        ' Root node 0 is skipped here, though SearchTree does search it.
        For parentNode = 1 To maxParentNode - 1
            e1 = BtnCfgView.Nodes(parentNode)
            Dim q1 As Integer = e1.Nodes.Count
            'isert holder
            Dim tt As Integer
            ' The bound is two past the child count, but q1 falls by one on each pass and the q1 =
            ' 0 test ends the loop after exactly the original number of children. With 3 children,
            ' tt runs 0, 1 and 2, and at tt = 3 q1 is 0.
            For tt = 0 To q1 + 1
                'is prent empty?
                If BtnCfgView.Nodes(parentNode) Is Nothing Then
                    Exit For
                End If
                If e1.Nodes.Count < 1 Then
                    Exit For
                End If
                If q1 = 0 Then
                    Exit For
                End If

                relayChildArray = 0
                Dim xx1 As System.Windows.Forms.TreeNode
                If BtnCfgView.Nodes(parentNode).Nodes.Item(tt) IsNot Nothing Then
                    Try
                        xx1 = BtnCfgView.Nodes(parentNode).Nodes.Item(tt)
                    Catch ex As Exception
                        Trace.TraceError(ex.ToString)
                    End Try
                Else
                    Exit Sub
                End If

                ' Children count as functions only under roots 2, 4, 5 and 6. For example, one
                ' child under root 2 with two grandchildren, plus a second child with none, adds 1
                ' + 2 + 1 = 4.
                If parentNode > 1 And parentNode < 7 And parentNode <> 3 Then
                    funcPosition = funcPosition + 1
                End If
                'upper chile
                Dim c1 = BtnCfgView.Nodes(parentNode).Nodes.Item(tt)
                grandchildCount = c1.Nodes.Count

                'inner Child
                Dim tc As Integer
                For tc = 0 To grandchildCount - 1
                    If c1.Nodes.Count < 1 Then
                        Exit For
                    End If
                    If grandchildCount = 0 Then
                        Exit For
                    End If
                    ' Grandchildren under the two relay roots are never counted. Under any other
                    ' root they are counted even where the child itself is not.
                    If parentNode = CBRelay Then
                        Exit For
                    End If
                    If parentNode = CBExternal_Relay Then
                        Exit For
                    End If

                    If Not BtnCfgView.Nodes(parentNode).Nodes.Item(tt).Nodes.Item(tc) Is Nothing Then
                        funcPosition = funcPosition + 1
                    End If
                Next tc
                q1 = q1 - 1

            Next tt

        Next parentNode
    End Sub
    ''' <summary>
    ''' With SearchSet True, removes the first child or grandchild whose text equals findString and
    ''' lowers funcPosition by one. With SearchSet False, passes the text of every child and
    ''' grandchild to FunctionLookUp. SearchSet is not reset here, so each caller sets it before
    ''' calling.
    ''' </summary>
    Public Sub SearchTree()
        For parentNode = 0 To maxParentNode - 1
            Dim e1 As System.Windows.Forms.TreeNode
            e1 = BtnCfgView.Nodes(parentNode)
            'count the number of root nodes in use
            Dim q1 As Integer = e1.Nodes.Count
            'isert holder
            Dim tt As Integer
            ' Uses the same countdown on q1 as ButtonFuctionScan, so each child of the root is
            ' visited once.
            For tt = 0 To q1 + 1
                If BtnCfgView.Nodes(parentNode) Is Nothing Then
                    Exit For
                End If
                If e1.Nodes.Count < 1 Then
                    Exit For
                End If
                If q1 = 0 Then
                    Exit For
                End If

                ' relayChildArray is reset for each child, so under the relay roots it is raised
                ' to at most 1 before the next reset.
                relayChildArray = 0
                Dim xx1 As System.Windows.Forms.TreeNode
                If BtnCfgView.Nodes(parentNode).Nodes.Item(tt) IsNot Nothing Then
                    If SearchSet = False Then
                        xx1 = BtnCfgView.Nodes(parentNode).Nodes.Item(tt)
                        ' Each child's text is looked up before its grandchildren, so
                        ' FunctionLookUp sees entries in tree order.
                        FunctionLookUp(xx1.Text)
                        Dim c1 = BtnCfgView.Nodes(parentNode).Nodes.Item(tt)
                        grandchildrenLeft = c1.Nodes.Count 'check number of branches
                        Dim tc As Integer
                        ' Same countdown pattern. With 3 grandchildren, grandchildrenLeft falls 3, 2,
                        ' 1, and the test at 0 stops the loop before tc reaches the bound of 3.
                        For tc = 0 To grandchildrenLeft
                            If c1.Nodes.Count < 1 Then
                                Exit For
                            End If
                            If grandchildrenLeft = 0 Then
                                Exit For
                            End If
                            If Not BtnCfgView.Nodes(parentNode).Nodes.Item(tt).Nodes.Item(tc) Is Nothing Then
                                Dim d1 = BtnCfgView.Nodes(parentNode).Nodes.Item(tt).Nodes.Item(tc)
                                FunctionLookUp(d1.Text)
                            End If
                            grandchildrenLeft = grandchildrenLeft - 1
                        Next tc

                        If parentNode = CBRelay Then
                            relayChildArray = relayChildArray + 1
                        End If
                        If parentNode = CBExternal_Relay Then
                            relayChildArray = relayChildArray + 1
                        End If
                    End If
                    If SearchSet = True Then
                        Dim b2 As System.Windows.Forms.TreeNode
                        b2 = BtnCfgView.Nodes(parentNode).Nodes.Item(tt)
                        Dim x1 As String
                        x1 = b2.Text
                        ' Children are checked before their grandchildren. Only the first match in
                        ' tree order is removed, so a duplicate text stays until a later call.
                        If x1 = findString Then
                            BtnCfgView.Nodes(parentNode).Nodes.Remove(b2)
                            ' overLoadBTN is cleared only when the count was 8 just before this
                            ' removal.
                            If funcPosition = 8 Then
                                overLoadBTN = False
                            End If
                            funcPosition = funcPosition - 1
                            Exit Sub
                        End If
                        'upper chile
                        Dim c1 = BtnCfgView.Nodes(parentNode).Nodes.Item(tt)
                        grandchildCount = c1.Nodes.Count 'check number of branches
                        'inner Child
                        Dim tc As Integer
                        ' A grandchild matches only if its parent child did not. Removing it
                        ' detaches it from that child, and the method returns before the loop runs
                        ' on stale indexes.
                        For tc = 0 To grandchildCount - 1
                            If c1.Nodes.Count < 1 Then
                                Exit For
                            End If
                            If grandchildCount = 0 Then
                                Exit For
                            End If
                            If Not BtnCfgView.Nodes(parentNode).Nodes.Item(tt).Nodes.Item(tc) Is Nothing Then
                                Dim d2 As System.Windows.Forms.TreeNode
                                d2 = BtnCfgView.Nodes(parentNode).Nodes.Item(tt).Nodes.Item(tc)
                                x1 = d2.Text
                                If x1 = findString Then
                                    BtnCfgView.Nodes(parentNode).Nodes.Item(tt).Nodes.Item(tc).Remove()
                                    If funcPosition = 8 Then
                                        overLoadBTN = False
                                    End If
                                    funcPosition = funcPosition - 1
                                    Exit Sub
                                End If
                            End If
                        Next tc
                    End If
                End If
                q1 = q1 - 1
            Next tt
        Next parentNode
    End Sub
    ''' <summary>
    ''' Leaves the given root with exactly one child, buttonControlChild. Existing children are
    ''' removed one per call, with a recursive call after each, until the root is empty and the new
    ''' child is added.
    ''' </summary>
    Public Sub ButonControl(ByVal buttonControlParent As Integer, ByVal buttonControlChild As String)
        'check that Sig is empty and chack fro removold
        Dim e1 As System.Windows.Forms.TreeNode
        e1 = BtnCfgView.Nodes(buttonControlParent)
        If e1.Nodes.Count < 1 Then
            BtnCfgView.Nodes(buttonControlParent).Nodes.Add(buttonControlChild)
            BtnCfgView.ExpandAll()
        Else
            Dim b1 As System.Windows.Forms.TreeNode
            ' Each recursion removes the first child, so the depth equals the number of children
            ' present. Three old children mean three removals, then one add on the fourth call.
            If BtnCfgView.Nodes(buttonControlParent).Nodes.Item(0) IsNot Nothing Then
                b1 = BtnCfgView.Nodes(buttonControlParent).Nodes.Item(0)
                BtnCfgView.Nodes(buttonControlParent).Nodes.Remove(b1)
                ButonControl(buttonControlParent, buttonControlChild)
            End If
            BtnCfgView.ExpandAll()
        End If
    End Sub
    ''' <summary>
    ''' Hides the siren group and moves the sweep-control group to (180, 15).
    ''' </summary>
    Public Sub relaySiren()
        gbSiren.Visible = False
        gbSweepControl.Location = New Point(180, 15)
    End Sub

End Class
