''' <summary>
''' Saves and loads the function-button configuration as XML. Data moves between the shared allData
''' array, the captions and type settings on Main, and the file named by Main.fileName. XMLWrite
''' always writes 32 Button elements and then one ButtonText element whose children come in a fixed
''' order. XMLRead first scans a file and counts the elements whose name starts with Button, sets
''' ArraySize to 27 or 32 from that count, and then calls XMLReadNew. XMLReadNew finds each button
''' by element name but reads its fields, its functions and the ButtonText entries by child
''' position. The writer and the reader must therefore keep the same order.
''' </summary>
Module XMLControl

    '------------------------------------------
    'XML CONFIGURATION DATA CONTROL CODE
    '------------------------------------------

    '--------------------
    'CODE VARIABLES
    '--------------------
    Public z As Integer
    Dim filePath As String


    '*********************************
    'WRITE XML FILE
    '*********************************


    Public Function XMLWrite() As Boolean

        ' A Nothing encoding makes XmlTextWriter write UTF-8 without an encoding attribute. The
        ' writer is created inside the Try, so a path that cannot be opened fails as a write does.
        Dim xmlwriter As Xml.XmlTextWriter = Nothing

        Dim m As Integer = 1
        Dim x As Integer
        Try
            ' The file at Main.fileName is created or overwritten. If this constructor throws,
            ' xmlwriter is still Nothing, and the Catch checks for that before closing.
            xmlwriter = New Xml.XmlTextWriter(Main.fileName, Nothing)
            With xmlwriter
                .Formatting = Xml.Formatting.Indented
                .Indentation = 3
                .WriteStartDocument()
                .WriteStartElement("FunctionButtonData")
                ' Always writes 32 buttons, using allData(1) to allData(32) and funcData(0) to
                ' funcData(19) of each.
                For x = 1 To 32

                    ' The element name comes from PIDBtnNum, not from x, and XMLReadNew looks each
                    ' button up by this name. For example, PIDBtnNum 7 gives Button7.
                    .WriteStartElement("Button" & allData(x).PIDBtnNum)

                    ' These eight fields must keep this order because XMLReadNew reads them by
                    ' child index 0 to 7. PIDBtn, at index 1, is written but not read back.
                    .WriteElementString("MIDCtlHD", allData(x).MIDhd)
                    .WriteElementString("PIDBtn", allData(x).PIDBtnNum)
                    .WriteElementString("CtrlBtn", allData(x).CTRLBtn)
                    .WriteElementString("TMR", allData(x).TMRBtn)
                    .WriteElementString("CHKSum", allData(x).CHKSum)
                    .WriteElementString("Reserve1", allData(x).Reserve1)
                    .WriteElementString("Reserve2", allData(x).Reserve2)
                    .WriteElementString("Reserve3", allData(x).Reserve3)
                    ' WRITE FUNCTION TO ELEMENT
                    .WriteStartElement("BtnFunc" & allData(x).PIDBtnNum)

                    ' PRINT 20 FUNCTIONS TO ELEMENT
                    For m = 1 To 20

                        ' Func1 to Func20 hold funcData(0) to funcData(19). The reader checks
                        ' these names and fills funcData again from index 0.
                        .WriteStartElement("Func" & m)

                        .WriteElementString("BtnFuncMID", allData(x).funcData(m - 1).functMID)
                        .WriteElementString("BtnFuncPID", allData(x).funcData(m - 1).functPID)
                        .WriteElementString("BtnFuncDATA", allData(x).funcData(m - 1).functData)
                        .WriteElementString("BtnFuncCHK", allData(x).funcData(m - 1).functckSum)

                        .WriteEndElement()
                    Next
                    '********************************
                    .WriteEndElement()
                    ' The first WriteEndElement closes BtnFunc and this one closes the Button
                    ' element, so ButtonText starts at root level straight after the last button.
                    .WriteEndElement()
                Next
                ' XMLReadNew reads ButtonText as root child number ArraySize, which is index 32
                ' for this 32-button layout. It reads the children below by position 0 to 24, so
                ' entries can't be reordered or inserted unless the reader changes with them.
                .WriteStartElement("ButtonText")
                .WriteElementString("SSW1", Main.btnSlideSW1.Text)
                .WriteElementString("SSW2", Main.btnSlideSW2.Text)
                .WriteElementString("SSW3", Main.btnSlideSW3.Text)
                .WriteElementString("Button1", Main.btnRelay1.Text)
                .WriteElementString("Button2", Main.btnRelay2.Text)
                .WriteElementString("Button3", Main.btnRelay3.Text)
                .WriteElementString("Button4", Main.btnRelay4.Text)
                .WriteElementString("Button5", Main.btnRelay5.Text)
                .WriteElementString("Button6", Main.btnRelay6.Text)
                .WriteElementString("Button7", Main.btnRelay7.Text)
                .WriteElementString("Button8", Main.btnRelay8.Text)
                .WriteElementString("Button9", Main.btnRelay9.Text)
                .WriteElementString("Button10", Main.btnRelay10.Text)
                .WriteElementString("Button11", Main.btnRelay11.Text)
                .WriteElementString("Button12", Main.btnRelay12.Text)
                .WriteElementString("Button13", Main.btnRelay13.Text)
                .WriteElementString("ButtonSM", Main.btnSignalMaster.Text)
                .WriteElementString("ButtonWarn", Main.btnWarn.Text)
                .WriteElementString("Button14", Main.btnRelay14.Text)
                .WriteElementString("Button15", Main.btnRelay15.Text)
                .WriteElementString("ControlHeadTyp", Main.controlHeadType)
                ' Children 21 and 22, the firmware string and the software version, are skipped by
                ' XMLReadNew. XMLRead only checks SoftwareVer for a leading 1.
                .WriteElementString("ControlHeadFirmwareVer", Main.chString)
                .WriteElementString("SoftwareVer", My.Application.Info.Version.ToString())
                .WriteElementString("LightBar", Main.LightBarType)
                .WriteElementString("ILSSystem", Main.ILSType)

                ' WriteEndDocument closes the elements that are still open, here ButtonText and
                ' the FunctionButtonData root.
                .WriteEndDocument()
                .Flush()
                .Close()
            End With
        Catch ex As Exception
            ' The failure is shown and False returned, so the caller does not report a save. Closing
            ' the writer releases the file and raises the same write error again, which is dropped.
            Trace.TraceError(ex.ToString)
            MsgBox("File Not Saved: " + ex.Message, , "File Error")
            Try
                If xmlwriter IsNot Nothing Then xmlwriter.Close()
            Catch
            End Try
            Return False
        End Try
        Return True

    End Function

    '*************************
    'READ XML FILE
    '*************************
    Public Sub XMLRead()
        ' convertMsg stays Nothing unless a SoftwareVer element is found that is empty or starts
        ' with 1.
        Dim convertMsg As String = Nothing
        ' Counts each element whose name starts with Button, which includes the ButtonText
        ' container and its Button1 to Button15, ButtonSM and ButtonWarn children. A file with 32
        ' buttons gives 32 + 1 + 15 + 2 = 50, and a file with 27 buttons gives 27 + 18 = 45.
        Dim buttonCount As Integer = 0
        Dim contHD As String = Nothing
        Dim reader As New Xml.XmlTextReader(Main.fileName)
        Dim xmlHD As String = Nothing
        Dim ControlHeadType As String = Nothing

        Try
            ' If parsing fails part way, the scan stops in the Catch and the count reached so far
            ' decides what is loaded.
            Do While (reader.Read())
                Select Case reader.NodeType
                    Case Xml.XmlNodeType.Element
                        ' The node is an element.
                        If reader.Name.StartsWith("Button") Then ' READ EACH BUTTON, IF ARRAY SIZE MATCHES NUMBER OF BUTTON READ AS 1.0 CONFIG
                            buttonCount = buttonCount + 1
                        End If
                        If reader.Name = ("ControlHeadTyp") Then
                            ' ReadInnerXml returns the element content and moves the reader past
                            ' the element's end tag.
                            ControlHeadType = reader.ReadInnerXml
                            If ControlHeadType = "SSP3000" Then
                                xmlHD = "SSP3000"
                            ElseIf ControlHeadType = "PA300-CN" Then
                                xmlHD = "PA300-CN"
                            ElseIf ControlHeadType = "SSP2000" Then
                                xmlHD = "SSP2000"
                            ElseIf ControlHeadType = "" Then
                                xmlHD = "SSP3000"
                            End If
                        End If

                        If reader.Name = ("LightBar") Then

                            ' Main.LBTemp gets the raw LightBar content here. Main.LightBarType is
                            ' set separately, later, by XMLReadNew.
                            Main.LBTemp = reader.ReadInnerXml

                        End If


                        If reader.Name = ("SoftwareVer") Then

                            ControlHeadType = reader.ReadElementContentAsString

                            If ControlHeadType.StartsWith("1") Or ControlHeadType = "" Then
                                convertMsg = "Your file is no longer supported would you like to convert it? "
                            End If

                        End If

                        If reader.Name = "ControlHeadFirmwareVer" Then
                            contHD = reader.ReadInnerXml
                        End If
                End Select
            Loop

        Catch ex As Exception
            Trace.TraceError(ex.ToString)
        End Try
        ' Close sits after the Try, so the reader is closed whether or not the scan failed.
        reader.Close()
        ' Only the counts 45 and 50 lead to a load. Any other count, including one from a scan
        ' that failed early, leaves allData, Main and ArraySize as they were.
        If buttonCount = 45 Then
            Dim msgsTitle As String = "SSP Version 1.0"
            Dim msgsStyle As MsgBoxStyle = MsgBoxStyle.YesNo
            ' ArraySize 27 makes XMLReadNew search the first 27 root children for buttons and look
            ' for ButtonText at root child index 27.
            ArraySize = 27
            ' convertMsg is still Nothing when no SoftwareVer set it; VB's = treats Nothing as "", so
            ' the default prompt text is used.
            If convertMsg = "" Then
                convertMsg = "Your file is no longer supported would you like to convert it?"
            End If
            Dim MsgBoxResp As MsgBoxResult = MsgBox(convertMsg, msgsStyle, msgsTitle)
            ' If user chooses to convert a 1.0 config load with file name set to default
            'SET MsgResponseFlag to track if user picks to load defaults if user denies converting filename is set to default
            If MsgBoxResp = MsgBoxResult.Yes Then
                Main.VersionOneFlag = True
                Try
                    ' XMLReadNew lets XmlDocument.Load errors escape, so each call here is wrapped
                    ' and any failure is only traced.
                    XMLReadNew()
                Catch ex As Exception
                    Trace.TraceError(ex.ToString)
                End Try
            ElseIf MsgBoxResp = MsgBoxResult.No Then
                Main.msgResponseFlag = True
                ' Answering No replaces Main.fileName, so this load and later saves use the
                ' default file in the startup folder. That file is still read with ArraySize 27.
                Main.fileName = Application.StartupPath & "\Default_SSP3000.ssc"
                Try
                    XMLReadNew()
                Catch ex As Exception
                    Trace.TraceError(ex.ToString)
                End Try
            Else

            End If

        ElseIf buttonCount = 50 Then
            ' A count of 50 is the 32-button layout that XMLWrite produces, and it loads straight
            ' away with no prompt.
            ArraySize = 32
            Try
                XMLReadNew()
            Catch ex As Exception
                Trace.TraceError(ex.ToString)
            End Try
        Else

        End If

    End Sub
    ''' <summary>
    ''' Copies Main.fileName into allData and into Main's captions and settings. ArraySize must
    ''' already be set by XMLRead, because it bounds both button loops and locates ButtonText.
    ''' ArrayPosition is a shared counter used here as the loop variable.
    ''' </summary>
    Public Sub XMLReadNew()

        Dim xmlData As New Xml.XmlDocument
        Dim xmlPath As String = Main.fileName 'DEFINE PATH 
        ' XmlDocument drops whitespace-only text by default, so the ChildNodes indexes below count
        ' only the elements of the indented file. Load errors are not caught in this method.
        xmlData.Load(Main.fileName) 'CREATE NODELIST WITH LOADED XML FILE        
        Dim xmlnode As Xml.XmlNode
        Dim userMsg As String
        Dim btnNode As String 'COMPARISON STRING AND NODE DIMENSION 
        xmlnode = xmlData.DocumentElement
        If xmlnode.LocalName <> "FunctionButtonData" Then
            userMsg = "The file choosen is not a SmartSiren Platinum configuration"
            Dim msgsStyle As MsgBoxStyle = MsgBoxStyle.Critical
            Dim msgsTitle As String = "Incorrect configuration format"
            MsgBox(userMsg, msgsStyle, msgsTitle)
            Main.OpenFileDialog1.Filter = "SSC files (*.ssc)|*.ssc"
            Main.OpenFileDialog1.ShowDialog()
            Main.fileName = Main.OpenFileDialog1.FileName
            If Main.OpenFileDialog1.FileName = "" Then
                Main.fileName = Application.StartupPath & "\Default.ssc"
            End If
            ' The recursive call repeats the root check on the newly chosen file, with ArraySize
            ' unchanged. A cancelled dialog falls back to Default.ssc.
            XMLReadNew() 'CALL FUNCTION
        Else : For ArrayPosition = 1 To ArraySize 'FUNCTION BUTTON    
                'CYCLE THROUGH EACH BUTTON IN NODELIST
                If xmlnode.HasChildNodes Then
                    ' Any missing node inside throws into the Catch below. For example, an element
                    ' written from an empty string has no text child, so its FirstChild is
                    ' Nothing.
                    Try
                        Dim intCount As Integer
                        'CYCLE THROUGH EACH BUTTON IN NODELIST TO FIND THE BUTTON THAT CORRESPONDS WITH CURRENT FUNCTION BUTTON LETTER
                        For intCount = 1 To ArraySize
                            ' btnNode is rebuilt on every pass from the button's current
                            ' PIDBtnNum. The match is found wherever that Button element sits
                            ' among the first ArraySize children.
                            btnNode = "Button" & allData(ArrayPosition).PIDBtnNum 'SET btnNode EQUAL TO THE BUTTONS PID NUMBER
                            If btnNode = xmlnode.ChildNodes(intCount - 1).LocalName Then 'IF CURRENT BUTTON COMPARE TO CHILD NODE NAME UNTIL MATCHED
                                'READ IN CHILDNODES VALUES FOR THE CORRESPONDING FUNCTION BUTTON(ORDER MATTERS) AND ASSIGN TO VARIABLEs
                                allData(ArrayPosition).MIDhd = xmlnode.ChildNodes(intCount - 1).ChildNodes(0).FirstChild.InnerText
                                ' PIDBtn in the file, child 1, is ignored. The button number comes
                                ' from the button's position in allData instead.
                                allData(ArrayPosition).PIDBtnNum = ArrayPosition
                                allData(ArrayPosition).CTRLBtn = xmlnode.ChildNodes(intCount - 1).ChildNodes(2).FirstChild.InnerText
                                ' Test null value
                                If allData(ArrayPosition).CTRLBtn = 255 Then
                                    allData(ArrayPosition).CTRLBtn = 0
                                End If
                                allData(ArrayPosition).TMRBtn = xmlnode.ChildNodes(intCount - 1).ChildNodes(3).FirstChild.InnerText
                                ' Test null value
                                If allData(ArrayPosition).TMRBtn = 255 Then
                                    allData(ArrayPosition).TMRBtn = 0
                                End If
                                allData(ArrayPosition).CHKSum = xmlnode.ChildNodes(intCount - 1).ChildNodes(4).FirstChild.InnerText
                                allData(ArrayPosition).Reserve1 = xmlnode.ChildNodes(intCount - 1).ChildNodes(5).FirstChild.InnerText
                                allData(ArrayPosition).Reserve2 = xmlnode.ChildNodes(intCount - 1).ChildNodes(6).FirstChild.InnerText
                                allData(ArrayPosition).Reserve3 = xmlnode.ChildNodes(intCount - 1).ChildNodes(7).FirstChild.InnerText

                                Dim funcNode As String
                                ' funcCount advances only on a name match, so funcData is filled
                                ' from index 0 without gaps even when some Func positions are
                                ' skipped.
                                Dim funcCount As Integer = 0

                                ' Count button data and assign
                                For b = 1 To xmlnode.FirstChild.LastChild.ChildNodes.Count 'COUNT NUMBER OF FUNCTIONS PER BUTTON, 20 PER BUTTON. 
                                    ' Search for correct function
                                    funcNode = "Func" & b


                                    Dim offsetNode As String
                                    ' The function count and the names checked both come from the
                                    ' first Button element's BtnFunc (FirstChild.LastChild) and
                                    ' are applied to every button. The values are read from the
                                    ' matched button at the same index b - 1. In files written by
                                    ' XMLWrite both hold Func1 to Func20, so b runs from 1 to 20.
                                    offsetNode = xmlnode.FirstChild.LastChild.ChildNodes(b - 1).LocalName


                                    ' A position whose name in the first button is not Func
                                    ' followed by b is skipped. For example, if index 4 were named
                                    ' Func7, nothing would be stored for b = 5.
                                    If funcNode = offsetNode Then

                                        ' compare file button name
                                        'intCount - 1 points to children within .ssc file
                                        allData(ArrayPosition).funcData(funcCount).functMID = xmlnode.ChildNodes(intCount - 1).LastChild.ChildNodes(b - 1).ChildNodes(0).FirstChild.InnerText


                                        allData(ArrayPosition).funcData(funcCount).functPID = xmlnode.ChildNodes(intCount - 1).LastChild.ChildNodes(b - 1).ChildNodes(1).FirstChild.InnerText

                                        allData(ArrayPosition).funcData(funcCount).functData = xmlnode.ChildNodes(intCount - 1).LastChild.ChildNodes(b - 1).ChildNodes(2).FirstChild.InnerText


                                        allData(ArrayPosition).funcData(funcCount).functckSum = xmlnode.ChildNodes(intCount - 1).LastChild.ChildNodes(b - 1).ChildNodes(3).FirstChild.InnerText

                                        funcCount = funcCount + 1
                                    End If
                                Next


                            End If

                        Next

                    Catch ex As Exception
                        ' A failure on any button ends the whole load after this message. The
                        ' Critical box offers only OK, so Exit Sub skips ButtonText, the control
                        ' head setup and the ArrayPosition reset. Buttons already copied keep
                        ' their new values.
                        Trace.TraceError(ex.ToString)
                        userMsg = "Your configuration file is corrupt, Please load default configuration"
                        Dim msgsStyle As MsgBoxStyle = MsgBoxStyle.Critical
                        Dim msgsTitle As String = "Incorrect Configuration Format"
                        If (MsgBox(userMsg, msgsStyle, msgsTitle) = MsgBoxResult.Ok) Then
                            Exit Sub
                        End If
                    End Try

                Else

                End If
            Next
            ' Get text
            Try
                ' Read node
                btnNode = "ButtonText"
                ' ButtonText is expected straight after the buttons, at root child index
                ' ArraySize: 32 for a 32-button file and 27 for a 27-button one. If another
                ' element sits there, nothing in this block is read, but the control head and
                ' light bar are still set up from their current values.
                If xmlnode.ChildNodes(ArraySize).LocalName = btnNode Then
                    Main.btnSlideSW1.Text = xmlnode.ChildNodes(ArraySize).ChildNodes(0).FirstChild.InnerText
                    Main.btnSlideSW2.Text = xmlnode.ChildNodes(ArraySize).ChildNodes(1).FirstChild.InnerText
                    Main.btnSlideSW3.Text = xmlnode.ChildNodes(ArraySize).ChildNodes(2).FirstChild.InnerText

                    Main.btnRelay1.Text = xmlnode.ChildNodes(ArraySize).ChildNodes(3).FirstChild.InnerText
                    Main.btnRelay2.Text = xmlnode.ChildNodes(ArraySize).ChildNodes(4).FirstChild.InnerText
                    Main.btnRelay3.Text = xmlnode.ChildNodes(ArraySize).ChildNodes(5).FirstChild.InnerText
                    Main.btnRelay4.Text = xmlnode.ChildNodes(ArraySize).ChildNodes(6).FirstChild.InnerText
                    Main.btnRelay5.Text = xmlnode.ChildNodes(ArraySize).ChildNodes(7).FirstChild.InnerText
                    Main.btnRelay6.Text = xmlnode.ChildNodes(ArraySize).ChildNodes(8).FirstChild.InnerText
                    Main.btnRelay7.Text = xmlnode.ChildNodes(ArraySize).ChildNodes(9).FirstChild.InnerText
                    Main.btnRelay8.Text = xmlnode.ChildNodes(ArraySize).ChildNodes(10).FirstChild.InnerText
                    Main.btnRelay9.Text = xmlnode.ChildNodes(ArraySize).ChildNodes(11).FirstChild.InnerText
                    Main.btnRelay10.Text = xmlnode.ChildNodes(ArraySize).ChildNodes(12).FirstChild.InnerText
                    Main.btnRelay11.Text = xmlnode.ChildNodes(ArraySize).ChildNodes(13).FirstChild.InnerText
                    Main.btnRelay12.Text = xmlnode.ChildNodes(ArraySize).ChildNodes(14).FirstChild.InnerText
                    Main.btnRelay13.Text = xmlnode.ChildNodes(ArraySize).ChildNodes(15).FirstChild.InnerText
                    Main.btnSignalMaster.Text = xmlnode.ChildNodes(ArraySize).ChildNodes(16).FirstChild.InnerText
                    Main.btnWarn.Text = xmlnode.ChildNodes(ArraySize).ChildNodes(17).FirstChild.InnerText
                    Main.btnRelay14.Text = xmlnode.ChildNodes(ArraySize).ChildNodes(18).FirstChild.InnerText
                    Main.btnRelay15.Text = xmlnode.ChildNodes(ArraySize).ChildNodes(19).FirstChild.InnerText
                    Main.controlHeadType = xmlnode.ChildNodes(ArraySize).ChildNodes(20).FirstChild.InnerText
                    Main.LightBarType = xmlnode.ChildNodes(ArraySize).ChildNodes(23).FirstChild.Value
                    Main.ILSType = xmlnode.ChildNodes(ArraySize).ChildNodes(24).FirstChild.InnerText
                End If

                ' For each known type, the matching version flag is cleared before
                ' Main.ControlHeadVer is called with that type's name. An empty or unknown type
                ' calls neither.
                If Main.controlHeadType = "SSP3000" Then
                    Main.ctrlHDVerSSP3000Flag = False
                    Main.ControlHeadVer("SSP3000")
                ElseIf Main.controlHeadType = "PA300-CN" Then
                    Main.ctrlHDVerPA300CNFlag = False
                    Main.ControlHeadVer("PA300-CN")
                ElseIf Main.controlHeadType = "SSP2000" Then
                    Main.ctrlHDVerSSP2000Flag = False
                    Main.ControlHeadVer("SSP2000")

                End If

                ' On the normal path the light bar tab is always set up, with an empty second
                ' argument.
                Main.InitializeTabLightBar(Main.LightBarType, "")

            Catch ex As Exception
                ' Captions assigned before the failure keep their new values. controlHeadType and
                ' LightBarType hold whatever was read before the failure, or else their earlier
                ' values.
                Trace.TraceInformation(ex.ToString)
                'VARIABLE TO SET COMPARISON STRING FOR CONTROLHEADTYPE WHICH IS IN A CHILD NODE WITHIN ARRAY SIZE (27 OR 32)
                If Main.controlHeadType = "" Then
                    ' An empty control head type falls back to SSP3000 here, while the normal path
                    ' above does nothing for it.
                    Main.ctrlHDVerSSP3000Flag = False
                    Main.ControlHeadVer("SSP3000")
                ElseIf Main.controlHeadType = "SSP3000" Then
                    Main.ctrlHDVerSSP3000Flag = False
                    Main.ControlHeadVer("SSP3000")
                ElseIf Main.controlHeadType = "PA300-CN" Then
                    Main.ctrlHDVerPA300CNFlag = False
                    Main.ControlHeadVer("PA300-CN")
                ElseIf Main.controlHeadType = "SSP2000" Then
                    Main.ctrlHDVerSSP2000Flag = False
                    Main.ControlHeadVer("SSP2000")
                End If
                If Main.LightBarType = "" Then
                    'Failures were found with lightbartype and controlbarversion was being compared to null
                    Main.InitializeTabLightBar("empty", "")
                Else

                    Main.InitializeTabLightBar(Main.LightBarType, "")
                End If

            End Try
            ' The For loop leaves ArrayPosition at ArraySize + 1, for example 33, so it is set
            ' back to 1 for other code that uses the shared counter.
            ArrayPosition = 1
        End If
    End Sub

End Module
