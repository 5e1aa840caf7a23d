Partial Module DataTree

    ''' <summary>
    ''' Rebuilds the shown button's tree from allData(ArrayPosition), the inverse of FunctionLookUp.
    ''' Each function is added by its own control's handler (see Press), so the node texts, the
    ''' ticked boxes and the fields the handlers keep (RelayPos and the relay flags, ILSParent,
    ''' SMParent, smIndex, lbFlag, position, the exclusive flags, funcPosition) end as after the
    ''' user's own clicks. Called right after a button pick, on the tree that saveData emptied.
    ''' </summary>
    Public Sub LoadTree()
        Dim btn As ButtonData = allData(ArrayPosition)

        ' The parent nodes this call has had their handlers add.
        ILSFrontFlag = False
        ILSRearLFlag = False
        ILSRearUFlag = False
        SpecFrontFlag = False
        SpecRearFlag = False
        blnSMRearLbar = False
        blnSMFrontLbar = False
        blnSM8head = False
        blnSM6head = False
        blnSMFrontCN = False
        blnSMRearCN = False
        blnSMRUpperILS = False
        blnRLowerILS = False

        For Each code As FunctCode In FunctCodes()
            If code.Kind = FunctKind.Mode AndAlso code.DataOn = btn.CTRLBtn Then
                Press(code.Ctl)
                Pick(Main.cmbTimer, btn.TMRBtn And 7)
            End If
        Next
        ' The on records: slots 0-9, 0-19 for slide switch 3. The warning button's steps follow.
        For pos As Integer = 0 To If(ArrayPosition = 3, 19, 9)
            With btn.funcData(pos)
                If .functMID <> &HFF And Not (btn.PIDBtnNum = 18 And .functMID = 116 And .functPID = 80) Then LoadCode(.functMID, .functPID, .functData)
            End With
        Next
        If btn.PIDBtnNum = 18 Then
            Dim steps() As ComboBox = {Main.cbSigStep1, Main.cbSigStep2, Main.cbSigStep3, Main.cbSigStep4}
            Dim stepPos() As Integer = {Main.sigStepPosition1, Main.sigStepPosition2, Main.sigStepPosition3, Main.sigStepPosition4}
            For k As Integer = 0 To 3
                With btn.funcData(stepPos(k))
                    If .functMID = 116 And .functPID = 80 Then Pick(steps(k), .functData - 3)
                End With
            Next
        End If
        Main.BtnCfgView.ExpandAll()
    End Sub

    ''' <summary>
    ''' Finds the row of one on record and has it rebuilt. A row under a parent takes the parent of
    ''' its group with the record's MID (and PID), preferring one already in the tree.
    ''' </summary>
    Private Sub LoadCode(ByVal mid As Integer, ByVal pid As Integer, ByVal data As Integer)
        Dim codes As List(Of FunctCode) = FunctCodes()
        For Each code As FunctCode In codes
            Dim parent As FunctCode = Nothing
            Select Case code.Kind
                Case FunctKind.Parent, FunctKind.Mode, FunctKind.RelayRate, FunctKind.RelayBit, FunctKind.ExtBit
                    Continue For
            End Select
            If code.Group > 0 Then
                For Each p As FunctCode In codes
                    If p.Kind = FunctKind.Parent And p.Group = code.Group And p.MID = mid And (code.PID > 0 Or p.PID = pid) Then
                        If parent.Text Is Nothing OrElse FindNode(Main.BtnCfgView.Nodes(RootIndex(p.Root)).Nodes, p.Text) IsNot Nothing Then parent = p
                    End If
                Next
                If parent.Text Is Nothing Then Continue For
            End If
            If If(code.MID = 0, parent.MID, code.MID) <> mid Or If(code.PID = 0, parent.PID, code.PID) <> pid Then Continue For
            Dim number As Integer = data - code.DataOn
            If (code.Kind = FunctKind.Numbered Or code.Kind = FunctKind.Pattern) And number < 1 Then Continue For
            If code.Kind = FunctKind.Record And number <> 0 Then Continue For
            LoadFunction(code, parent, number, data)
            Exit Sub
        Next
    End Sub

    Private Sub LoadFunction(ByVal code As FunctCode, ByVal parent As FunctCode, ByVal number As Integer, ByVal data As Integer)
        Dim nodes As TreeNodeCollection = Main.BtnCfgView.Nodes(RootIndex(code.Root)).Nodes
        If parent.Text IsNot Nothing Then
            If Not ParentMade(parent.Text) Then Press(parent.Ctl)
            ' The option handlers add under these.
            If code.Group = 1 Then Main.SMParent = parent.Text Else Main.ILSParent = parent.Text
            Dim parentNode As TreeNode = FindNode(nodes, parent.Text)
            If parentNode Is Nothing Then Exit Sub
            nodes = parentNode.Nodes
        End If
        Select Case code.Kind
            Case FunctKind.Relay
                LoadRelay(code, data)
            Case FunctKind.Ext
                Press(code.Ctl)
                If data = &HFF Then Exit Sub
                For Each ext As FunctCode In FunctCodes()
                    If ext.Kind = FunctKind.ExtBit AndAlso (ext.DataOn = (data And &HF0) Or (ext.DataOn = 4 And (data And 4) > 0)) Then Press(ext.Ctl)
                Next
            Case FunctKind.Pattern
                Pick(code.Ctl, number)
            Case FunctKind.Numbered
                Press(code.Ctl)
                Pick(code.Ctl2, number)
            Case Else
                ' A signal master source added after the first brings the options along itself.
                If FindNode(nodes, code.Text) Is Nothing Then Press(code.Ctl)
                If code.Text = "Unitrol Intersection" Or code.Text = "Unitrol Sweep" Then Pick(Main.cmbUnitrolTimer, allData(25).Reserve1 And &HF)
        End Select
    End Sub

    ''' <summary>
    ''' The relay list adds the relay node; the radios then add its rate first and, as RelayPid
    ''' reads the data, the phase of a flashing rate and, unless the relay is active high only, its
    ''' active level and off state. The SSP2000 relays (MID 128) use the SSP2000 radios.
    ''' </summary>
    Private Sub LoadRelay(ByVal relay As FunctCode, ByVal data As Integer)
        Dim list As CheckedListBox = relay.Ctl
        Dim item As Integer = list.Items.IndexOf(relay.Text)
        If item < 0 Then Exit Sub
        list.SelectedIndex = item
        Press(list)
        list.SetItemChecked(item, True)
        If data = &HFF Then Exit Sub
        Dim codes As List(Of FunctCode) = FunctCodes()
        For i As Integer = 0 To codes.Count - 1
            Dim code As FunctCode = codes(i)
            If code.Kind = FunctKind.RelayBit And code.DataOn > 0 Then
                If Not If(code.DataOn = 4, (data And &HF0) > 0, Not Main.RelayHiLowEnable) Then Continue For
                code = codes(If((data And code.DataOn) > 0, i, i + 1))
            ElseIf Not (code.Kind = FunctKind.RelayRate And code.DataOn = (data And &HF0)) Then
                Continue For
            End If
            Press(If(relay.MID = 128, code.Ctl2, code.Ctl))
        Next
    End Sub

    ''' <summary>
    ''' Raises the control's Click (buttons, boxes and radios) and MouseClick as a mouse click does,
    ''' so that the control's own handler adds its node and leaves it as the user's click would. A
    ''' box is unticked first, as ClearTree leaves it.
    ''' </summary>
    Private Sub Press(ByVal ctl As Control)
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        If TypeOf ctl Is CheckBox Then DirectCast(ctl, CheckBox).Checked = False
        If TypeOf ctl Is ButtonBase Then GetType(Control).GetMethod("OnClick", flags).Invoke(ctl, New Object() {EventArgs.Empty})
        GetType(Control).GetMethod("OnMouseClick", flags).Invoke(ctl, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
    End Sub

    ''' <summary>
    ''' Selects an index so that the combo's SelectedIndexChanged handler adds its node, passing by
    ''' index 0 (no node) when the index is already selected.
    ''' </summary>
    Private Sub Pick(ByVal list As ComboBox, ByVal index As Integer)
        If index < 0 Or index >= list.Items.Count Then Exit Sub
        If list.SelectedIndex = index Then list.SelectedIndex = 0
        list.SelectedIndex = index
    End Sub

    Private Function RootIndex(ByVal root As Integer) As Integer
        Dim roots() As Integer = {Main.CBButton_Control, Main.CBControl_Head, Main.CBLightbar, Main.CBSignalMaster, Main.CBSiren, Main.CBRelay, Main.CBExternal_Relay, Main.CBILS_System, Main.CBSpectraLux}
        Return roots(root)
    End Function

    Private Function FindNode(ByVal nodes As TreeNodeCollection, ByVal text As String) As TreeNode
        For Each node As TreeNode In nodes
            If node.Text = text Then Return node
        Next
        Return Nothing
    End Function

    Private Function Made(ByRef flag As Boolean) As Boolean
        Made = flag
        flag = True
    End Function

    Private Function ParentMade(ByVal parentText As String) As Boolean
        Select Case parentText
            Case "Front ILS", "Front SIFZ" : Return Made(ILSFrontFlag)
            Case "Rear Lower ILS" : Return Made(ILSRearLFlag)
            Case "Rear Upper ILS" : Return Made(ILSRearUFlag)
            Case "CN SignalMaster Front" : Return Made(SpecFrontFlag)
            Case "CN SignalMaster Rear" : Return Made(SpecRearFlag)
            Case "SM Rear Lightbar" : Return Made(blnSMRearLbar)
            Case "SM Front Lightbar" : Return Made(blnSMFrontLbar)
            Case "SM Front CN SignalMaster" : Return Made(blnSMFrontCN)
            Case "SM Rear CN SignalMaster" : Return Made(blnSMRearCN)
            Case "SM Rear Upper ILS" : Return Made(blnSMRUpperILS)
            Case "SM Rear Lower ILS" : Return Made(blnRLowerILS)
            Case "SM 8-Head Discrete" : Return Made(blnSM8head)
            Case Else : Return Made(blnSM6head)
        End Select
    End Function

End Module
